' Ribbon event handlers for an Outlook add-in, most of which hand straight off to shared helper
' routines. On load it fills two template drop-downs from the .oft files in the templates folder
' and enables most buttons only when the licence check passes. The toggle pair calls
' PiloteInterface, which starts or stops ThisAddIn._timer together with a set of controls.
' Template names in the drop-downs map to files named folder & name & ".oft", which are created,
' edited and deleted here. Option Compare Text makes the string comparisons below
' case-insensitive, so "OFT" matches "oft".
Option Compare Text

Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.VisualBasic.Strings
Imports outlook = Microsoft.Office.Interop.Outlook

Public Class Ribbon1

    ''' <summary>
    ''' Templates load before the licence check, so the drop-downs fill even without a licence.
    ''' ButtonOptions stays enabled so settings remain reachable, and the helpdesk button depends on
    ''' the CRM setting rather than the licence. PiloteInterface later sets several of these states
    ''' again without looking at the licence.
    ''' </summary>
    Private Sub Ribbon1_Load(sender As Object, e As RibbonUIEventArgs) Handles MyBase.Load

        LoadMsgModeles()
        ' The licence is checked once here and reused for every button below.
        Dim LicenceOK As Boolean = IsRegistered()
        ButtonHelpdeskAdd.Enabled = Get_CRM_URL_CHECKED()
        Button2.Enabled = LicenceOK
        Button3.Enabled = LicenceOK
        ButtonClick2Call.Enabled = LicenceOK
        ButtonEditModele.Enabled = LicenceOK
        ButtonExportContacts.Enabled = LicenceOK
        ButtonExportPj.Enabled = LicenceOK
        ButtonLoadContacts.Enabled = LicenceOK
        ButtonModeleMail.Enabled = LicenceOK
        ButtonNewContact.Enabled = LicenceOK
        ButtonOptions.Enabled = True
        ButtonRanger.Enabled = LicenceOK
        ButtonSearch.Enabled = LicenceOK
        ButtonUpdate.Enabled = LicenceOK
        ToggleButtonDisabled.Enabled = LicenceOK
        ToggleButtonEnabled.Enabled = LicenceOK

    End Sub

    Private Sub Button4_Click(sender As Object, e As RibbonControlEventArgs)
            Click2Call(GetSelectedEmail())
        End Sub

        Private Sub ButtonSelFolder_Click(sender As Object, e As RibbonControlEventArgs)
            GoToContacts()
        End Sub

        Private Sub ButtonModeleMail_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonModeleMail.Click
            SendModele()
        End Sub

        ''' <summary>
        ''' The field follows any text typed into the combo as well as items picked from the list.
        ''' </summary>
        Private Sub ComboBoxModeleMsg1_TextChanged(sender As Object, e As RibbonControlEventArgs) Handles ComboBoxModeleMsg1.TextChanged
            LastMsgModele1 = ComboBoxModeleMsg1.Text
        End Sub

        Private Sub ButtonRanger_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonRanger.Click
            ClasserEmail()
        End Sub

        Private Sub ButtonAbout_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonAbout.Click
            MsgBox("Version locale : 20230215", vbInformation)
        End Sub

        Private Sub ButtonUpdate_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonUpdate.Click
            CheckForNewVersion()
        End Sub

        Private Sub Button6_Click(sender As Object, e As RibbonControlEventArgs)
            EditModeleMsg()
        End Sub

        Private Sub ComboBoxModeleMsg2_TextChanged(sender As Object, e As RibbonControlEventArgs) Handles ComboBoxModeleMsg2.TextChanged
            LastMsgModele2 = ComboBoxModeleMsg2.Text
        End Sub

    Private Sub ToggleButtonEnabled_Click(sender As Object, e As RibbonControlEventArgs) Handles ToggleButtonEnabled.Click

        ' Turning the add-in on goes through the same switch that the disable button uses.
        Call PiloteInterface(True)

    End Sub


    ''' <summary>
    ''' The single on/off switch for the interface. It starts or stops the shared timer, and the two
    ''' toggle buttons swap visibility so only one is visible at a time. Only the controls listed
    ''' below follow the flag: ButtonSearch, ButtonClick2Call and the export and update buttons keep
    ''' whatever state Load gave them.
    ''' </summary>
    Public Sub PiloteInterface(EnabledIt As Boolean)

        ' GARDER ÇA A FIN MVC
        ThisAddIn._timer.Enabled = EnabledIt

        ' SWITCH XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX
        ' SWITCH XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX
        ToggleButtonEnabled.Visible = Not (EnabledIt)
        ToggleButtonDisabled.Visible = EnabledIt

        ' GERER VISIBILITE TOUTES LES COMMANDES
        ButtonEditModele.Enabled = EnabledIt
        ButtonExportPj.Enabled = EnabledIt
        ButtonLicence.Enabled = EnabledIt
        ButtonModeleMail.Enabled = EnabledIt
        ButtonRanger.Enabled = EnabledIt
        ButtonNewContact.Enabled = EnabledIt
        ComboBoxModeleMsg1.Enabled = EnabledIt
        ComboBoxModeleMsg2.Enabled = EnabledIt
        ButtonAbout.Enabled = EnabledIt
        ButtonOptions.Enabled = EnabledIt

        If EnabledIt = True Then

        Else

        End If

    End Sub

    ' -------------------------------------------------
    Private Sub ToggleButtonDisabled_Click(sender As Object, e As RibbonControlEventArgs) Handles ToggleButtonDisabled.Click

        ' GARDER ÇA A FIN MVC
        On Error Resume Next
        ' Errors are ignored while showing the task pane, so a pane that can't be shown does not
        ' stop the interface from being switched off.
        ThisAddIn.myCustomTaskPane.Visible = True
        On Error GoTo 0

        ' Disabling runs after the pane is shown, so the pane stays visible while the ribbon
        ' controls go inactive.
        Call PiloteInterface(False)

    End Sub

    ' -------------------------------------------------
    Private Sub ButtonOptions_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonOptions.Click
        Dim myform As FormMain = New FormMain
        ' ShowDialog blocks the ribbon until the options form closes.
        myform.ShowDialog()
    End Sub

    Private Sub ButtonSearch_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonSearch.Click
        StartSearch()
    End Sub

    Private Sub ButtonLoadContacts_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonLoadContacts.Click
        LoadContactsPhoneNumber(True)
    End Sub

    Private Sub ButtonLicence_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonLicence.Click
        ' The licence is checked again on each click rather than reusing the result from Load.
        If IsRegistered() = True Then
            MsgBox("Licence Valide :)", vbInformation)
        Else
            MsgBox("Licence NON Valide :(", vbExclamation)
        End If
    End Sub

    Private Sub ButtonNewContact_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonNewContact.Click
        Call CreerContact(GetSelectedEmail, "")
    End Sub

    ''' <summary>
    ''' Rebuilds both template drop-downs from scratch. Clearing first stops a reload from
    ''' duplicating entries. Each .oft file gets its own item in each combo, so the two lists always
    ''' hold the same names. Creation and deletion rebuild paths as folder &amp; label &amp; ".oft",
    ''' so the label is expected to be the bare file name.
    ''' </summary>
    Private Sub LoadMsgModeles()
        ComboBoxModeleMsg1.Items.Clear()
        ComboBoxModeleMsg2.Items.Clear()

        Dim PATH_ModelesMsg As String = Get_PATH_ModelesMsg()
        ' With no templates folder configured, both lists stay empty.
        If PATH_ModelesMsg = "" Then Exit Sub

        Dim Fichiers As List(Of String) = GetallFiles(PATH_ModelesMsg, "*.*")

        If Fichiers.Count > 0 Then
            For v As Integer = 0 To Fichiers.Count - 1
                ' The case-insensitive compare lets "Relance.OFT" match as well as "Relance.oft".
                ' Files with any other extension are skipped.
                If InfosNomFichier(Fichiers(v), TypeInfoFichier.InfoFichier_Ext) = "oft" Then
                    Dim m As RibbonDropDownItem = Globals.Factory.GetRibbonFactory().CreateRibbonDropDownItem
                    m.Label = InfosNomFichier(Fichiers(v), TypeInfoFichier.InfoFichier_Nom)
                    ComboBoxModeleMsg1.Items.Add(m)

                    Dim m2 As RibbonDropDownItem = Globals.Factory.GetRibbonFactory().CreateRibbonDropDownItem
                    m2.Label = InfosNomFichier(Fichiers(v), TypeInfoFichier.InfoFichier_Nom)
                    ComboBoxModeleMsg2.Items.Add(m2)

                End If
            Next
        End If
    End Sub

    Private Sub ButtonRefreshMails_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonRefreshMails.Click
        LoadMsgModeles()
        MsgBox("Chargement des modèles de mails effectué.", vbInformation)
    End Sub

    Private Sub ButtonExportContacts_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonExportContacts.Click


        ShowWaitForm("Chargement ...")
        ' Contacts are loaded only when the collection has never been filled.
        If collContactsPhone Is Nothing Then Call LoadContactsPhoneNumber(False)
        PrintDatabaseTel()

        ' The wait form is hidden before the export prompts, so the questions are not covered by
        ' it.
        HideWaitForm()

        Dim ResultFile As String

        ' Each format is asked about separately. Answering No to both still leaves the telephone
        ' database written.
        If MsgBox("Export MicroSip ?", vbQuestion + vbYesNo) = vbYes Then

            ResultFile = PrintContact4Sip()
            MsgBox("Traitement terminé." & vbNewLine & ResultFile, vbInformation)
        End If

        If MsgBox("Export Nfon ?", vbQuestion + vbYesNo) = vbYes Then
            ResultFile = PrintContact4Nfon()
            MsgBox("Traitement terminé." & vbNewLine & ResultFile, vbInformation)
        End If

    End Sub

    Private Sub ButtonClick2Call_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonClick2Call.Click
        StartCallFromSelection(False)
    End Sub

    Private Sub ButtonAide_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonAide.Click
        ShellExecuteMitarix("https://crm-docs.example/index.php/documentation/", "", False)
    End Sub

    Private Sub button1_Click(sender As Object, e As RibbonControlEventArgs)
        MsgBox("oui")

    End Sub

    Private Sub Button1_Click_1(sender As Object, e As RibbonControlEventArgs)

    End Sub

    Private Sub ButtonEditModele_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonEditModele.Click
        EditModeleMsg()
    End Sub

    Private Sub ButtonNewModele_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonNewModele.Click


        Dim modelename As String = InputBox("Nom du modele (pas de catactères spéciaux svp)?")
        ' An empty name, which includes pressing Cancel, stops before anything is created.
        If modelename = "" Then Exit Sub
        ' No separator is inserted. For example, a folder "C:\Modeles\" and the name "Relance"
        ' give "C:\Modeles\Relance.oft".
        Dim FullNameModele As String = Get_PATH_ModelesMsg() & modelename & ".oft"

        ' While errors are suppressed, a failed mail creation is reported and ends the handler. If
        ' GetCurrentItem fails or returns a non-mail item, the recipient is simply left blank.
        On Error Resume Next
        Dim NewItem As Outlook.MailItem = getOutlook.CreateItem(Outlook.OlItemType.olMailItem)
        If Err.Number <> 0 Then
            MsgBox(Err.Description, vbExclamation)
            Exit Sub
        End If

        Dim item1 = GetCurrentItem()
        If Err.Number = 0 Then

            If item1.Class = Outlook.OlObjectClass.olMail Then
                NewItem.To = item1.SenderEmailAddress
            End If

        End If
        On Error GoTo 0

        ' The template is written before the item is displayed, so the file exists even if the
        ' window is closed unsaved. Edits made in the window are not written back to it by this
        ' handler.
        NewItem.SaveAs(FullNameModele, Outlook.OlSaveAsType.olTemplate)

        HideWaitForm() ' Gerer l'affichage simultané de Messageboxes.
        NewItem.Display()


        ' Reloading puts the new template in both drop-downs.
        LoadMsgModeles()


    End Sub

    Private Sub Button1_Click_2(sender As Object, e As RibbonControlEventArgs) Handles Button1.Click
        ' Deletion uses the text of the second combo only, whatever the first one shows.
        Dim msg As String = "Effacer le modele : " & ComboBoxModeleMsg2.Text & " ?"

        If MsgBox(msg, vbYesNo + vbQuestion) = vbYes Then
            ' The list is refreshed only after a successful delete, so a failure leaves the
            ' drop-downs unchanged.
            If DeleteFile(Get_PATH_ModelesMsg() & ComboBoxModeleMsg2.Text & ".oft") = True Then
                LoadMsgModeles()
                MsgBox("Modèle supprimé.", vbInformation)
            Else
                MsgBox("Erreur !", vbExclamation)
            End If
        End If
    End Sub

    Private Sub ButtonZoom_Click(sender As Object, e As RibbonControlEventArgs)
        StartCallFromSelection(True)
    End Sub

    ''' <summary>
    ''' Selected text takes priority, and the task panel's phone box is the fallback. Cleaning runs
    ''' only on a non-empty value. The call form is created on first use and then reused, so later
    ''' calls go to the same window.
    ''' </summary>
    Private Sub StartCallFromSelection(JustShow As Boolean)

        Dim phoneNumbers As String = GetSelectText()

        ' Menu Contextuel, Prendre le N° de l'email ou du Contact.
        ' Pas de menu contextuel, prendre le n° du panel
        If phoneNumbers = "" Then
            phoneNumbers = ThisAddIn.CustomPanel.TextBoxContactPhone.Text
        End If

        If phoneNumbers <> "" Then
            phoneNumbers = CleanPhoneNumber(phoneNumbers)
        End If
        If myFormCall Is Nothing Then

            myFormCall = New FormCall

        End If
        myFormCall.StartMe(phoneNumbers)

    End Sub

    Private Sub ButtonSms_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonSms.Click
        ' Each click creates a new SMS form and replaces the previous reference, using the panel's
        ' mobile and company fields.
        myFormSms = New FormSms()
        myFormSms.StartSms(ThisAddIn.CustomPanel.TextBoxContactMobile.Text, ThisAddIn.CustomPanel.TextBoxContactSociete.Text)
    End Sub

    Private Sub ButtonHelpdeskCreateTask_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonHelpdeskCreateTask.Click
        Dim CurrentMailItem As Microsoft.Office.Interop.Outlook.MailItem = GetSelectedEmailObj()

        ' Nothing happens when no email is selected, and the confirmation appears only when task
        ' creation reports success.
        If CurrentMailItem IsNot Nothing Then
            If HelpDeskCreateTask(CurrentMailItem) Then
                MsgBox("Tache créée !", vbInformation)

            End If

        End If
    End Sub

    Private Sub ButtonHelpDeskExclude_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonHelpDeskExclude.Click

        Dim SenderFrom As String = GetSelectedEmail()

        ' The sender is written under EXCLUDE in helpdesk.ini inside the templates folder, with
        ' the current time as its value.
        Call PrintIniFile(Get_PATH_ModelesMsg() & "helpdesk.ini", "EXCLUDE", SenderFrom, Now())
        MsgBox("Les emails de " & SenderFrom & " seront exlus des réponses automatiques.", vbInformation)
    End Sub

    Private Sub ButtonAddNote_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonAddNote.Click

        Dim CurrentMailItem As Microsoft.Office.Interop.Outlook.MailItem = GetSelectedEmailObj()

        If CurrentMailItem IsNot Nothing Then

            ' The message is put into edit mode before the shape command runs, then shown.
            CurrentMailItem.GetInspector.CommandBars.ExecuteMso("EditMessage")
            CurrentMailItem.GetInspector.CommandBars.ExecuteMso("SmartArtAddShape")
            CurrentMailItem.Display()


        End If
    End Sub

    Private Sub ButtonHelpdeskAdd_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonHelpdeskAdd.Click
        ' -- LANCEMENT CRM
        If Get_CRM_URL_CHECKED() = True Then
            ' The mobile number is preferred and the fixed line is the fallback. String.Replace is
            ' case-sensitive even under Option Compare Text, so only the exact token "%number%" is
            ' replaced, at every place it occurs.
            Dim L As String = Get_CRM_URL_LINK() ' prefixé par http
            Dim phone As String = ThisAddIn.CustomPanel.TextBoxContactMobile.Text
            If phone = "" Then phone = ThisAddIn.CustomPanel.TextBoxContactPhone.Text
            phone = CleanPhoneNumber(phone)
            L = L.Replace("%number%", phone)
            ShellExecuteMitarix(L, "", False)

        End If
    End Sub

    Private Sub ButtonHelpDeskClose_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonHelpDeskClose.Click

        Dim CurrentMailItem As Microsoft.Office.Interop.Outlook.MailItem = GetSelectedEmailObj()
        ' Without a selected email, no response is sent.
        If CurrentMailItem IsNot Nothing Then
            HelpDeskSendResponse(CurrentMailItem, "", "", False)
        End If
    End Sub

    Private Sub ButtonExportPj_Click(sender As Object, e As RibbonControlEventArgs) Handles ButtonExportPj.Click
        ' The export itself is done by the task panel.
        ThisAddIn.CustomPanel.ExporterPj()
    End Sub


End Class
