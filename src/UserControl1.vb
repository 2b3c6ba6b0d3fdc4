' Implements a contact panel for Outlook that shows one Outlook contact with its avatar, the files
' in its company folder and its saved SMS, and it offers mail, call, scan, attachment-export and
' statistics actions. A contact is chosen from the combo box, by search or from the mail selected
' in Outlook, stored in ContactSelect, and then UpdateMe fills every field. UpdateMe also derives
' Currentfolder from the company name, and LoadFiles, the scan, the export and the drag-and-drop
' handlers all read and write files through that shared folder. Panel width and column widths
' persist in an ini file through SaveInterface. Option Compare Text makes every =, <> and Like on
' strings here case-insensitive.
Option Compare Text
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Win32
Imports System.IO

Public Class UserControl1

    ''' <summary>
    ''' The Outlook contact currently shown; Nothing when no contact was found, which makes UpdateMe
    ''' blank every field.
    ''' </summary>
    Private ContactSelect As Outlook.ContactItem
    ''' <summary>
    ''' Dirty flag for the shown contact; it is set only while QuestionNeedSave is True, so UpdateMe
    ''' can ask whether to save before switching.
    ''' </summary>
    Private needSave As Boolean
    ''' <summary>
    ''' Guards needSave: it is True only after UpdateMe has finished filling the fields, so the
    ''' programmatic fills are not taken as user edits.
    ''' </summary>
    Private QuestionNeedSave As Boolean
    Public Shared LastMailSelect As String
    ''' <summary>
    ''' Company folder being browsed; file names are appended to it directly, and it is empty until
    ''' a contact with a company is shown.
    ''' </summary>
    Public Currentfolder As String = ""

    Private x1 As Single
    Private y1 As Single

    Private MyFormNavig As FormNavig
    Private MyFormAction As FormCallAction


    ''' <summary>
    ''' Toggles the check state and persists it as "1" or "0" under OPTIONS, so the choice survives
    ''' a restart.
    ''' </summary>
    Private Sub ToolStripButtonModeSimple_Click(sender As Object, e As EventArgs) Handles ToolStripButtonModeSimple.Click
        If ToolStripButtonModeSimple.Checked Then
            ToolStripButtonModeSimple.Checked = False
            PrintIniFile(GetIniFile, "OPTIONS", "ToolStripButtonModeSimple", "0")
        Else
            ToolStripButtonModeSimple.Checked = True
            PrintIniFile(GetIniFile, "OPTIONS", "ToolStripButtonModeSimple", "1")
        End If
    End Sub

    Private Sub ToolStripButtonAddNote_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddNote.Click
        ' A note needs a company, so an empty company box is highlighted in yellow and nothing
        ' opens.
        If TextBoxContactSociete.Text = "" Then
            TextBoxContactSociete.BackColor = Color.Yellow
            MsgBox("Créez une fiche contact avec la société au préalable.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        myFormNotes = New FormNotes
        myFormNotes.StartNote(TextBoxContactMail.Text, TextBoxContactSociete.Text)
    End Sub

    Private Sub ToolStripButtonEDitContact_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens a new Outlook mail addressed to the shown e-mail; Display(True) shows it modally.
    ''' </summary>
    Private Sub ButtonContact_Click(sender As Object, e As EventArgs)

        Dim olApp As Outlook.Application
        Dim olMailItem As Outlook.MailItem
        olApp = getOutlook()
        olMailItem = olApp.CreateItem(Outlook.OlItemType.olMailItem)
        With olMailItem
            .To = TextBoxContactMail.Text
            .Display(True)
        End With

    End Sub

    ''' <summary>
    ''' Loads ContactSelect into the panel: it may ask to save pending edits, fills the text boxes
    ''' and avatar, then points Currentfolder at the company folder and reloads the file and SMS
    ''' lists. Callers must set ContactSelect first.
    ''' </summary>
    Public Sub UpdateMe()
        Dim myItem As ListViewItem
        Dim ContactsFile As String
        Dim mySms() As String

        ListViewSms.Items.Clear()
        If QuestionNeedSave And needSave Then
            If MsgBox("Enregistrer les changements de " & ContactSelect.FullName & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ContactSelect.Save()
            End If
        End If
        ' Both flags are cleared before the fields are refilled, so setting the text boxes below
        ' cannot mark the contact as changed.
        QuestionNeedSave = False
        needSave = False
        If ContactSelect Is Nothing Then
            QuestionNeedSave = False
            TextBoxContactNomComplet.Text = ""
            TextBoxContactMail.Text = ""
            TextBoxContactSociete.Text = ""
            TextBoxContactPhone.Text = ""
            TextBoxContactMobile.Text = ""
            PictureBoxAvatar.Image = Nothing
            RichTextBox1.Text = ""
        Else
            QuestionNeedSave = False
            PictureBoxAvatar.Image = Nothing

            ' From here any failing property read is skipped and leaves that box unchanged, until
            ' error handling is reset inside the avatar block.
            On Error Resume Next
            TextBoxContactNomComplet.Text = ContactSelect.FullName
            TextBoxContactMail.Text = ContactSelect.Email1Address
            TextBoxContactSociete.Text = ContactSelect.CompanyName
            TextBoxContactPhone.Text = ContactSelect.BusinessTelephoneNumber
            TextBoxContactMobile.Text = ContactSelect.MobileTelephoneNumber
            RichTextBox1.Text = ContactSelect.Body

            ' Armed only after every field is filled; later edits in the boxes now count as
            ' changes.
            QuestionNeedSave = True

            'AVATAR
            Dim myAttachment As Outlook.Attachment
            ' The avatar is cached on disk under the contact's full name; the attachment is
            ' extracted only when no cached file exists yet.
            ContactsFile = Get_Path_Avatar() & ContactSelect.FullName & ".jpg"
            If Not IsFileExist(ContactsFile) Then
                If ContactSelect.HasPicture Then
                    For Each myAttachment In ContactSelect.Attachments
                        ' Outlook keeps a contact picture as an attachment with this name; the
                        ' first one saved without error ends the search.
                        If LCase(myAttachment.FileName) = "contactpicture.jpg" Then
                            On Error Resume Next
                            myAttachment.SaveAsFile(ContactsFile)
                            If Err.Number <> 0 Then
                                Err.Clear()
                            Else
                                Exit For
                            End If
                            On Error GoTo 0

                        End If
                    Next
                End If
            End If
            If IsFileExist(ContactsFile) Then
                On Error Resume Next
                ' Backslashes are turned into forward slashes before loading; a load error leaves
                ' the picture empty.
                PictureBoxAvatar.Load(Replace(ContactsFile, "\", "/"))
                If Err.Number <> 0 Then
                    Err.Clear()
                End If
                On Error GoTo 0

            End If
            'AVATAR                 
        End If
        On Error GoTo 0

        'FILES
        ListViewFiles.Items.Clear()
        ' Without a company there is no folder, so Currentfolder keeps its previous value and the
        ' file list stays empty.
        If TextBoxContactSociete.Text <> "" Then
            Currentfolder = VerifRepertoire(Get_Path_Societe() & TextBoxContactSociete.Text)
            Call LoadFiles()
        End If

        'SMS
        Call LoadSMS()
        ' Call buttons are enabled only when there is a number to dial.
        ButtonStartCall.Enabled = TextBoxContactPhone.Text <> ""
        ButtonStartCallPortable.Enabled = TextBoxContactMobile.Text <> ""
    End Sub

    Private Sub ToolStripButtonEditContact_Click_1(sender As Object, e As EventArgs) Handles ToolStripButtonEditContact.Click
        EditContact()
    End Sub

    Private Sub ToolStripButtonCreerContact_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCreerContact.Click
        CreerContact(GetSelectedEmail)
    End Sub

    Private Sub ComboBoxContact_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButtonSms_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSms.Click
        myFormSms = New FormSms
        myFormSms.StartSms(TextBoxContactMobile.Text, TextBoxContactSociete.Text)
    End Sub

    Private Sub ToolStripButtonClasser_Click(sender As Object, e As EventArgs) Handles ToolStripButtonClasser.Click
        ClasserEmail()
    End Sub

    Private Sub ToolStripButtonSave_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSave.Click
        SaveContact()
    End Sub

    ''' <summary>
    ''' Writes the editable boxes back into the Outlook contact and saves it; the e-mail box is not
    ''' written back. The panel layout is then saved and the file list reloaded, even when no
    ''' contact is selected.
    ''' </summary>
    Private Sub SaveContact()
        If Not ContactSelect Is Nothing Then
            ContactSelect.FullName = TextBoxContactNomComplet.Text
            ContactSelect.CompanyName = TextBoxContactSociete.Text
            ContactSelect.BusinessTelephoneNumber = TextBoxContactPhone.Text
            ContactSelect.MobileTelephoneNumber = TextBoxContactMobile.Text
            ContactSelect.Body = RichTextBox1.Text
            ContactSelect.Save()
        End If
        Call SaveInterface()
        Call LoadFiles()
    End Sub

    Private Sub TextBoxContactNomComplet_TextChanged(sender As Object, e As EventArgs)
        If QuestionNeedSave Then
            needSave = True
        End If
    End Sub

    Private Sub TextBoxContactSociete_TextChanged(sender As Object, e As EventArgs)
        If QuestionNeedSave Then
            needSave = True
        End If
    End Sub

    Private Sub TextBoxContactPhone_TextChanged(sender As Object, e As EventArgs)
        If QuestionNeedSave Then
            needSave = True
        End If
    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs)
        If QuestionNeedSave Then
            needSave = True
        End If
    End Sub

    Private Sub TextBoxContactPhone_DoubleClick(sender As Object, e As EventArgs)

        StartCall(TextBoxContactPhone.Text)
    End Sub

    Private Sub TextBoxContactMobile_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBoxContactMobile_DoubleClick(sender As Object, e As EventArgs)
        StartCall(TextBoxContactMobile.Text)
    End Sub

    ''' <summary>
    ''' Looks the contact up again by the e-mail in the box rather than using ContactSelect,
    ''' refreshes the avatar from the contact's picture attachment, and opens the Outlook contact
    ''' form. If no contact matches, it offers to create one from the full name.
    ''' </summary>
    Private Sub EditContact()
        Dim myContact = GetContactObjectByEmail(TextBoxContactMail.Text)
        If Not myContact Is Nothing Then
            Dim myAttachment As Outlook.Attachment
            If myContact.HasPicture Then
                For Each myAttachment In myContact.Attachments
                    If myAttachment.FileName = "ContactPicture.jpg" Then
                        On Error Resume Next
                        ' This copy of the picture is saved under the notes path, named by the
                        ' e-mail address, not in the avatar cache that UpdateMe uses.
                        myAttachment.SaveAsFile(Get_Path_Notes() & TextBoxContactMail.Text & ".jpg")
                        PictureBoxAvatar.Load(Replace(Get_Path_Notes() & TextBoxContactMail.Text & ".jpg", "\", "/"))
                        On Error GoTo 0
                    End If
                Next
            End If
            myContact.Display()
        Else
            Select Case MsgBox("Contact non trouvé, le créer ?" & vbNewLine & TextBoxContactNomComplet.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                Case MsgBoxResult.[Yes]
                    CreerContact(TextBoxContactNomComplet.Text)
            End Select
        End If
    End Sub

    Private Sub PictureBoxAvatar_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PictureBoxAvatar_Disposed(sender As Object, e As EventArgs)

    End Sub

    Private Sub PictureBoxAvatar_DoubleClick(sender As Object, e As EventArgs)
        EditContact()
    End Sub

    Private Sub TextBoxContactNomComplet_DoubleClick(sender As Object, e As EventArgs)
        EditContact()
    End Sub

    ''' <summary>
    ''' Fills ListViewSms from the .txt files in the company's SMS folder. Each file's name is the
    ''' key into sms.ini, where sections hold its title (falling back to the name itself), date and
    ''' author.
    ''' </summary>
    Private Sub LoadSMS()
        Dim ListFiles As List(Of String)
        Dim ElementFile As String
        Dim myItem As ListViewItem

        ListViewSms.Items.Clear()
        Dim myPath = VerifRepertoire(Get_SMS_PATH() & TextBoxContactSociete.Text, True)
        ListFiles = GetallFiles(myPath, "*.txt")
        If ListFiles.Count > 0 Then
            For myI = 0 To ListFiles.Count - 1
                Dim myTitle As String = InfosNomFichier(ListFiles.Item(myI), TypeInfoFichier.InfoFichier_Nom)
                ElementFile = ReadIniFile(myPath & "sms.ini", "Sms_TITRES", myTitle, myTitle)
                myItem = ListViewSms.Items.Add(ElementFile)
                Dim DateSms = ReadIniFile(myPath & "sms.ini", "SMS_DATES", myTitle, "")
                Dim AuteurSms = ReadIniFile(myPath & "sms.ini", "SMS_AUTEURS", myTitle, "")
                myItem.SubItems.Add(DateSms)
                myItem.SubItems.Add(AuteurSms)
                ' The full path goes in sub-item 3; ListViewSms_DoubleClick reads it from there to
                ' open the file.
                myItem.SubItems.Add(ListFiles.Item(myI))

            Next
        End If
    End Sub

    Private Sub ResizeME()
        On Error Resume Next
        On Error GoTo 0
    End Sub

    Private Sub TabPageContactsSearch_Click(sender As Object, e As EventArgs)
        Call ResizeME()
    End Sub

    Private Sub ButtonPathSociete_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Runs once when the panel loads: first-run registration, restored width, dark colours,
    ''' call-log icons, then the contact list.
    ''' </summary>
    Private Sub UserControl1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim MyI As Integer
        Dim myPictList As List(Of String)

        'FIRST TIME
        If ReadIniFile(GetIniFile(), "OPTIONS", "REG", "") = "" Then
            PrintIniFile(GetIniFile(), "OPTIONS", "REG", Now)
            MsgBox("Merci de valider le message suivant afin de charger le plugin Outlook.", MsgBoxStyle.Information)
            ForcePlugin()
        End If
        On Error Resume Next

        ' The current width is the default, so a missing entry keeps the designer width; a bad
        ' value is skipped by the error handler.
        Me.Width = Stringtolong(ReadIniFile(GetIniFile(), "INTERFACE", "PANEL_WIDTH", Me.Width))

        On Error GoTo 0

        SetColorForm(Me)
        'MODE DARK

        If Get_DarkMode() Then
            ToolStrip1.BackColor = GetDarkFormColor()
            GroupBoxContact.BackColor = GetDarkFormColor()
            ListViewFiles.BackColor = GetDarkFormColor()
            ListViewSms.BackColor = GetDarkFormColor()

            For Each tp As TabPage In TabControlHaut.TabPages
                tp.BackColor = GetDarkControlColor()
            Next
        End If

        myPictList = GetallFiles(Get_Path_LOGTEL(), "*.png")
        If myPictList.Count > 0 Then
            For MyI = 0 To myPictList.Count - 1
                ' Each call-log .png is keyed by the name InfosNomFichier returns, so other code
                ' can pick an icon by that key.
                ImageListLogJournal.Images.Add(InfosNomFichier(myPictList.Item(MyI), TypeInfoFichier.InfoFichier_Nom), Image.FromFile(Replace(myPictList.Item(MyI), "\", "/")))
            Next MyI
        End If

        ' LoadContacts walks collContactsFull, so it must be filled before the combo box is
        ' populated.
        If collContactsFull Is Nothing Then
            LoadContactsPhoneNumber()
        End If

        'RAFRAICHIR LA LISTE DEROULANTE
        Call LoadContacts()

    End Sub

    ''' <summary>
    ''' Leaving the panel stops the call-journal timer and persists the layout.
    ''' </summary>
    Private Sub UserControl1_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        TimerJournalAppel.Enabled = False
        Call SaveInterface()
    End Sub

    ''' <summary>
    ''' Stores the panel width and each SMS column width, keyed by column index under the
    ''' ListViewSms section; any write error is ignored.
    ''' </summary>
    Private Sub SaveInterface()
        Dim MYJ As Integer
        On Error Resume Next
        PrintIniFile(GetIniFile(), "INTERFACE", "PANEL_WIDTH", Me.Width)
        'SAUVEGARDE DES LARGEURS DES COLUMNS
        For MYJ = 0 To ListViewSms.Columns.Count - 1
            PrintIniFile(GetIniFile(), "ListViewSms", MYJ, ListViewSms.Columns(MYJ).Width)
        Next
        On Error GoTo 0

    End Sub


    Private Sub ButtonIncomingCall_Click_2(sender As Object, e As EventArgs)

    End Sub

    Private Sub ButtonIncomingCallCancel_Click_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Builds a semicolon-separated CSV of daily call counts from day 1 up to the day picked in
    ''' DateTimePicker1, with one column per status listed in the journal actions file, and then
    ''' opens it.
    ''' </summary>
    Private Sub CreateStats()
        Dim I As Long
        Dim strFilePath As String

        strFilePath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\valbevex\stats.csv"

        ' The old file is deleted first because the writer below opens it in append mode; opening
        ' fails while another program holds the file.
        DeleteFile(strFilePath)
        On Error Resume Next
        Dim objWriter As New System.IO.StreamWriter(strFilePath, True)
        If Err.Number <> 0 Then
            MsgBox("Impossible d'ouvrir le fichier " & strFilePath & " Vérifier qu'il n'est pas ouvert dans Excel.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        On Error GoTo 0
        Dim myFile As String = GET_FileJournal_actions()
        Dim sr As New System.IO.StreamReader(myFile)

        Dim myTitre As String
        Dim ligne As String
        Dim EntetesColl As New Collection
        ShowWaitForm("Création du fichier de Statistiques")

        ' Header names are read one per line until an empty line; each becomes a column and a key
        ' for the per-day counts.
        ligne = sr.ReadLine
        myTitre = ligne
        AddInCOll(EntetesColl, ligne, ligne)
        Do While ligne <> ""
            ligne = sr.ReadLine
            myTitre = myTitre & ";" & ligne
            AddInCOll(EntetesColl, ligne, ligne)
        Loop
        sr.Close()

        objWriter.WriteLine("Date;" & "Da(te;" & "Nbre Appel;" & myTitre)

        For I = 1 To DateTimePicker1.Value.Day

            ShowWaitForm("Création du fichier de Statistiques " & I & "/" & DateTimePicker1.Value.Day)

            ' For day 3, the file name comes from the picked month's pattern yyyyMM03 and the
            ' displayed date from 03/MM/yyyy; the ini lives in a folder per year.
            Dim myFileName As String = Format(DateTimePicker1.Value, "yyyyMM" & Format(I, "00"))
            Dim myDateLit As String = Format(DateTimePicker1.Value, Format(I, "00") & "/MM/yyyy")
            Dim myFileIniPath As String = VerifRepertoire(Get_Path_LOGTEL() & Format(DateTimePicker1.Value, "yyyy"), True) & myFileName & ".ini"
            Dim myNBreAppel As String = ReadIniFile(myFileIniPath, "NBRE", "NBRE", 0)
            Dim MessageJournal As String
            Dim myStatus As String
            Dim myCollStatus As New Collection
            Dim J As Long
            Dim myValue As Object
            myCollStatus = New Collection
            ' Tallies how often each STATUS_TEL value occurs among the day's calls; for statuses
            ' A, B, A the collection ends with A=2 and B=1.
            For J = 1 To myNBreAppel
                myStatus = ReadIniFile(myFileIniPath, "STATUS_TEL", J, "")
                Dim Quantity As Long = 0
                If KeyExist(myCollStatus, myStatus, Quantity) Then
                    Quantity = Quantity + 1
                Else
                    Quantity = 1
                End If
                AddInCOll(myCollStatus, myStatus, Quantity, True)
            Next

            MessageJournal = Format(myDateLit, "long date") & ";" & myDateLit & ";" & myNBreAppel
            Dim myQuantity As Long = 0
            ' Writes the counts in header order, 0 for a status absent that day; with headers A,
            ' B, C and the tallies above the row ends ";2;1;0".
            For Each myValue In EntetesColl
                If KeyExist(myCollStatus, CStr(myValue), myQuantity) Then
                Else
                    myQuantity = 0
                End If
                MessageJournal = MessageJournal & ";" & CStr(myQuantity)
            Next
            objWriter.WriteLine(MessageJournal)
            On Error GoTo 0
        Next I

        objWriter.Close()

        'OPEN FILE
        ShellExecuteMitarix(strFilePath)

        'CLOSING ATTENDRE FORM   
        On Error Resume Next
        myFormWait.Visible = False
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns the company box to white once text is entered, undoing the yellow warning from the
    ''' note button.
    ''' </summary>
    Private Sub TextBoxContactSociete_TextChanged_1(sender As Object, e As EventArgs)
        If TextBoxContactSociete.Text <> "" Then
            TextBoxContactSociete.BackColor = Color.White
        End If
    End Sub

    Private Sub ButtonCtQui_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ButtonIncomingCall_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ButtonIncomingCallCancel_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ButtonCtQui_Click_1(sender As Object, e As EventArgs)
    End Sub

    Private Sub ListViewJournalAppel_MouseMove(sender As Object, e As MouseEventArgs)
        x1 = e.X
        y1 = e.Y

    End Sub

    Private Sub ButtonMailFolder_Click_1(sender As Object, e As EventArgs)
        Dim MySociety = GetContactSocietyFromEmail(TextBoxContactMail.Text)
        If MySociety Is Nothing Or MySociety = "" Then
            MySociety = Split(TextBoxContactMail.Text, "@")(1)
            If MySociety Is Nothing Or MySociety = "" Then
                Exit Sub
            End If
        End If
        On Error Resume Next
        Dim myFolder As Outlook.Folder = PstFolderCRM.Folders(MySociety)
        If Err.Number <> 0 Then
            Err.Clear()
            ' Reading a missing subfolder raises an error, which is used here as the signal to
            ' create it.
            myFolder = PstFolderCRM.Folders.Add(MySociety)
        End If
        myFolder.Display()
        If Err.Number <> 0 Then
            MsgBox("Impossible d'afficher le répertoire Outlook de la société !" & vbNewLine & Err.Description, MsgBoxStyle.Exclamation)
        End If
        On Error GoTo 0
    End Sub

    Private Sub ButtonPathSociete_Click_1(sender As Object, e As EventArgs)
        On Error Resume Next
        ' Quotes are removed from the company name so it cannot break the quoted explorer
        ' argument.
        Shell("explorer """ & Get_Path_Societe() & Replace(TextBoxContactSociete.Text, """", "") & """", vbNormalFocus)

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Hidden diagnostic prompt: typing a known command shows a path in an input box, where it can
    ''' be copied.
    ''' </summary>
    Private Sub ToolStrip1_DoubleClick(sender As Object, e As EventArgs) Handles ToolStrip1.DoubleClick
        Dim myCommand As String = InputBox("Command ?")
        Select Case LCase(myCommand)
            Case "getinifile"
                InputBox("", , "GetIniFile=" & GetIniFile())
            Case LCase("Get_Sip_ExePath")
                InputBox("", , "Get_Sip_ExePath=" & Get_Sip_ExePath)
        End Select
    End Sub

    Private Sub ButtonStartCallPortable_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBoxContactNomComplet_TextChanged_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the call-action form for the shown contact, preferring the mobile number and using the
    ''' business phone only when the mobile box is empty.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim myPhone As String = TextBoxContactMobile.Text
        If myPhone = "" Then
            myPhone = TextBoxContactPhone.Text
        End If
        MyFormAction = New FormCallAction
        MyFormAction.Visible = True
        MyFormAction.Show()
        MyFormAction.StartMe(0, Now, myPhone, TextBoxContactMail.Text, TextBoxContactNomComplet.Text)

    End Sub


    Private Sub ListViewSms_DoubleClick(sender As Object, e As EventArgs) Handles ListViewSms.DoubleClick
        On Error Resume Next

        ' Sub-item 3 holds the path stored by LoadSMS; when nothing is selected the error is
        ' skipped and nothing opens.
        Dim myShell As String = ListViewSms.SelectedItems(0).SubItems(3).Text
        If IsFileExist(myShell) Then
            ShellExecuteMitarix("notepad", myShell)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Lists Currentfolder in ListViewFiles: a ".." entry, then subfolders, then files with their
    ''' creation time and size. File icons come from the program associated with each extension and
    ''' are cached in ImageListExt under that program's path.
    ''' </summary>
    Public Sub LoadFiles()

        Dim dirInfo As System.IO.DirectoryInfo
        Dim fInfo As System.IO.FileInfo
        Dim icoCache As Icon
        Dim Sfolder As String

        Sfolder = Currentfolder
        ButtonPath.Text = Currentfolder
        If Currentfolder = "" Then
            Exit Sub
        End If
        ListViewFiles.Items.Clear()  ' Remove all items from the ListView.

        ' If the specified folder does not exist, then exit the procedure.
        dirInfo = New System.IO.DirectoryInfo(Sfolder)

        If dirInfo Is Nothing Then

            Exit Sub

        End If
        'FIND DICRECTORY
        If dirInfo.Exists Then
            Dim myexType As String
            Dim item As ListViewItem

            ListViewFiles.Items.Add("..", "folder")
            For Each dirInfo In dirInfo.GetDirectories

                item = ListViewFiles.Items.Add(dirInfo.Name, "folder")
                item.SubItems.Add(dirInfo.CreationTime)
                item.SubItems.Add("")

            Next
            dirInfo = New System.IO.DirectoryInfo(Sfolder)
            For Each fInfo In dirInfo.GetFiles

                If fInfo Is Nothing Then
                    Continue For

                End If

                ' Files without an extension are skipped, because GetAssociatedProgram needs an
                ' extension.
                If fInfo.Extension = String.Empty Then

                    Continue For

                End If

                myexType = GetAssociatedProgram(fInfo.Extension)

                If myexType <> "" Then
                    Try
                        ' The icon is taken from the associated program's executable; if
                        ' extraction fails, the generic "file" key is used.
                        icoCache = Icon.ExtractAssociatedIcon(myexType)
                    Catch ex As Exception
                        myexType = "file"
                    End Try
                End If

                If ImageListExt.Images.ContainsKey(myexType) Then
                Else
                    If icoCache IsNot Nothing Then
                        Call ImageListExt.Images.Add(myexType, icoCache)
                    End If
                    If myexType = "" Then
                        myexType = "file"
                    End If
                End If
                item = ListViewFiles.Items.Add(fInfo.Name, myexType)
                item.SubItems.Add(fInfo.CreationTime)
                Try
                    ' Size in megabytes with floating division: 1572864 bytes gives "1.5 Mo".
                    item.SubItems.Add((fInfo.Length / 1024 / 1024) & " Mo")
                Catch ex As Exception

                    MsgBox(ex.Message)
                End Try
            Next

        End If  ' The specified folder exists.

    End Sub

    ''' <summary>
    ''' Finds the executable that opens a file type by reading its ProgID and then that ProgID's
    ''' shell\open\command. It returns Nothing when a key is missing or any step throws, for example
    ''' on an empty extension.
    ''' </summary>
    Public Function GetAssociatedProgram(FileExtension As String) As String
        GetAssociatedProgram = Nothing
        Dim Rk As RegistryKey = Registry.ClassesRoot
        Dim Rk2 As RegistryKey = Registry.ClassesRoot
        Dim StrTmp() As String

        Try
            ' Accepts "pdf" as well as ".pdf".
            If Not FileExtension.Substring(0, 1) = "." Then FileExtension = "." & FileExtension
            Rk = Rk.OpenSubKey(FileExtension.Trim)

            If Not Rk Is Nothing Then
                Dim ProgID As String = "" & Rk.GetValue("")
                Rk2 = Rk2.OpenSubKey(ProgID & "\shell\open\command")
                If Not Rk2 Is Nothing Then

                    ' Splitting on double quotes: "C:\P\app.exe" "%1" gives an empty first part,
                    ' so the second part, C:\P\app.exe, is used. The unquoted C:\P\app.exe %1
                    ' stays whole and becomes "C:\P\app.exe " once %1 is removed.
                    StrTmp = Split(Rk2.GetValue(Nothing).ToString, Chr(34))

                    If StrTmp(0).Trim.Length > 0 Then
                        GetAssociatedProgram = (StrTmp(0).Replace("%1", ""))
                    Else
                        GetAssociatedProgram = (StrTmp(1).Replace("%1", ""))
                    End If
                End If
            End If

        Catch ex As Exception
        End Try

    End Function


    ''' <summary>
    ''' Opens the company folder in Explorer after passing its path through VerifRepertoire; any
    ''' error, such as an empty company, is ignored.
    ''' </summary>
    Private Sub ButtonPathSociete_Click_2(sender As Object, e As EventArgs) Handles ButtonPathSociete.Click
        Dim myPath As String
        On Error Resume Next
        myPath = VerifRepertoire(Get_Path_Societe() & TextBoxContactSociete.Text, True)
        Shell("explorer """ & Get_Path_Societe() & Replace(TextBoxContactSociete.Text, """", "") & """", vbNormalFocus)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Takes the e-mail of the item selected in Outlook and shows the matching contact, or offers
    ''' to create one. When no contact is found, ContactSelect becomes Nothing but the panel still
    ''' shows the previous contact.
    ''' </summary>
    Private Sub ButtonPick_Click(sender As Object, e As EventArgs) Handles ButtonPick.Click
        Dim myEmail = GetSelectedEmail()
        AddDebugMessage("ButtonPick_Click > " & myEmail)
        If myEmail <> "" Then
            ContactSelect = GetContactObjectByEmail(myEmail)
            If ContactSelect Is Nothing Then
                Select Case MsgBox("Pas de contact trouvé avec cet email : " & myEmail & vbNewLine & "Le créer ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                    Case MsgBoxResult.Yes
                        CreerContact(myEmail)
                End Select

            Else
                Call UpdateMe()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same as ButtonMailFolder_Click_1, but it first tries to set up PstFolderCRM and does not
    ''' fall back to the e-mail domain.
    ''' </summary>
    Private Sub ButtonMailFolder_Click_2(sender As Object, e As EventArgs) Handles ButtonMailFolder.Click
        Dim MySociety = GetContactSocietyFromEmail(TextBoxContactMail.Text)
        If PstFolderCRM Is Nothing Then
            Call SetPstContact()
            If PstFolderCRM Is Nothing Then
                MsgBox("Impossible de classe l'email (pas de dossier de mails).", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        On Error Resume Next
        Dim myFolder As Outlook.Folder = PstFolderCRM.Folders(MySociety)
        If Err.Number <> 0 Then
            Err.Clear()
            myFolder = PstFolderCRM.Folders.Add(MySociety)
        End If
        myFolder.Display()
        If Err.Number <> 0 Then
            MsgBox("Impossible d'afficher le répertoire Outlook de la société !" & vbNewLine & Err.Description, MsgBoxStyle.Exclamation)
        End If
        On Error GoTo 0
    End Sub

    Private Sub ButtonStartCall_Click(sender As Object, e As EventArgs) Handles ButtonStartCall.Click
        StartCall(TextBoxContactPhone.Text)
    End Sub

    Private Sub ButtonStartCallPortable_Click(sender As Object, e As EventArgs) Handles ButtonStartCallPortable.Click
        StartCall(TextBoxContactMobile.Text)
    End Sub

    Private Sub ButtonStats_Click(sender As Object, e As EventArgs) Handles ButtonStats.Click
        Call CreateStats()
    End Sub

    ''' <summary>
    ''' Fires on user picks and also whenever code sets SelectedIndex, such as the autocomplete and
    ''' list reloads, so each of those loads a contact.
    ''' </summary>
    Private Sub ComboBoxContacts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxContacts.SelectedIndexChanged
        ToolStripStatusLabel1.Text = "V20230215"
        ContactSelect = GetContactObjectByName(ComboBoxContacts.Text)
        Call UpdateMe()
    End Sub

    Private Sub ComboBoxContacts_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboBoxContacts.MouseUp
        ToolStripStatusLabel1.Text = "ComboBoxContacts_MouseUp"
    End Sub

    Private Sub TextBoxContactMail_DoubleClick(sender As Object, e As EventArgs) Handles TextBoxContactMail.DoubleClick
        Dim olApp As Outlook.Application
        Dim olMailItem As Outlook.MailItem
        olApp = getOutlook()
        olMailItem = olApp.CreateItem(Outlook.OlItemType.olMailItem)
        With olMailItem
            .To = TextBoxContactMail.Text
            .Display(True)
        End With
    End Sub

    ''' <summary>
    ''' Autocomplete: the text before the caret plus the typed key is matched exactly, otherwise by
    ''' prefix, and the completed tail is left selected. With items Martin and Marie, typing "t"
    ''' after "Mar" selects Martin and highlights "in". With no match the index is -1 and the
    ''' selection clears.
    ''' </summary>
    Private Sub ComboBoxContacts_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBoxContacts.KeyPress
        Try
            ComboBoxContacts.DroppedDown = True
            If Char.IsControl(e.KeyChar) Then
                Exit Sub
            End If
            Dim text$ = ComboBoxContacts.Text.Substring(0, ComboBoxContacts.SelectionStart) & e.KeyChar
            Dim index% = ComboBoxContacts.FindStringExact(text)

            If index = -1 Then
                index = ComboBoxContacts.FindString(text)
            End If

            ComboBoxContacts.SelectedIndex = index
            ComboBoxContacts.SelectionStart = text.Length
            ComboBoxContacts.SelectionLength = ComboBoxContacts.Text.Length - ComboBoxContacts.SelectionStart
            ' Marks the key as handled, so the combo box does not insert the character a second
            ' time over the completion.
            e.Handled = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' On Enter, fills the combo box with contacts whose full entry contains the search text, then
    ''' appends contacts found by company. Like wildcards typed by the user, such as ?, # or [, act
    ''' as patterns.
    ''' </summary>
    Private Sub TextBoxSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxSearch.KeyDown
        Dim MyContact As String
        If e.KeyCode = Keys.Enter Then
            If collContactsFull Is Nothing Then
                LoadContactsPhoneNumber()
            End If
            MyContact = "*" & (LCase(TextBoxSearch.Text) & "*")
            ComboBoxContacts.Items.Clear()

            Dim collContact As New Collection
            For Each item In collContactsFull
                If LCase(item) Like MyContact Then
                    ' Entries hold the name before the first "#"; AddInCOll keyed by that name
                    ' keeps each name from being listed twice.
                    Dim Index = Split(item, "#")(0)
                    If AddInCOll(collContact, Index, Index) Then
                        ComboBoxContacts.Items.Add(Split(item, "#")(0))
                    End If
                End If
            Next
            Try
                ' Setting index 0 loads the first match; when the list is empty it throws, and the
                ' error is ignored.
                ComboBoxContacts.SelectedIndex = 0
            Catch ex As Exception

            End Try
            MyContact = "*" & LCase((TextBoxSearch.Text)) & "*"
            ' Company matches are added without the name check above, so a contact can appear
            ' twice.
            collContact = GetContactsFromSociety(MyContact)
            If Not collContact Is Nothing Then
                For Each item In collContact
                    ComboBoxContacts.Items.Add(item)
                Next
            End If
            Try
                ComboBoxContacts.SelectedIndex = 0
            Catch ex As Exception

            End Try
        Else
            If e.KeyCode >= Keys.A And e.KeyCode <= Keys.Z Then

            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds each distinct name from collContactsFull to the combo box without clearing it, so
    ''' callers clear it first when reloading, then selects the first entry.
    ''' </summary>
    Private Sub LoadContacts()
        Dim collContact As New Collection
        For Each item In collContactsFull
            Dim myName = Split(item, "#")(0)
            If AddInCOll(collContact, myName, myName) Then
                ComboBoxContacts.Items.Add(myName)
            End If
        Next
        Try
            ComboBoxContacts.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButtonSCan_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' F5 rebuilds the contact cache and the list.
    ''' </summary>
    Private Sub ComboBoxContacts_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxContacts.KeyDown
        If e.KeyCode = Keys.F5 Then
            ComboBoxContacts.Items.Clear()
            LoadContactsPhoneNumber()
            Call LoadContacts()
        End If
    End Sub


    ''' <summary>
    ''' Previews the selected file: PDF and HTML open in the embedded browser form, .xlsx opens in
    ''' Excel, and anything else goes to the shell.
    ''' </summary>
    Private Sub ToolStripMenuItemAppercu_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemAppercu.Click
        If ListViewFiles.SelectedItems.Count = 1 Then
            Dim myExt = LCase(InfosNomFichier(ListViewFiles.SelectedItems(0).Text, TypeInfoFichier.InfoFichier_Ext))
            If myExt = "pdf" Or myExt = "htm" Or myExt = "html" Then
                MyFormNavig = New FormNavig()
                MyFormNavig.WebBrowser1.Url = New Uri(Currentfolder & ListViewFiles.SelectedItems(0).Text)
                MyFormNavig.Visible = True
                MyFormNavig.Show()
            Else
                If myExt = "xlsx" Then
                    OpenMyExcelFile(Currentfolder & ListViewFiles.SelectedItems(0).Text)
                Else
                    ShellExecuteMitarix(Currentfolder & ListViewFiles.SelectedItems(0).Text)
                End If

            End If
        End If
    End Sub

    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click

    End Sub

    Private Sub ToolStripMenuItemScanOptions_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemScanOptions.Click
        ShellExecuteMitarix(Get_PATH_Scan, , True)
    End Sub

    Private Sub TextBoxContactSociete_TextChanged_2(sender As Object, e As EventArgs) Handles TextBoxContactSociete.TextChanged

    End Sub

    ''' <summary>
    ''' Runs the scanner's console program into scan.pdf next to the executable, waits up to 60
    ''' seconds for the file, then copies it into Currentfolder under a name the user chooses.
    ''' </summary>
    Private Sub ScannerToolStripMenuScan_Click(sender As Object, e As EventArgs) Handles ScannerToolStripMenuScan.Click
        If Get_PATH_Scan() = "" Or Not IsFileExist(Get_PATH_Scan()) Then
            MsgBox("Option Scanner non définie ou invalide !", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ShowWaitForm("Scan en cours...")

        Try
            ' The previous scan is removed so that the wait loop below can only see a newly
            ' produced file.
            DeleteFile(DirExe() & "scan.pdf")
        Catch ex As Exception

        End Try
        ' The console program is expected in an "app" folder beside the configured scanner path.
        Dim myFirst As String = InfosNomFichier(Get_PATH_Scan, TypeInfoFichier.InfoFichier_Chemin) & "app\naps2.console.exe"
        Dim myParam = " -o """ & DirExe() & "scan.pdf"" --progress"
        ShellExecuteMitarix(myFirst, myParam, True)

        Dim ScanWaitSeconds As Long
        Do While Not IsFileExist(DirExe() & "scan.pdf")
            WaitFor(1)
            ScanWaitSeconds = ScanWaitSeconds + 1
            ShowWaitForm("Scan en cours " & ScanWaitSeconds & "/60")
            ' Gives up after 60 one-second waits, or sooner when the wait form was closed, which
            ' serves as a cancel.
            If ScanWaitSeconds = 60 Or myFormWait.Visible = False Then
                HideWaitForm()
                MsgBox("Erreur : pas de fichier scanné.", vbCritical + MsgBoxStyle.Question + vbSystemModal)
                Exit Sub
            End If
        Loop
        HideWaitForm()

        Dim myFile = InputBox("Nom du fichier ?", , GetDateInfo_YMD() & ".pdf")
        If myFile <> "" Then
            Try
                VerifRepertoire(Currentfolder, True)
                FileCopy(DirExe() & "scan.pdf", Currentfolder & myFile)
                LoadFiles()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Private Sub ToolStripButtonExportPdf_Click(sender As Object, e As EventArgs) Handles ToolStripButtonExportPdf.Click
        ExporterPj()
    End Sub

    ''' <summary>
    ''' Saves the attachments of each selected Outlook mail into Currentfolder and may then sort the
    ''' mail.
    ''' </summary>
    Public Sub ExporterPj()
        Dim myCountEmailSelected As Long
        Dim i As Long
        Dim myMailitemSelected As MailItem
        Dim myCountAttachementSuccess As Long

        myCountEmailSelected = getOutlook.ActiveExplorer.Selection.Count
        For i = 1 To myCountEmailSelected
            On Error Resume Next
            myMailitemSelected = getOutlook.ActiveExplorer.Selection(i)
            'CHECK IF IS A MAIL
            If Err.Number <> 0 Then
                Exit Sub
            End If
            On Error GoTo 0
            If myMailitemSelected.Class = OlObjectClass.olMail Then
                myCountAttachementSuccess = 0
                Dim ASKSAVE As MsgBoxResult = MsgBoxResult.Yes
                If Not Get_NoConfirmOnSave() Then
                    ' OkCancel (1) plus AbortRetryIgnore (2) makes style 3, YesNoCancel: Yes
                    ' saves, No skips this mail's files, Cancel stops at the first attachment.
                    ASKSAVE = MsgBox("Enregistrer tous les fichiers dans " & VerifRepertoire(Currentfolder, True), MsgBoxStyle.OkCancel + vbAbortRetryIgnore + MsgBoxStyle.Question)
                End If
                For j As Integer = 1 To myMailitemSelected.Attachments.Count
                    Dim myFilenamePj As String = VerifRepertoire(Currentfolder, True) & myMailitemSelected.Attachments(j).FileName
                    If ASKSAVE = MsgBoxResult.Cancel Then Exit For
                    If ASKSAVE = MsgBoxResult.Yes Then
                        On Error Resume Next

                        myMailitemSelected.Attachments(j).SaveAsFile(myFilenamePj)
                        If Err.Number = 0 Then myCountAttachementSuccess = myCountAttachementSuccess + 1
                        If Err.Number Then
                            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
                        End If
                        On Error GoTo 0
                    End If
                Next j
                If myCountAttachementSuccess > 0 Then
                    ' The panel is refreshed only when something was saved, so the new files
                    ' appear.
                    RefreshMe()
                    Dim ASKCLASSEMENT As MsgBoxResult = MsgBoxResult.Yes
                    If Not Get_NoConfirmOnSave() Then
                        ASKCLASSEMENT = MsgBox(myCountAttachementSuccess & " Fichier(s)s sauvegardé(s)." & vbNewLine & "Trier l'email ?", MsgBoxStyle.OkCancel + vbAbortRetryIgnore + MsgBoxStyle.Question)
                    End If
                    If ASKCLASSEMENT = MsgBoxResult.Yes Then
                        ClasserEmail()
                    ElseIf ASKCLASSEMENT = MsgBoxResult.Cancel Then
                        ' Cancel here stops processing the remaining selected mails; No moves on
                        ' to the next one.
                        Exit For
                    End If
                End If
            End If

        Next i
    End Sub


    ''' <summary>
    ''' Opens a workbook in a running Excel when one exists, otherwise in a new instance, using the
    ''' password from settings, and shows its first sheet. Any failure is reported in a message box.
    ''' </summary>
    Public Sub OpenMyExcelFile(aFile As String)
        Try
            Dim oXL As Object
            Dim oBooks As Object
            Dim oBook As Object
            Dim oSheet As Object
            'Getobject requires Excel to be loaded in the ROT.
            Try
                oXL = GetObject(, "excel.application")
            Catch
            End Try

            If oXL Is Nothing Then
                oXL = New Excel.Application
            End If
            oBooks = oXL.Workbooks
            oBook = oBooks.Open(aFile, Password:=Get_Excel_PASS())


            oSheet = oBook.Sheets(1)
            oSheet.Activate()

            oXL.Visible = True

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        TextBoxSearch.BackColor = Color.White
    End Sub


    ''' <summary>
    ''' Enter in the mail box does not search; the user is sent to the search box, which turns
    ''' yellow until edited.
    ''' </summary>
    Private Sub TextBoxContactMail_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxContactMail.KeyDown
        If e.KeyData = Keys.Return Then
            MsgBox("Pour rechercher utiliser le champ de recherche plus haut.", MsgBoxStyle.Information)
            TextBoxSearch.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Draws column headers in white on black only in dark mode; left alignment keeps the default
    ''' StringFormat.
    ''' </summary>
    Private Sub ListViewFiles_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs)
        Dim StringFormat As StringFormat = New StringFormat
        If Get_DarkMode Then

            If e.Header.TextAlign = HorizontalAlignment.Center Then
                StringFormat.Alignment = StringAlignment.Center

            ElseIf e.Header.TextAlign = HorizontalAlignment.Right Then
                StringFormat.Alignment = StringAlignment.Far
            End If

            e.DrawBackground()
            e.Graphics.FillRectangle(Brushes.Black, e.Bounds)
            Dim titleFont As Font = New Font("Arial", 8, FontStyle.Bold)
            e.Graphics.DrawString(e.Header.Text, titleFont, Brushes.White, e.Bounds, StringFormat)

        End If
    End Sub

    Private Sub ToolStripButtonRefresh_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRefresh.Click
        RefreshMe()
    End Sub

    Private Sub ListViewFiles_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyValue = Keys.F5 Then
            Call LoadFiles()
        ElseIf e.KeyValue = Keys.Delete Then
            DeleteSelectedFile()
        End If

    End Sub

    Private Sub EffacerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EffacerToolStripMenuItem.Click
        DeleteSelectedFile()
    End Sub

    Private Sub CmdToolStripMenuItemCmd_Click(sender As Object, e As EventArgs) Handles CmdToolStripMenuItemCmd.Click
        Dim myFirst As String = InfosNomFichier(Get_PATH_Scan, TypeInfoFichier.InfoFichier_Chemin) & "app\naps2.console.exe"
        Dim myParam = " -o """ & DirExe() & "scan.pdf"" --progress"

        InputBox("cmd", , myFirst & myParam)
    End Sub

    ''' <summary>
    ''' Deletes only the first selected entry after confirmation, then reloads the list.
    ''' </summary>
    Private Sub DeleteSelectedFile()
        If ListViewFiles.SelectedItems.Count = 0 Then Exit Sub
        Dim myFileD As String = Currentfolder & ListViewFiles.SelectedItems(0).Text
        Select Case MsgBox("Effacer le fichier " & myFileD, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            Case MsgBoxResult.Yes
                DeleteFile(myFileD)
                Call LoadFiles()
        End Select
    End Sub

    Private Sub NouveauDossierToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NouveauDossierToolStripMenuItem.Click
        Dim myNewFolder As String = InputBox("Nouveau dossier", "Nom du dossier")
        If myNewFolder <> "" Then
            VerifRepertoire(Currentfolder & myNewFolder, True)
            Call LoadFiles()
        End If
    End Sub

    Private Sub ButtonPath_Click(sender As Object, e As EventArgs) Handles ButtonPath.Click
        ShellExecuteMitarix(ButtonPath.Text)
    End Sub

    Private Sub ListViewFiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewFiles.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' UpdateMe recomputes Currentfolder from the company, so the saved folder is restored after
    ''' it; otherwise a browsed subfolder would fall back to the company root.
    ''' </summary>
    Private Sub RefreshMe()
        ' Reloading the list selects its first contact: the shown contact and folder are put back.
        Dim myContact As Outlook.ContactItem = ContactSelect
        Dim myFolder As String = Currentfolder
        ComboBoxContacts.Items.Clear()
        LoadContactsPhoneNumber()
        Call LoadContacts()
        ContactSelect = myContact
        Call UpdateMe()
        Currentfolder = myFolder
        LoadFiles()

    End Sub

    Private Sub ListViewFiles_DoubleClick(sender As Object, e As EventArgs) Handles ListViewFiles.DoubleClick
        If ListViewFiles.SelectedItems(0).ImageKey = "folder" Then
            If ListViewFiles.SelectedItems(0).Text = ".." Then
                ' The trailing separator is cut before GetParent; for "C:\S\Acme\Sub\" this gives
                ' "C:\S\Acme\Sub", whose parent is "C:\S\Acme". With the separator kept, GetParent
                ' would return the same folder.
                Currentfolder = VerifRepertoire(Directory.GetParent(Mid(Currentfolder, 1, Len(Currentfolder) - 1)).ToString, True)
            Else
                Currentfolder = VerifRepertoire(Currentfolder & ListViewFiles.SelectedItems(0).Text, True)
            End If
            LoadFiles()
        Else
            ShellExecuteMitarix(Currentfolder & ListViewFiles.SelectedItems(0).Text)
        End If
    End Sub

    Private Sub ListViewFiles_DragEnter(sender As Object, e As DragEventArgs) Handles ListViewFiles.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' The dropped data itself is ignored: the first item of the current Outlook selection is saved
    ''' as a .msg file named from its subject with ':' replaced, in Currentfolder.
    ''' </summary>
    Private Sub ListViewFiles_DragDrop(sender As Object, e As DragEventArgs) Handles ListViewFiles.DragDrop
        Try
            Dim myitem = getOutlook.ActiveExplorer.Selection.Item(1)
            If myitem.Class = OlObjectClass.olMail Then
                Dim olMailItem As Outlook.MailItem
                olMailItem = myitem
                Dim myTitle As String = CleanPathChar(olMailItem.Subject)
                myTitle = Replace(myTitle, ":", "_")
                myTitle = InputBox("Nom du fichier", , myTitle)
                If myTitle <> "" Then
                    Try
                        olMailItem.SaveAs(VerifRepertoire(Currentfolder, True) & "\" & myTitle & ".msg")
                        Call LoadFiles()
                        MsgBox("Fichier enregistré", MsgBoxStyle.Information)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ListViewFiles_MouseClick(sender As Object, e As MouseEventArgs) Handles ListViewFiles.MouseClick
        ' Only the right button opens the file context menu, at the mouse position.
        If e.Button = MouseButtons.Right Then
            ContextMenuStrip1.Show(Cursor.Position)
        End If
    End Sub
End Class
