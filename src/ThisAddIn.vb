' Outlook add-in code that watches a desktop SIP client's INI file and logs each new call into a
' daily INI file, with a status line in a docked task pane. Startup prompts for options on the
' first run. If the user is registered, it starts the SIP client, a 2-second timer and the task
' pane. Each timer tick compares the client's last call key with a copy stored in the add-in's own
' INI file, and writes only calls it has not yet seen. ChangingBar must be called with False
' before a command bar is edited and with True afterwards, because the two calls share saved
' state. Text comparison makes every string equality in this file case-insensitive.
Option Compare Text
Imports System.Windows.Forms
Imports Outlook = Microsoft.Office.Interop.Outlook

Public NotInheritable Class ThisAddIn


    ''' <summary>
    ''' Set by StartPanel, so AddContextButton only works after StartPanel has run.
    ''' </summary>
    Private WithEvents ActiveExplorerCBars As Microsoft.Office.Core.CommandBars


    Private WithEvents ContextButton As Microsoft.Office.Core.CommandBarButton
    Public Shared WithEvents myCustomTaskPane As Microsoft.Office.Tools.CustomTaskPane
    ''' <summary>
    ''' One shared panel whose status label TimerDeamon rewrites on every tick.
    ''' </summary>
    Public Shared CustomPanel As New UserControl1

    Private Sub Application_Startup()

    End Sub


    ''' <summary>
    ''' The argument is ignored and replaced by the active explorer's "Context Menu" bar, which is
    ''' unlocked for the edit and then restored.
    ''' </summary>
    Public Sub AddContextButton(ContextMenu As Microsoft.Office.Core.CommandBar)

        ContextMenu = ActiveExplorerCBars("Context Menu")
        Call ChangingBar(ContextMenu, False)
        With ContextMenu.Controls.Add(Type:=Application.CommandBars.msoControlPopup)
            .Caption = "&Menu"
            With CType(.Controls.Add(Type:=Application.CommandBars.msoControlButton), Microsoft.Office.Core.CommandBarControl)
                .Caption = "Link 1"
                .OnAction = "macro"
            End With
        End With
        Call ChangingBar(ContextMenu, True)
    End Sub

    Private IgnoreCommandbarsChanges As Boolean
    Private AddinCreatedeventTurnedOff As Boolean

    Private Sub ChangingBar(bar As Microsoft.Office.Core.CommandBar, Restore As Boolean)
        ' Static keeps the saved flag between calls, so each False call must be matched by a True
        ' call before the next False call.
        Static PreviousProtection As Boolean

        If Restore Then
            IgnoreCommandbarsChanges = PreviousProtection
            If AddinCreatedeventTurnedOff Then
                bar.Protection = bar.Protection Or Microsoft.Office.Core.MsoBarProtection.msoBarNoCustomize
            End If
        Else
            PreviousProtection = IgnoreCommandbarsChanges
            IgnoreCommandbarsChanges = True
            ' Records whether the bar was locked against customizing, so the restore call re-locks
            ' only bars that were locked before.
            AddinCreatedeventTurnedOff = ((bar.Protection And
                Microsoft.Office.Core.MsoBarProtection.msoBarNoCustomize) <> 0)
            If AddinCreatedeventTurnedOff Then
                bar.Protection = bar.Protection And (Not Microsoft.Office.Core.MsoBarProtection.msoBarNoCustomize)
            End If
        End If
    End Sub

    Private Sub ThisAddIn_Startup() Handles Me.Startup
        Utils.AddDebugMessage("ThisAddIn_Startup")
        Utils.mOutlook = Application
        Utils.LicenceVerif()
        ' doc : https://www.add-in-express.com/creating-addins-blog/2017/03/02/make-office-project-code-good-for-migration-proofing/
        Utils.AddDebugMessage("ThisAddIn_Startup")
        ' An empty FIRST_SHELL value marks the first run, and storing the current time there makes
        ' the options dialog appear only once.
        Dim myFirstShell = Utils.ReadIniFile(Utils.GetIniFile, "OPTIONS", "FIRST_SHELL", "")
        If myFirstShell = "" Then
            MsgBox("Premier lancement, Merci de vérifier vos options.", vbInformation)
            Utils.PrintIniFile(Utils.GetIniFile, "OPTIONS", "FIRST_SHELL", Now)
            Dim myFormOptions As New FormMain
            myFormOptions.ShowDialog()
            myFormOptions.Dispose()
        End If


        ' When the user is not registered, there is no timer and no task pane; only the contact
        ' cache below may still load.
        If Utils.IsRegistered Then
            ' appelé au démarrage du add-in 
            If Utils.SipStart() Then
                Utils.AddDebugMessage("SipStart > Timer OK")
                _timer = New Timer
                ' With 2000 ms ticks, the 30-tick check in TimerDeamon runs about once a minute.
                _timer.Interval = 2000
                AddHandler _timer.Tick, AddressOf Timer_tick
                _timer.Start()
                Utils.StartSip()
            End If
            StartPanel()
        Else
            Utils.AddDebugMessage("!Timer NOT OK")
        End If
        If Utils.Get_START_Startup_Cache() Then
            Utils.LoadContactsPhoneNumber(False)
        End If
    End Sub

    Friend Shared _timer As Timer
    Private Sub Timer_tick(ByVal sender As Object, ByVal e As EventArgs)
        TimerDeamon()
    End Sub

    ''' <summary>
    ''' Tick counter: its low bit drives the status spinner, and it resets to zero at 30.
    ''' </summary>
    Dim speedToggle As Long
    Dim Tel As String
    Public Sub TimerDeamon()

        ' Mise à jour nom des contacts
        Utils.SetPstContact()

        Dim iniFileMicrosip As String

        iniFileMicrosip = Utils.Get_Sip_Path & "microsip.ini"

        Utils.AddDebugMessage("Lecture de " & iniFileMicrosip)
        ' A missing client INI file stops the timer, and nothing in this class starts it again.
        If Not Utils.IsFileExist(iniFileMicrosip) Then
            CustomPanel.ToolStripStatusLabel1.Text = "V20230215 Plugin désactivé > fichier HS " & iniFileMicrosip


            _timer.Enabled = False
            Exit Sub
        End If


        speedToggle = speedToggle + 1

        Dim myNbreSmsH As Long
        myNbreSmsH = Utils.Stringtolong(Utils.ReadIniFile(Utils.Get_SMS_PATH & "sms.ini", Utils.GetDateInfo_YM(), "NBRE", "0"))
        ' Odd ticks show "-" and even ticks show "|", so the label appears to spin (tick 1 shows
        ' "-", tick 2 shows "|").
        CustomPanel.ToolStripStatusLabel1.Text = "Sms : " & myNbreSmsH & "/" & Utils.Get_SMS_Nbre() & " - V20230215 " & IIf(speedToggle And 1, "-", "|")
        If speedToggle = 30 Then
            If Utils.SipDaemonProcess() Then
                CheckSip()
            End If

            speedToggle = 0
        End If

        Dim lastKeyValbevex As String
        Utils.AddDebugMessage("Lecture du fichier local " & Utils.GetIniFile())
        lastKeyValbevex = Utils.ReadIniFile(Utils.GetIniFile(), "ValbeVex", "callsLastKey", "")

        Dim lastCall As String ' KEY 
        lastCall = Utils.ReadIniFile(iniFileMicrosip, "Settings", "callsLastKey", "")
        Utils.AddDebugMessage("Ini de synchro :" & iniFileMicrosip)
        Utils.AddDebugMessage("LastKeyValbevex :" & lastKeyValbevex)
        Utils.AddDebugMessage("LastCall :" & lastCall)
        ' An equal key means no new call since the last tick, so nothing is logged.
        If lastCall = lastKeyValbevex Then
            Exit Sub
        End If

        lastKeyValbevex = Utils.ReadIniFile(iniFileMicrosip, "Settings", "callsLastKey", "")
        ' The key is saved before the entry is checked, so a call rejected below is skipped for
        ' good and not retried.
        Utils.PrintIniFile(Utils.GetIniFile(), "ValbeVex", "callsLastKey", lastKeyValbevex)
        Dim CallenCours As String = Utils.ReadIniFile(iniFileMicrosip, "CALLS", lastKeyValbevex, "")
        ' The call entry is split on ";" and its first field is taken as the number.
        Tel = Split(CallenCours, ";")(0)
        Utils.AddDebugMessage("TEL :" & Tel)
        If Tel = "" Then
            Exit Sub
        End If
        ' Only the last 9 characters are kept before cleaning, and only a 10-character result is
        ' logged; for example "+33612345678" becomes "612345678" before CleanPhoneNumber runs.
        Tel = Microsoft.VisualBasic.Right(Tel, 9)
        Tel = Utils.CleanPhoneNumber(Tel)
        If Len(Tel) <> 10 Then
            Exit Sub
        End If
        Dim flogPath As String
        ' flogPath contains the path of the new destination 
        flogPath = Utils.VerifRepertoire(Utils.Get_Path_LOGTEL() & Year(Now), True) & Utils.GetDateInfo_YMD() & ".ini"

        Dim NBRECallerID As Long
        ' A per-file call counter that starts at 1 when the file has no NBRE value, because the
        ' "0" default plus 1 gives 1.
        NBRECallerID = Utils.Stringtolong(Utils.ReadIniFile(flogPath, "NBRE", "NBRE", "0")) + 1
        Utils.PrintIniFile(flogPath, "NBRE", "NBRE", NBRECallerID & "")

        ' If Set collContacts, to be sure
        If Utils.collContacts Is Nothing Then
            Utils.AddDebugMessage("TimerDaemon collContacts Is Nothing")
            Utils.LoadContactsPhoneNumber(False)
        End If
        Dim myNewCompany As String = ""
        Dim myTempNumero As String = ""
        ' The DATABASE entry comes first. The contact cache is used only when it gives nothing,
        ' with "#" field 3 as the company.
        myNewCompany = Utils.ReadIniFile(Utils.Get_iniDatabase, "DATABASE", Tel, "")
        ' If the cache also has no match, the company name is logged as empty.
        If myNewCompany = "" Then ' basé par antériorité
            If Utils.KeyExist(Utils.collContactsNameByPhone, Tel, myTempNumero) Then
                myNewCompany = Split(myTempNumero, "#")(3)
            End If
        End If
        ' The three sections share the counter as their key, so each call's number, name and time
        ' line up under the same index.
        Utils.PrintIniFile(flogPath, "APPELS_TEL", NBRECallerID & "", Tel)
        Utils.PrintIniFile(flogPath, "APPELS_NAME", NBRECallerID & "", myNewCompany)
        Utils.PrintIniFile(flogPath, "APPELS_HEURE", NBRECallerID & "", Format(Now, "dd/MM/yyyy HH:mm:ss"))

    End Sub

    Private Sub ThisAddIn_Shutdown() Handles Me.Shutdown

    End Sub

    Private Sub Application_AdvancedSearchComplete(SearchObject As Outlook.Search)

    End Sub

    Private Sub Application_StoreContextMenuDisplay(CommandBar As Microsoft.Office.Core.CommandBar, Store As Outlook.Store)

    End Sub
    Public Sub StartPanel()

        ' Reads the active explorer's command bars, which AddContextButton needs later.
        Me.ActiveExplorerCBars = FenveDex.Utils.getOutlook().ActiveExplorer.CommandBars

        If Utils.IsRegistered Then


            ' Adding the shared panel here again would create a second pane around the same
            ' control, so this method is meant to run once.
            ThisAddIn.myCustomTaskPane = Me.CustomTaskPanes.Add(ThisAddIn.CustomPanel, "ValbeVex CRM V20230215")
            With ThisAddIn.myCustomTaskPane
                .DockPosition = Microsoft.Office.Core.MsoCTPDockPosition.msoCTPDockPositionRight

                ' Pane width comes from the INI file and falls back to 350 when the setting is
                ' absent.
                .Width = Utils.Stringtolong(Utils.ReadIniFile(Utils.GetIniFile(), "INTERFACE", "PANEL_WIDTH", "350"))
                .Visible = True
            End With
            Me.ActiveExplorerCBars_OnUpdate()
        End If

    End Sub


    Private Sub Application_ContextMenuClose(ContextMenu As Outlook.OlContextMenu)

    End Sub

    Private Sub Application_ItemLoad(Item As Object)

    End Sub
    Private Sub CheckSip()
        Dim exists As Boolean = False
        Dim processName As String = "microsip"
        ' Any error while listing processes ends the method without starting the client.
        On Error Resume Next
        Dim processes() As Process = Process.GetProcesses()
        For Each proc As Process In processes
            ' Process names are compared without case, so "MicroSIP" and "microsip" both count as
            ' running.
            If processName = LCase(proc.ProcessName) Then
                exists = True
                Exit For
            End If
        Next
        If Err.Number Then
            ' Handle the exception here
            Console.WriteLine(Err.Description)
            Exit Sub
        End If
        ' The client is started only when no matching process was found.
        If exists = False Then
            Utils.StartSip()
        End If
        On Error GoTo 0
    End Sub
    Private Sub ActiveExplorerCBars_OnUpdate()

    End Sub

    Private Sub Application_NewMail()

    End Sub

End Class
