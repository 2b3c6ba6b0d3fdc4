Imports System.Reflection
Imports Microsoft.Office.Interop.Outlook

''' <summary>
''' Calls, the call journal and the timer, the softphone's start and watchdog, its account and
''' contacts, on the softphone stand-in.
''' </summary>
Public Class SoftphoneTests
    Implements IDisposable
    ''' <summary>
    ''' Each test gets a fresh sandbox, and its Dispose stops the softphone with /exit because the
    ''' sip folder holds microsip.exe.
    ''' </summary>
    Private ReadOnly Box As New Sandbox()
    Private ReadOnly Sip As String

    ''' <summary>
    ''' The prefix "0" shows up ahead of the international number in the calls list ("0+33…"), and
    ''' the limit of 50 is what the status line shows as "7/50".
    ''' </summary>
    Public Sub New()
        Sip = Box.InstallSoftphone()
        Box.SetOption("TextBoxPrefixe", "0")
        Box.SetOption("TextBoxTelLog", Box.Folder("tel"))
        Box.SetOption("TextBoxPathSms", Box.Folder("sms"))
        Box.SetOption("TextBoxNbreSms", "50")
    End Sub

    ''' <summary>
    ''' This adds the CRM folder under Inbox that the timer looks for. The missing-folder test calls
    ''' Box.StartHost instead so the folder stays absent.
    ''' </summary>
    Private Function StartHost() As OutlookHost
        Dim host = Box.StartHost()
        Utils.GetFolder("\\mailbox\Inbox").Folders.Add("CRM")
        Return host
    End Function

    ''' <summary>
    ''' The sandbox sets _timer to Nothing, and the timer test reads _timer.Enabled, so a new Timer
    ''' is put in place before the add-in is handed out.
    ''' </summary>
    Private Function AddIn(host As OutlookHost) As ThisAddIn
        ThisAddIn._timer = New Timer()
        Return host.AddIn
    End Function

    ''' <summary>
    ''' This polls the process list 50 times at 100 ms and gives False after about 5 s with no
    ''' process named microsip.
    ''' </summary>
    Private Function SoftphoneRuns() As Boolean
        For i = 1 To 50
            If Process.GetProcesses().Any(Function(p) p.ProcessName = "microsip") Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    <Fact>
    Public Sub AppelerDialsTheTextSelectedInTheReadingPaneElseThePanelsPhone()
        Dim host = StartHost()
        Box.AddMail("Rappel", "paul@globex.fr", "Rappelez-moi au 06 12 34 56 78 merci")
        host.Window.SelectItems(0)
        ' In "Rappelez-moi au 06 12 34 56 78 merci", "Rappelez-moi au " is 16 characters long, so
        ' 14 characters from offset 16 select exactly "06 12 34 56 78".
        host.Window.ReadingPane.Select(16, 14)
        ' This raises the key-up that ends a Shift selection in the reading pane, as a user's
        ' keyboard selection would.
        Ui.KeyUp(host.Window.ReadingPane, Keys.ShiftKey)
        Dim ribbon = host.Ribbons.OfType(Of Ribbon1).Single()
        ribbon.ButtonClick2Call.PerformClick()
        Assert.Equal("06 12 34 56 78", Utils.myFormCall.LabelNumero.Text)
        ' The calls entry is the prefix 0, then +33, then the number without its leading 0,
        ' followed by ";" and more fields.
        Assert.StartsWith("0+33612345678;", Box.Calls().Single())

        ' With the item selected again and no text chosen, the test expects the call to take the
        ' panel's phone field instead.
        host.Window.SelectItems(0)
        ThisAddIn.CustomPanel.TextBoxContactPhone.Text = "01 02 03 04 05"
        ribbon.ButtonClick2Call.PerformClick()
        Assert.StartsWith("0+33102030405;", Box.Calls(2)(1))
    End Sub

    <Fact>
    Public Sub ThePanelsCallButtonsDialThePhoneAndTheMobile()
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05", "06 11 22 33 44")
        Dim pane = Box.ShowPanel()
        pane.ComboBoxContacts.SelectedItem = "Jean Dupont"
        pane.ButtonStartCall.PerformClick()
        ' Waiting for the first entry before the second click keeps the two entries in click
        ' order.
        Box.Calls(1)
        pane.ButtonStartCallPortable.PerformClick()
        ' Only the part before the first ";" of each entry is compared.
        Assert.Equal({"0+33102030405", "0+33611223344"}, Box.Calls(2).Select(Function(c) c.Split(";"c)(0)))
    End Sub

    <Fact>
    Public Sub ANewCallIsJournaledOnceWithItsContactAndABadNumberIsSkipped()
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05", "06 11 22 33 44")
        Dim addIn = Me.AddIn(StartHost())
        Utils.LoadContactsPhoneNumber()
        ' The first dial is followed by two ticks, yet the count stays 1, so a call already seen
        ' is not journaled again. The dial of "12" after it is not journaled either.
        Box.Run(Sip & "microsip.exe", "--action=dial --name=callto --params=+33611223344").WaitForExit()
        addIn.TimerDeamon()
        addIn.TimerDeamon()
        Box.Run(Sip & "microsip.exe", "--action=dial --name=callto --params=12").WaitForExit()
        addIn.TimerDeamon()
        ' The day's journal is tel/<year>/ followed by GetDateInfo_YMD() and ".ini"; Folder
        ' already supplies the separator.
        Dim day = Box.Folder("tel/" & Now.Year) & Utils.GetDateInfo_YMD() & ".ini"
        Assert.Equal("1", Utils.ReadIniFile(day, "NBRE", "NBRE", ""))
        ' The number dialed as +33611223344 is journaled in its national form, and the name is the
        ' contact's company.
        Assert.Equal("0611223344", Utils.ReadIniFile(day, "APPELS_TEL", "1", ""))
        Assert.Equal("Acme", Utils.ReadIniFile(day, "APPELS_NAME", "1", ""))
        Assert.StartsWith(Now.ToString("dd/MM/yyyy"), Utils.ReadIniFile(day, "APPELS_HEURE", "1", ""))

        ' database.ini comes before the contact cache.
        Utils.PrintIniFile(Utils.Get_iniDatabase(), "DATABASE", "0611223344", "Standard Acme")
        ' The same number dialed again becomes entry 2, now named from database.ini rather than
        ' from the contact.
        Box.Run(Sip & "microsip.exe", "--action=dial --name=callto --params=0611223344").WaitForExit()
        addIn.TimerDeamon()
        Assert.Equal("Standard Acme", Utils.ReadIniFile(day, "APPELS_NAME", "2", ""))
    End Sub

    <Fact>
    Public Sub TheStatusLineShowsTheMonthsSmsAndBlinks()
        ' A microsip.ini holding only a [Settings] section is enough to keep the timer running,
        ' unlike the missing file in the test below.
        File.WriteAllText(Sip & "microsip.ini", "[Settings]" & vbLf)
        Utils.PrintIniFile(Box.Folder("sms") & "sms.ini", Utils.GetDateInfo_YM(), "NBRE", "7")
        Dim addIn = Me.AddIn(StartHost())
        Dim status = ThisAddIn.CustomPanel.ToolStripStatusLabel1
        addIn.TimerDeamon()
        Dim first = status.Text
        addIn.TimerDeamon()
        Assert.NotEqual(first, status.Text)
        ' Two ticks give texts that differ only in their last character. Sorting both makes the
        ' check independent of which one came first.
        Assert.Equal({"Sms : 7/50 - V20230215 -", "Sms : 7/50 - V20230215 |"}, {first, status.Text}.OrderBy(Function(t) t))
    End Sub

    <Fact>
    Public Sub WithoutMicrosipIniThePluginStopsItsTimer()
        Dim addIn = Me.AddIn(StartHost())
        ' The timer is switched on first so that the assertion below can see the tick switch it
        ' off.
        ThisAddIn._timer.Enabled = True
        addIn.TimerDeamon()
        Assert.Equal("V20230215 Plugin désactivé > fichier HS " & Sip & "microsip.ini", ThisAddIn.CustomPanel.ToolStripStatusLabel1.Text)
        Assert.False(ThisAddIn._timer.Enabled)
    End Sub

    <Fact>
    Public Sub TheWatchdogStartsTheSoftphoneWhenItIsNotRunning()
        Box.SetOption("CheckBoxCheckSip", "True")
        File.WriteAllText(Sip & "microsip.ini", "[Settings]" & vbLf)
        Dim addIn = Me.AddIn(StartHost())
        ' Any softphone already running is killed and waited for, so the watchdog starts from no
        ' process.
        For Each p In Process.GetProcessesByName("microsip")
            p.Kill()
            p.WaitForExit()
        Next
        ' Thirty ticks leave the test free of assumptions about which tick starts the program, and
        ' SoftphoneRuns then waits up to 5 s.
        For i = 1 To 30
            addIn.TimerDeamon()
        Next
        Assert.True(SoftphoneRuns())
    End Sub

    <Fact>
    Public Sub AMissingCrmOrContactsFolderIsReportedOnceWithTheOptions()
        Dim host = Box.StartHost()
        Dim addIn = Me.AddIn(host)
        File.WriteAllText(Sip & "microsip.ini", "[Settings]" & vbLf)
        ' These private shared flags outlive a single test within the process, so every one whose
        ' name contains FolderMessageShown is reset to let the message show again.
        For Each f In GetType(Utils).GetFields(BindingFlags.NonPublic Or BindingFlags.Static).Where(Function(x) x.Name.Contains("FolderMessageShown"))
            f.SetValue(Nothing, False)
        Next
        Using answers As New Dialogs()
            ' The stub closes FormMain when it opens and records it in Messages as "[FormMain]".
            answers.Close.Add("FormMain")
            addIn.TimerDeamon()
            addIn.TimerDeamon()
            ' Two ticks produce a single message and a single options window, so the missing CRM
            ' folder is reported once.
            Assert.Equal({"Impossible de charger le répertoire du CRM !" & vbCrLf & "\\mailbox\Inbox\CRM", "[FormMain]"}, answers.Messages)
        End Using
        Assert.Equal("\\mailbox\Contacts", Utils.PstFolderContact.FolderPath)

        ' The contacts option now names a folder that does not exist, and clearing the cached
        ' PstFolderContact makes the next tick resolve it again.
        Box.SetOption("TextBoxPathPstContacts", "\\mailbox\Carnet")
        Utils.PstFolderContact = Nothing
        Using answers As New Dialogs()
            answers.Close.Add("FormMain")
            addIn.TimerDeamon()
            Assert.Equal({"Impossible de charger le répertoire des contacts !" & vbCrLf & "\\mailbox\Carnet", "[FormMain]"}, answers.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub TheSipAccountIsWrittenIntoMicrosipIni()
        Dim form As New FormMain()
        form.Show()
        ' From the login "12345abc" the server field becomes 12345 followed by a fixed domain, and
        ' the same value then lands in both server and domain.
        form.TextBoxSipLogin.Text = "12345abc"
        Assert.Equal("12345.reg.cloud-cfg.com", form.TextBoxSipServer.Text)
        form.TextBoxSipPassword.Text = "motdepasse"
        form.TabChemins.SelectedTab = form.TabPage2
        Using answers As New Dialogs()
            form.Button5.PerformClick()
            Assert.Equal({"Paramètres enregistrés !"}, answers.Messages)
        End Using
        Dim ini = Sip & "microsip.ini"
        Assert.Equal({"12345abc", "12345abc", "motdepasse", "12345.reg.cloud-cfg.com", "12345.reg.cloud-cfg.com", "FenveDex"},
                     {"username", "authID", "password", "server", "domain", "label"}.Select(Function(k) Utils.ReadIniFile(ini, "Account1", k, "")))
    End Sub

    <Fact>
    Public Sub ExporterContactsWritesTheDatabaseAndOnYesTheSoftphoneAndNfonLists()
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05", "06 11 22 33 44")
        Box.AddContact("Dupont & Fils", "", "Dupont", "01 22 33 44 55")
        Dim ribbon = StartHost().Ribbons.OfType(Of Ribbon1).Single()
        ' The four answers are used in order by the export's questions: Yes, Ok, Yes, Ok.
        Using New Dialogs(MsgBoxResult.Yes, MsgBoxResult.Ok, MsgBoxResult.Yes, MsgBoxResult.Ok)
            ribbon.ButtonExportContacts.PerformClick()
        End Using
        ' The database is keyed by the mobile in national form and holds the full name.
        Assert.Equal("Jean Dupont", Utils.ReadIniFile(Utils.Get_iniDatabase(), "DATABASE", "0611223344", ""))
        ' The XML line is matched exactly, including the two spaces between attributes.
        Assert.Contains("<contact number=""0102030405""  name=""Jean Dupont""  presence=""0"" directory=""0"">", File.ReadAllLines(Sip & "contact.xml"))
        Assert.Contains("Jean Dupont;+33611223344;;;", File.ReadAllLines(Sip & "contact.csv"))
        ' Loading the file fails on an unescaped "&", so parsing it and reading the name back
        ' checks that "Dupont & Fils" was escaped.
        Dim xml As New System.Xml.XmlDocument()
        xml.Load(Sip & "contact.xml")
        Assert.Contains("Dupont & Fils", xml.GetElementsByTagName("contact").Cast(Of System.Xml.XmlElement).Select(Function(e) e.GetAttribute("name")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
