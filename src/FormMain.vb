Option Compare Text
Imports System.Net
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports System.Text
Public Class FormMain
    ''' <summary>
    ''' Set to True as soon as GetLicence starts, before any request is sent. PilotEtape reads it so
    ''' that step 1 of the wizard calls the licence server only if the user has not already pressed
    ''' the licence button while the form is open.
    ''' </summary>
    Dim LicenceClick As Boolean
    ''' <summary>
    ''' Current wizard step. PilotEtape also uses it as the tab index. ButtonSuiv never raises it
    ''' past 6 and ButtonPrec never lowers it below 0.
    ''' </summary>
    Dim NumEtape As Long = 0
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The message box is modal, so the form closes only after the user acknowledges that
    ''' SaveParams has written every control back to the settings files.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        SaveParams()
        MsgBox("Paramètres enregistrés.", MsgBoxStyle.Information)
        Me.Close()
    End Sub

    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The controls are filled before SetColorForm runs, so the colouring applies to a form
        ' that already holds its stored values.
        LoadParams()
        SetColorForm(Me)
    End Sub

    ''' <summary>
    ''' Most values come through dedicated getters. Assigning a textbox raises its TextChanged
    ''' handler, so the yellow highlighting of empty licence and SMS fields is already set by the
    ''' time the form appears.
    ''' </summary>
    Private Sub LoadParams()
        TextBoxScan.Text = Get_PATH_Scan()
        TextBoxSipExe.Text = Get_Sip_ExePath()
        TextBoxSipExeCall.Text = Get_Sip_ExePathCall()
        TextBoxPathModelesMsg.Text = Get_PATH_ModelesMsg()
        TextBoxPrefixe.Text = Get_SIP_PREFIXE()
        CheckBoxLoadContactsOnStartup.Checked = Get_START_Startup_Cache()
        CheckBoxDebug.Checked = IsInDebug()
        CheckBoxCheckSip.Checked = SipDaemonProcess()
        CheckBoxStartSip.Checked = SipStart()
        CheckBoxOpenContact.Checked = OpenContactFiche()
        CheckBoxSipClient.Checked = GetSip_Client()
        CheckBoxCrm.Checked = Get_CRM_URL_CHECKED()
        TextBoxPathPj.Text = Get_Path_PJ()
        TextBoxPathNotes.Text = Get_Path_Notes()
        TextBoxAvatarPath.Text = Get_Path_Avatar()
        TextBoxPathPstContacts.Text = Get_Path_PST_Contacts()
        TextBoxPathPstCrm.Text = Get_Path_PST_CRM()
        TextBoxTelLog.Text = Get_Path_LOGTEL()
        TextBoxLicencePass.Text = Get_Licence_Install()
        TextBoxLicenceUser.Text = Get_Licence_Name()
        TextBoxLicenceKey.Text = Get_Licence_KEY()
        TextBoxPathSociete.Text = Get_Path_Societe()
        TextBoxCrmLink.Text = Get_CRM_URL_LINK()

        ' Assigning the login raises TextBoxSipLogin_TextChanged, which rebuilds TextBoxSipServer
        ' from the login. Reading the stored server after the login is what lets the saved server
        ' replace the derived one. Reading it first would let the login handler overwrite it. The
        ' current textbox text is the default, so a missing key keeps the designer value.
        TextBoxSipLogin.Text = ReadIniFile(GetIniFile(), "OPTIONS", "TextBoxSipLogin", TextBoxSipLogin.Text)
        TextBoxSipPassword.Text = ReadIniFile(GetIniFile(), "OPTIONS", "TextBoxSipPassword", TextBoxSipPassword.Text)
        TextBoxSipServer.Text = ReadIniFile(GetIniFile(), "OPTIONS", "TextBoxSipServer", TextBoxSipServer.Text)
        TextBoxPathSms.Text = Get_SMS_PATH()
        TextBoxNbreSms.Text = Get_SMS_Nbre()
        TextBoxSmsName.Text = Get_SMS_NAME()
        TextBoxSmsPass.Text = Get_SMS_PASS()
        TextBoxSmsUser.Text = Get_SMS_USER()
        TextBoxFileActionJournalAppels.Text = GET_FileJournal_actions()
        TextBoxSmsModele.Text = GET_SMS_FILE_Modeles()
        TextBoxExcelPassword.Text = Get_Excel_PASS()
        CheckBoxPluginG.Checked = Get_Plugin_G_CheckBox()
        CheckBoxPluginGNotif.Checked = Get_Plugin_G_CheckBoxNotif()
        TextBoxPluginGPath.Text = Get_Plugin_G_Path()
        TextBoxNotifG.Text = Get_Plugin_G_Notif()
        CheckBoxNoconfirm.Checked = Get_NoConfirmOnSave()
        CheckBoxDarkMode.Checked = Get_DarkMode()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        SelRep(TextBoxPathNotes)
    End Sub

    Private Sub ButtonSelRepAutomatisation_Click(sender As Object, e As EventArgs) Handles ButtonSelRepAutomatisation.Click
        SelRep(TextBoxPathModelesMsg)
    End Sub
    ''' <summary>
    ''' The dialog result is not checked; only an empty SelectedPath leaves the textbox unchanged.
    ''' The stored folder always ends with exactly one backslash: C:\Data becomes C:\Data\, while a
    ''' drive root such as C:\ is kept as returned.
    ''' </summary>
    Private Sub SelRep(aTextbox As TextBox)
        Dim aFolder As String
        FolderBrowserDialog1.ShowDialog()
        On Error Resume Next
        If FolderBrowserDialog1.SelectedPath <> "" Then
            ' Mid with start Len(path) and length 1 gives the last character of the path.
            If Mid(FolderBrowserDialog1.SelectedPath, Len(FolderBrowserDialog1.SelectedPath), 1) <> "\" Then
                aFolder = FolderBrowserDialog1.SelectedPath & "\"
                aTextbox.Text = aFolder
            Else
                aFolder = FolderBrowserDialog1.SelectedPath
                aTextbox.Text = aFolder
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same pattern as SelRep but for a file. The chosen name is stored exactly as the dialog
    ''' returns it, with no separator handling.
    ''' </summary>
    Private Sub SelFile(aTextbox As TextBox)
        Dim aFolder As String
        OpenFileDialog1.ShowDialog()
        On Error Resume Next
        If OpenFileDialog1.FileName <> "" Then
            aFolder = OpenFileDialog1.FileName
            aTextbox.Text = aFolder
        End If
        On Error GoTo 0
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SelRep(TextBoxPathPj)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' PickFolder returns Nothing when the user cancels. That Nothing is stored into
        ' PstFolderContact before the early exit, and the textbox keeps its previous path. Only
        ' the FolderPath string reaches the INI, through SaveParams.
        PstFolderContact = GetOutlook().Session.PickFolder()
        If PstFolderContact Is Nothing Then Exit Sub
        MsgBox("Pensez à redémarrer Outlook svp :)", MsgBoxStyle.SystemModal Or MsgBoxStyle.Information)
        TextBoxPathPstContacts.Text = PstFolderContact.FolderPath
    End Sub

    Private Sub CheckBoxLoadContactsOnStartup_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxLoadContactsOnStartup.CheckedChanged

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click

    End Sub

    Private Sub Label11_DoubleClick(sender As Object, e As EventArgs) Handles Label11.DoubleClick
        ' Static keeps the count between double-clicks for as long as this form instance lives.
        Static mode As Long
        mode += 1
        If mode + 5 Then
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        SelRep(TextBoxAvatarPath)
    End Sub

    Private Sub ButtonPathSociete_Click(sender As Object, e As EventArgs) Handles ButtonPathSociete.Click
        SelRep(TextBoxPathSociete)
    End Sub

    Private Sub ButtonSelRepCrm_Click(sender As Object, e As EventArgs) Handles ButtonSelRepCrm.Click
        ' Same flow as the contacts folder: cancelling stores Nothing in PstFolderCRM and leaves
        ' TextBoxPathPstCrm untouched.
        PstFolderCRM = GetOutlook().Session.PickFolder()
        If PstFolderCRM Is Nothing Then Exit Sub
        MsgBox("Pensez à redémarrer Outlook svp :)", MsgBoxStyle.Information)
        TextBoxPathPstCrm.Text = PstFolderCRM.FolderPath
    End Sub

    Private Sub ButtonDownloadSip_Click(sender As Object, e As EventArgs) Handles ButtonDownloadSip.Click
        ' The three steps must run in order. Any earlier installer in the executable's folder is
        ' deleted first, the new one is downloaded to the same name, and only then is it launched.
        DeleteFile(DirExe() & "setup_microsip.exe")
        DownloadFile(Get_Vendor_URL() & "download/fenvedex/microsip.exe", DirExe() & "setup_microsip.exe")
        ShellExecuteMitarix((DirExe() & "setup_microsip.exe"), "", False)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim myPath As String
        ' InfosNomFichier with the path option yields the folder of the configured SIP executable,
        ' so the account is written into the INI beside that executable. It is not written to the
        ' application's own settings file.
        myPath = InfosNomFichier(TextBoxSipExe.Text, TypeInfoFichier.InfoFichier_Chemin) & "microsip.ini"
        PrintIniFile(myPath, "Account1", "username", TextBoxSipLogin.Text)
        ' The same login is written as both username and authID, and below the same server value
        ' fills both server and domain.
        PrintIniFile(myPath, "Account1", "authID", TextBoxSipLogin.Text)
        PrintIniFile(myPath, "Account1", "password", TextBoxSipPassword.Text)
        PrintIniFile(myPath, "Account1", "server", TextBoxSipServer.Text)
        PrintIniFile(myPath, "Account1", "domain", TextBoxSipServer.Text)
        PrintIniFile(myPath, "Account1", "label", "FenveDex")
        MsgBox("Paramètres enregistrés !", MsgBoxStyle.Information)
    End Sub

    Private Sub ButtonSipExe_Click(sender As Object, e As EventArgs) Handles ButtonSipExe.Click
        SelFile(TextBoxSipExe)
    End Sub

    Private Sub ButtonSelRepBase_Click(sender As Object, e As EventArgs) Handles ButtonSelRepBase.Click
        SelPrincFolder()
    End Sub

    ''' <summary>
    ''' Builds the standard folder layout under one chosen root and points every path textbox at it.
    ''' A selected path that already ends in a backslash, such as a drive root, fills nothing,
    ''' because there is no Else branch.
    ''' </summary>
    Private Sub SelPrincFolder()
        Dim aFolder As String
        FolderBrowserDialog1.ShowDialog()


        If FolderBrowserDialog1.SelectedPath <> "" Then
            If Mid(FolderBrowserDialog1.SelectedPath, Len(FolderBrowserDialog1.SelectedPath), 1) <> "\" Then
                aFolder = FolderBrowserDialog1.SelectedPath & "\"
                ' Each subfolder path goes through VerifRepertoire with True, and the returned
                ' value is what lands in the textbox.
                TextBoxPathModelesMsg.Text = VerifRepertoire((aFolder & "modeles\"), True)
                TextBoxPathPj.Text = VerifRepertoire((aFolder & "pj\"), True)
                TextBoxPathNotes.Text = VerifRepertoire((aFolder & "notes\"), True)
                TextBoxPathSociete.Text = VerifRepertoire((aFolder & "societes\"), True)
                TextBoxPathSms.Text = VerifRepertoire((aFolder & "sms\"), True)
                TextBoxTelLog.Text = VerifRepertoire((aFolder & "tel\"), True)
                TextBoxAvatarPath.Text = VerifRepertoire((aFolder & "avatars\"), True)
                ' TextBoxScan receives a file path, the scanner executable inside scan\, rather
                ' than a folder.
                TextBoxScan.Text = VerifRepertoire((aFolder & "scan\"), True) & "NAPS2.Portable.exe"
                ' The call-action list lives in the same tel\ folder as the call log.
                TextBoxFileActionJournalAppels.Text = VerifRepertoire((aFolder & "tel\"), True) & "actions_Tel.txt"
                ' A single Resume Next region covers both seed files. A failure only sets Err, and
                ' the one check at the end reports it once.
                On Error Resume Next
                ' The action list is seeded only when the file is absent, so an existing, edited
                ' list is never overwritten. Each line is a number, a dash and a label, for
                ' example 1-A Rappeler.
                If Not IsFileExist(TextBoxFileActionJournalAppels.Text) Then
                    Dim writer As New System.IO.StreamWriter(TextBoxFileActionJournalAppels.Text, True)
                    writer.WriteLine("1-A Rappeler")
                    writer.WriteLine("2-Commercial")
                    writer.WriteLine("3-Technique")
                    writer.WriteLine("4-Autre")
                    writer.WriteLine("5-Sortant")
                    writer.Close()
                End If

                ' The SMS template file follows the same rule: two sample messages are written
                ' only when no file exists yet.
                TextBoxSmsModele.Text = VerifRepertoire((aFolder & "sms\"), True) & "actions_sms.txt"
                If Not IsFileExist(TextBoxSmsModele.Text) Then
                    Dim writer2 As New System.IO.StreamWriter(TextBoxSmsModele.Text, True)
                    writer2.WriteLine("Nous vous confirmons votre rdv du xxxxx .")
                    writer2.WriteLine("Merci pour votre commande, celle-ci a été expédiée.")
                    writer2.Close()
                End If

                If Err.Number <> 0 Then MsgBox("Erreur dans l'écriture des fichiers :" & Err.Description, MsgBoxStyle.Exclamation)
                On Error GoTo 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every change to the login rebuilds the server as its first five characters plus a fixed
    ''' domain suffix. For example, login 12345abc gives 12345 followed by the suffix, while a
    ''' three-character login uses all three characters, because Mid stops at the end. A server
    ''' typed by hand is replaced at the next login edit.
    ''' </summary>
    Private Sub TextBoxSipLogin_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSipLogin.TextChanged
        On Error Resume Next
        TextBoxSipServer.Text = Mid(TextBoxSipLogin.Text, 1, 5) & ".reg.cloud-cfg.com"
        On Error GoTo 0
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        SelRep(TextBoxPathSms)
    End Sub

    Private Sub ButtonGetLicence_Click(sender As Object, e As EventArgs) Handles ButtonGetLicence.Click
        GetLicence()
    End Sub

    ''' <summary>
    ''' Sends the licence user, password and computer name as query parameters, then reads the reply
    ''' by splitting on tag pairs. The SMS fields and the key are filled from the result, and the
    ''' method ends by saving all settings.
    ''' </summary>
    Private Sub GetLicence()
        Dim myRes2() As String
        Dim myClient As New WebClient
        Dim encodage = System.Text.Encoding.ASCII
        Dim reception As Byte()
        Dim url As Uri
        Dim res As String
        Dim myRes As String
        Dim myClientE As Long = 0
        ' Set before the request, so the wizard will not repeat the request even when this one
        ' fails.
        LicenceClick = True
        On Error Resume Next
        ShowWaitForm("Vérification de la licence...")
        Dim myRes3() As String
        Dim myRes4() As String
        Dim myRes5() As String
        Dim myRes6() As String
        Dim myRes7() As String
        Dim myRes8() As String
        Dim NewFormatClient As String
        ' The user name is lowercased and its spaces become underscores: My Shop becomes my_shop.
        NewFormatClient = LCase(Replace(TextBoxLicenceUser.Text, " ", "_"))
        Dim ddd As String
        ddd = Get_Vendor_URL() & "index.php/fenvedex-licence/?client=" & NewFormatClient & "&password=" & TextBoxLicencePass.Text & "&computer_name=" & GetComputerName()
        ' The password segment is masked with asterisks before logging. The match needs a
        ' following &, which always exists because computer_name comes after the password.
        AddDebugMessage(Replace(ddd, "&password=" & TextBoxLicencePass.Text & "&", "&password=****&"))
        url = New Uri(ddd)



        reception = myClient.DownloadData(url)
        ' The reply bytes are decoded as ASCII before parsing.
        res = encodage.GetString(reception)
        ' Splitting on the opening tag leaves the text after it in element 1. Splitting that on
        ' the closing tag leaves the content in element 0. For example, <result>OK</result> yields
        ' OK in myI(0).
        Dim myI() As String = Split(res, "<result>")
        myRes = myI(1)

        myI = Split(myRes, "</result>")
        myRes2 = Split(res, "<message>")
        myRes = myRes2(1)
        myRes2 = Split(myRes, "</message>")

        myRes5 = Split(res, "<nbre_licence>")
        myRes = myRes5(1)
        myRes5 = Split(myRes, "</nbre_licence>")

        myRes6 = Split(res, "<sms>")
        myRes = myRes6(1)
        myRes6 = Split(myRes, "</sms>")
        ' SMS quota, user and password come from the server reply. They reach the INI only through
        ' the SaveParams call at the end.
        TextBoxNbreSms.Text = myRes6(0)
        myRes3 = Split(res, "<licence_active>")
        myRes = myRes3(1)
        myRes3 = Split(myRes, "</licence_active>")
        myRes4 = Split(res, "<sms_user>")
        myRes = myRes4(1)
        myRes4 = Split(myRes, "</sms_user>")
        TextBoxSmsUser.Text = myRes4(0)

        myRes7 = Split(res, "<sms_pass>")
        myRes = myRes7(1)
        myRes7 = Split(myRes, "</sms_pass>")
        TextBoxSmsPass.Text = myRes7(0)

        ' With Option Compare Text this equality ignores case, so ok or Ok also counts as success.
        If myI(0).ToString = "OK" Then
            ' The licence key is computed locally by Encode from the user name, not taken from the
            ' server reply.
            TextBoxLicenceKey.Text = Encode(TextBoxLicenceUser.Text)
            MsgBox("OK, Licence activée !" & vbNewLine & myRes2(0), MsgBoxStyle.Information)

        Else
            MsgBox(myI(0), MsgBoxStyle.Critical)

        End If
        myFormWait.Visible = False

        On Error GoTo 0

        On Error Resume Next
        If myI(0).ToString = "OK" Then
            TextBoxLicenceKey.Text = Encode(TextBoxLicenceUser.Text)
            MsgBox("OK, Licence activée !" & vbNewLine & myRes2(0), MsgBoxStyle.Information)

        Else

            MsgBox("Erreur, Licence invalide !" & vbNewLine & myRes2(0), MsgBoxStyle.Critical)
        End If
        On Error GoTo 0
        ' Runs whether or not the server answered OK, so the key, licence fields and SMS fields on
        ' screen are persisted either way.
        SaveParams()
    End Sub

    ''' <summary>
    ''' Writes each control under a key equal to the control's name. The SIP login, password and
    ''' server keys must match the names LoadParams reads directly. The three licence values go to a
    ''' separate licence INI, and everything else goes to the OPTIONS section of the main INI. The
    ''' three ShowWaitForm calls only update the progress text, and HideWaitForm closes it at the
    ''' end.
    ''' </summary>
    Private Sub SaveParams()
        ShowWaitForm("Enregistrement des paramètres 1/3")
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxPathModelesMsg", TextBoxPathModelesMsg.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxPrefixe", TextBoxPrefixe.Text)
        ' Checkbox states are passed as their Boolean Checked value.
        PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxLoadContactsOnStartup", CheckBoxLoadContactsOnStartup.Checked)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxSipExe", TextBoxSipExe.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxPathPj", TextBoxPathPj.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxPathNotes", TextBoxPathNotes.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxAvatarPath", TextBoxAvatarPath.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxPathSociete", TextBoxPathSociete.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxPathPstContacts", TextBoxPathPstContacts.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxPathPstCrm", TextBoxPathPstCrm.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxTelLog", TextBoxTelLog.Text)

        ShowWaitForm("Enregistrement des paramètres 2/3")
        PrintIniFile(GetIniFileLicence(), "LICENCE", "LICENCE_INSTALL", TextBoxLicencePass.Text)
        PrintIniFile(GetIniFileLicence(), "LICENCE", "LICENCE_KEY", TextBoxLicenceKey.Text)
        PrintIniFile(GetIniFileLicence(), "LICENCE", "LICENCE_NAME", TextBoxLicenceUser.Text)

        PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxCrm", CheckBoxCrm.Checked)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxCrmLink", TextBoxCrmLink.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxDebug", CheckBoxDebug.Checked)
        PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxStartSip", CheckBoxStartSip.Checked)
        PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxCheckSip", CheckBoxCheckSip.Checked)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxSipLogin", TextBoxSipLogin.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxSipPassword", TextBoxSipPassword.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxSipServer", TextBoxSipServer.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxOpenContact", CheckBoxOpenContact.Checked)
        PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxSipClient", CheckBoxSipClient.Checked)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxSipExeCall", TextBoxSipExeCall.Text)

        ShowWaitForm("Enregistrement des paramètres 3/3")
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxNbreSms", TextBoxNbreSms.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxPathSms", TextBoxPathSms.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxSmsName", TextBoxSmsName.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxSmsPass", TextBoxSmsPass.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxSmsUser", TextBoxSmsUser.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxFileActionJournalAppels", TextBoxFileActionJournalAppels.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxSmsModele", TextBoxSmsModele.Text)

        PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxPluginG", CheckBoxPluginG.Checked)
        PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxPluginGNotif", CheckBoxPluginGNotif.Checked)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxPluginGPath", TextBoxPluginGPath.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxNotifG", TextBoxNotifG.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxScan", TextBoxScan.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxDarkMode", CheckBoxDarkMode.Checked)
        PrintIniFile(GetIniFile(), "OPTIONS", "TextBoxExcelPassword", TextBoxExcelPassword.Text)
        PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxNoconfirm", CheckBoxNoconfirm.Checked)
        HideWaitForm()
    End Sub

    Private Sub TextBoxNbreSms_TextChanged(sender As Object, e As EventArgs) Handles TextBoxNbreSms.TextChanged

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        SelRep(TextBoxTelLog)
    End Sub

    Private Sub ButtonEditParams_Click(sender As Object, e As EventArgs) Handles ButtonEditParams.Click
        ' Opens the main settings file with its associated program. Edits made there are not
        ' reloaded into this form, and a later Save overwrites them with the control values.
        ShellExecuteMitarix(GetIniFile(), "", False)
    End Sub

    Private Sub ButtonSelFile_Click(sender As Object, e As EventArgs) Handles ButtonSelFile.Click
        SelFile(TextBoxFileActionJournalAppels)
    End Sub

    Private Sub TextBoxPathModelesMsg_TextChanged(sender As Object, e As EventArgs) Handles TextBoxPathModelesMsg.TextChanged

    End Sub

    Private Sub TextBoxPathModelesMsg_DoubleClick(sender As Object, e As EventArgs) Handles TextBoxPathModelesMsg.DoubleClick
        ShellExecuteMitarix(TextBoxPathModelesMsg.Text, "", False)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        SelFile(TextBoxSmsModele)
    End Sub

    Private Sub TextBoxFileActionJournalAppels_DoubleClick(sender As Object, e As EventArgs) Handles TextBoxFileActionJournalAppels.DoubleClick
        ShellExecuteMitarix(TextBoxFileActionJournalAppels.Text, "", False)
    End Sub

    Private Sub TextBoxSmsModele_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSmsModele.TextChanged

    End Sub

    Private Sub TextBoxSmsModele_DoubleClick(sender As Object, e As EventArgs) Handles TextBoxSmsModele.DoubleClick
        ShellExecuteMitarix(TextBoxSmsModele.Text, "", False)
    End Sub
    Private Sub ButtonSuiv_Click(sender As Object, e As EventArgs) Handles ButtonSuiv.Click
        ' The step is advanced, then the current values are saved, then the new step is shown.
        ' Because of this, settings entered so far survive if the wizard is abandoned.
        If NumEtape < 6 Then NumEtape += 1
        SaveParams()
        PilotEtape()
    End Sub
    ''' <summary>
    ''' Each step sets its help text, and the tab with the same index is then selected, so the tab
    ''' order must match the step numbers. Step 1 fetches the licence only if not done yet, then
    ''' opens the root folder selection. Step 5 saves and closes the form. Steps 2 to 4 only change
    ''' the text.
    ''' </summary>
    Private Sub PilotEtape()

        Select Case NumEtape
            Case 0
                TextBoxAssist.Text = "Indiquez ici votre clef de licence et votre mot de passe puis cliquez sur 'Récupérer une licence'"

            Case 1
                If LicenceClick = False Then
                    GetLicence()
                End If
                TextBoxAssist.Text = "Indiquez ici le chemin principal de stockage des éléments."
                MsgBox(TextBoxAssist.Text, MsgBoxStyle.Information)
                SelPrincFolder()
            Case 2
                TextBoxAssist.Text = "Cet écran permet de paramétrer l'interface entre votre téléphonie et FenveDex. Cliquez sur les boutons successifs 1 puis 2 puis 3 et cliquez sur suivant."

            Case 3
                TextBoxAssist.Text = "Si l'option SMS a été validée, renseignez le titre des SMS envoyés"
            Case 4
                TextBoxAssist.Text = "Indiquez ici les emplacements du CRM dans Outlook."
            Case 5
                SaveParams()
                MsgBox("Le CRM est maintenant configuré.", MsgBoxStyle.Information)
                Me.Close()
        End Select
        TabChemins.SelectedIndex = NumEtape
    End Sub
    Private Sub TextBoxLicenceUser_TextChanged(sender As Object, e As EventArgs) Handles TextBoxLicenceUser.TextChanged
        ' Empty required fields turn yellow and filled ones white. This also runs while LoadParams
        ' fills the form.
        If TextBoxLicenceUser.Text <> "" Then
            TextBoxLicenceUser.BackColor = Color.White
        Else
            TextBoxLicenceUser.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub ButtonPrec_Click(sender As Object, e As EventArgs) Handles ButtonPrec.Click
        ' Going back does not save, unlike going forward.
        If NumEtape > 0 Then NumEtape -= 1
        PilotEtape()

    End Sub

    Private Sub TextBoxLicencePass_TextChanged(sender As Object, e As EventArgs) Handles TextBoxLicencePass.TextChanged
        If TextBoxLicencePass.Text <> "" Then
            TextBoxLicencePass.BackColor = Color.White
        Else
            TextBoxLicencePass.BackColor = Color.Yellow
        End If
    End Sub
    Private Sub TextBoxSmsName_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSmsName.TextChanged
        If TextBoxSmsName.Text <> "" Then
            TextBoxSmsName.BackColor = Color.White
        Else
            TextBoxSmsName.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ShellExecuteMitarix("https://crm-vendor.example", "", False)
    End Sub

    Private Sub ButtonSelRepPathG_Click(sender As Object, e As EventArgs) Handles ButtonSelRepPathG.Click
        SelRep(TextBoxPluginGPath)
    End Sub

    Private Sub ButtonPluginG_Click(sender As Object, e As EventArgs) Handles ButtonPluginG.Click
        ' Choosing Yes forces the debug flag to True in the INI only for the duration of
        ' ProcessGPlugin, then writes False whatever the previous value was. The debug checkbox
        ' itself is not changed, and a later SaveParams writes the checkbox state back.
        If MsgBox("Activer debug ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxDebug", "True")
            ProcessGPlugin()
            PrintIniFile(GetIniFile(), "OPTIONS", "CheckBoxDebug", "False")
        Else
            ProcessGPlugin()
        End If
        MsgBox("Fin du traitement", MsgBoxStyle.Information)
    End Sub

    Private Sub CheckBoxStartSip_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxStartSip.CheckedChanged

    End Sub

    Private Sub Label28_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label29_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ButtonRegForceComplement_Click(sender As Object, e As EventArgs) Handles ButtonRegForceComplement.Click
        ForcePlugin()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' Sets a fixed default path for the call helper. It is stored only when the parameters are
        ' next saved.
        TextBoxSipExeCall.Text = "C:\Program Files (x86)\CRM Connect\IntegratorHelper.exe"
    End Sub

    Private Sub ButtonSelScan_Click(sender As Object, e As EventArgs) Handles ButtonSelScan.Click
        SelFile(TextBoxScan)
    End Sub

    Private Sub TextBoxScan_DoubleClick(sender As Object, e As EventArgs) Handles TextBoxScan.DoubleClick
        ShellExecuteMitarix(TextBoxScan.Text, "", False)
    End Sub

    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick

    End Sub

    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click

    End Sub

    Private Sub Label18_DockChanged(sender As Object, e As EventArgs) Handles Label18.DockChanged

    End Sub

    Private Sub Label18_DoubleClick(sender As Object, e As EventArgs) Handles Label18.DoubleClick

    End Sub

    Private Sub FormMain_DoubleClick(sender As Object, e As EventArgs) Handles MyBase.DoubleClick
        ' The static counter is never reset, so only the third background double-click opens the
        ' prompt, and later ones do nothing.
        Static nbClics As Long
        nbClics += 1
        If nbClics = 3 Then
            If InputBox("Pass", "") = "<ADMIN_PASSWORD>" Then
                Dim mydd As String = InputBox("Licence Name", "")
                ' Shows the entered name with #1 appended, passed through Encode once and then
                ' twice.
                MsgBox(Encode(mydd & "#1"), MsgBoxStyle.OkOnly)
                MsgBox(Encode(Encode(mydd & "#1")), MsgBoxStyle.OkOnly)
            End If

        End If
    End Sub
End Class
