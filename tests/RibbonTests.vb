Imports Microsoft.Office.Interop.Outlook

''' <summary>The ribbon's jobs, raised from the ribbon object of the add-in started in the host.</summary>
Public Class RibbonTests
    Implements IDisposable
    ''' <summary>
    ''' Each RibbonTests instance, and so each test, starts a host in its constructor, and Dispose
    ''' tears it down.
    ''' </summary>
    Private ReadOnly Box As New Sandbox()
    Private ReadOnly Host As OutlookHost
    Private ReadOnly Ribbon As Ribbon1

    Public Sub New()
        Host = Box.StartHost()
        ' Single requires exactly one Ribbon1 among the host's ribbons and throws otherwise.
        Ribbon = Host.Ribbons.OfType(Of Ribbon1).Single()
    End Sub

    ''' <summary>
    ''' Prefixes "\\mailbox\" so tests can name folders relative to the mailbox root.
    ''' </summary>
    Private Function Folder(path As String) As Folder
        Return Utils.GetFolder("\\mailbox\" & path)
    End Function

    <Fact>
    Public Sub ExporterPjSavesTheSelectedMailsAttachmentsIntoThePanelsCompanyFolder()
        Folder("Inbox").Folders.Add("CRM")
        Box.SetFolderOption("TextBoxPathSociete", "societes")
        Box.AddContact("Alain Martin", "alain@initech.fr", "Initech", "")
        Box.AddMail("Devis", "paul@globex.fr", "", "devis.pdf")
        Box.AddMail("Plan", "paul@globex.fr", "", "plan.pdf")
        ' DoEvents processes pending window messages so the new mails are in the view before they
        ' are selected.
        System.Windows.Forms.Application.DoEvents()
        Host.Window.SelectItems(0, 1)
        Dim globex = Box.Folder("societes").TrimEnd("/"c) & "\Globex\"
        ThisAddIn.CustomPanel.Currentfolder = globex
        Dim saved = "1 Fichier(s)s sauvegardé(s)." & vbNewLine & "Trier l'email ?"
        ' Each mail gets two prompts: Yes to save its attachment into the folder, then No to
        ' sorting the mail. With two mails that makes four answers in this order.
        Using answers As New Dialogs(MsgBoxResult.Yes, MsgBoxResult.No, MsgBoxResult.Yes, MsgBoxResult.No)
            Ribbon.ButtonExportPj.PerformClick()
            Assert.Equal({"Enregistrer tous les fichiers dans " & globex, saved, "Enregistrer tous les fichiers dans " & globex, saved}, answers.Messages)
        End Using
        ' The file contents match the attachments' contents, so each attachment is saved as is
        ' under its own name.
        Assert.Equal("contenu de devis.pdf", File.ReadAllText(Box.Folder("societes/Globex") & "devis.pdf"))
        Assert.Equal("contenu de plan.pdf", File.ReadAllText(Box.Folder("societes/Globex") & "plan.pdf"))
    End Sub

    <Fact>
    Public Sub CloturerRepliesToTheSelectedMailWithTheClosingMessage()
        ' The subject carries a ticket tag and an "Ouvert" status after "|>".
        Box.AddMail("[ValbeVex #12] Panne |> Ouvert", "paul@globex.fr", "L'imprimante ne marche plus.")
        Host.Window.SelectItems(0)
        Ribbon.ButtonHelpDeskClose.PerformClick()
        Dim sent As MailItem = Folder("Sent Items").Items(1)
        Assert.Equal("paul@globex.fr", sent.To)
        ' The reply subject has "RE: " added, "Ouvert" replaced by "Clos", and two spaces before
        ' "|>".
        Assert.Equal("RE: [ValbeVex #12] Panne  |> Clos", sent.Subject)
        Assert.Contains("Votre demande a été cloturée.", sent.HTMLBody)
    End Sub

    <Fact>
    Public Sub EditerLeModeleOpensTheChosenTemplate()
        Dim modeles = Box.Folder("modeles")
        Box.SetOption("TextBoxPathModelesMsg", modeles)
        File.WriteAllText(modeles & "Relance.oft", "MessageClass: IPM.Note" & vbCrLf & "Subject: Relance" & vbCrLf)
        Using answers As New Dialogs()
            ' The template combo lists file names without ".oft", so choosing "Relance" picks
            ' Relance.oft.
            Ribbon.ComboBoxModeleMsg2.ChooseText("Relance")
            Ribbon.ButtonEditModele.PerformClick()
            Assert.Equal({"Utiliser le menu Enregistrez-sous et sélectionnez 'Modele Outlook .oft'"}, answers.Messages)
        End Using
        Assert.Equal({modeles & "Relance.oft"}, Box.Opened())
    End Sub

    <Fact>
    Public Sub ActifAndInactifSwitchTheTimerTheCommandsAndEachOther()
        ' An enabled timer is installed first so the toggle's effect on it can be observed.
        ThisAddIn._timer = New Timer With {.Enabled = True}
        Ribbon.ToggleButtonDisabled.PerformClick()
        Assert.False(ThisAddIn._timer.Enabled)
        Assert.True(Ribbon.ToggleButtonEnabled.Visible)
        Assert.False(Ribbon.ToggleButtonDisabled.Visible)
        ' While the add-in is inactive, the Ranger button and the host's Options control are
        ' disabled.
        Assert.False(Ribbon.ButtonRanger.Enabled)
        Assert.False(Host.RibbonControl("ButtonOptions").Enabled)
        Ribbon.ToggleButtonEnabled.PerformClick()
        Assert.True(ThisAddIn._timer.Enabled)
        Assert.False(Ribbon.ToggleButtonEnabled.Visible)
        Assert.True(Ribbon.ToggleButtonDisabled.Visible)
        Assert.True(Host.RibbonControl("ButtonOptions").Enabled)
    End Sub

    <Fact>
    Public Sub SmsOpensTheSmsWindowForThePanelsMobileAndCompany()
        ' The SMS window takes the mobile number and company straight from the pane's text boxes,
        ' with no contact lookup.
        ThisAddIn.CustomPanel.TextBoxContactMobile.Text = "06 11 22 33 44"
        ThisAddIn.CustomPanel.TextBoxContactSociete.Text = "Acme"
        Ribbon.ButtonSms.PerformClick()
        Assert.True(Utils.myFormSms.Visible)
        Assert.Equal("06 11 22 33 44", Utils.myFormSms.TextBoxNumTel.Text)
        Assert.Equal("Acme", Utils.myFormSms.mSociete)
    End Sub

    <Fact>
    Public Sub NouveauContactShowsANewContactForTheSender()
        Box.AddMail("Bonjour", "paul@globex.fr")
        Host.Window.SelectItems(0)
        Ribbon.ButtonNewContact.PerformClick()
        Dim shown = Box.Shown(Of ContactItem)()
        Assert.Equal("paul@globex.fr", shown.Email1Address)
        ' The new contact's Companies field is set to the sender's mail domain.
        Assert.Equal("globex.fr", shown.Companies)
    End Sub

    <Fact>
    Public Sub RechargerContactsCachesEveryPhoneOfEveryContact()
        Dim c = Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05", "06 11 22 33 44")
        ' The other phone numbers use dots, a +33 prefix and spaces. All of them must be
        ' normalised into the keys checked below.
        c.Business2TelephoneNumber = "01.99.88.77.66"
        c.HomeTelephoneNumber = "+33 4 11 22 33 44"
        c.Home2TelephoneNumber = "04 55 66 77 88"
        c.Save()
        ' With no contacts folder set, the one picked is kept and loaded.
        Box.SetOption("TextBoxPathPstContacts", "")
        Using answers As New Dialogs()
            answers.Handle("Sélectionner un dossier") = Sub(f)
                                                            Dim tree = f.Controls.OfType(Of TreeView).Single()
                                                            tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Contacts")
                                                            f.DialogResult = DialogResult.OK
                                                        End Sub
            Ribbon.ButtonLoadContacts.PerformClick()
            Assert.Equal({"Selectionnez le répertoire contenant vos contacts", "[Sélectionner un dossier]"}, answers.Messages)
        End Using
        ' The picked folder is stored and used as the contacts path.
        Assert.Equal("\\mailbox\Contacts", Utils.Get_Path_PST_Contacts())
        For Each phone In {"0102030405", "0199887766", "0411223344", "0455667788", "0611223344"}
            ' Each normalised number maps to name#number#mail#company. For example, "+33 4 11 22
            ' 33 44" becomes the key "0411223344".
            Assert.Equal("Jean Dupont#" & phone & "#jean@acme.fr#Acme", Utils.collContactsNameByPhone(phone))
        Next
    End Sub

    <Fact>
    Public Sub ChercherEmailsShowsTheMailsFromAndToTheSelectedSender()
        Box.AddMail("Devis", "paul@globex.fr")
        Box.AddMail("Autre", "marie@initech.fr")
        Dim reply As MailItem = Box.Outlook.CreateItem(OlItemType.olMailItem)
        ' The capital P shows that the search matches addresses regardless of case, while the mail
        ' from marie is left out.
        reply.To = "Paul@globex.fr"
        reply.Subject = "Re: Devis"
        reply.Send()
        Host.Window.SelectItems(0)
        Ribbon.ButtonSearch.PerformClick()
        Dim search = Host.App.Explorers(Host.App.Explorers.Count)
        ' The results are sorted before comparing because their order is not fixed.
        Assert.Equal({"Devis", "Re: Devis"}, search.SearchResults.Select(Function(m) CStr(m.Subject)).OrderBy(Function(s) s))
        Assert.True(search.Window.Visible)
    End Sub

    <Fact>
    Public Sub ClasserFilesEachSelectedMailUnderItsContactsCompanyElseItsDomain()
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05")
        Folder("Inbox").Folders.Add("CRM")
        Folder("Inbox\CRM").Folders.Add("Acme")
        Box.AddMail("Commande", "jean@acme.fr")
        Box.AddMail("Devis", "paul@globex.fr")
        ' "Service Paie" is not a mail address, so this mail cannot be filed. It stays in the
        ' Inbox and triggers the single message.
        Box.AddMail("Sans adresse", "Service Paie")
        Host.Window.SelectItems(0, 1, 2)
        Using answers As New Dialogs()
            Ribbon.ButtonRanger.PerformClick()
            Assert.Equal({"Impossible de ranger cet email, pas d'adresse email :Service Paie"}, answers.Messages)
        End Using
        Assert.Equal("Commande", Folder("Inbox\CRM\Acme").Items(1).Subject)
        Assert.Equal("Devis", Folder("Inbox\CRM\globex.fr").Items(1).Subject)
        Assert.Equal({"Sans adresse"}, Folder("Inbox").Items.Cast(Of MailItem).Select(Function(m) m.Subject))
        ' Without the contacts folder, the mail domain names the folder.
        Utils.PstFolderContact = Nothing
        Box.AddMail("Relance", "jean@acme.fr")
        Host.Window.SelectItems(1)
        Ribbon.ButtonRanger.PerformClick()
        Assert.Equal("Relance", Folder("Inbox\CRM\acme.fr").Items(1).Subject)
    End Sub

    ''' <summary>
    ''' Creates the templates folder, records it in the options and returns its path.
    ''' </summary>
    Private Function Modeles() As String
        Dim folder = Box.Folder("modeles")
        Box.SetOption("TextBoxPathModelesMsg", folder)
        Return folder
    End Function

    ''' <summary>
    ''' Returns the item labels in their current order.
    ''' </summary>
    Private Function Listed(combo As Microsoft.Office.Tools.Ribbon.RibbonComboBox) As String()
        Return combo.Items.Select(Function(i) i.Label).ToArray()
    End Function

    <Fact>
    Public Sub EnvoyerEmailDisplaysANewMailFromTheChosenTemplateToTheSender()
        Dim folder = Modeles()
        Dim template As MailItem = Box.Outlook.CreateItem(OlItemType.olMailItem)
        template.Subject = "Votre devis"
        template.Body = "Veuillez trouver notre devis."
        ' The template is saved in the Outlook template format and is listed by its file name
        ' "Devis".
        template.SaveAs(folder & "Devis.oft", OlSaveAsType.olTemplate)
        Box.AddMail("Demande", "paul@globex.fr")
        Host.Window.SelectItems(0)
        Ribbon.ComboBoxModeleMsg1.ChooseText("Devis")
        Ribbon.ButtonModeleMail.PerformClick()
        Dim shown = Box.Shown(Of MailItem)()
        ' The new mail is addressed to the selected mail's sender and takes the template's subject
        ' and body.
        Assert.Equal({"paul@globex.fr", "Votre devis", "Veuillez trouver notre devis."}, {shown.To, shown.Subject, shown.Body})
    End Sub

    <Fact>
    Public Sub TemplatesAreCreatedListedReloadedAndDeleted()
        Dim folder = Modeles()
        ' A Nothing answer to the name prompt must create no file.
        Using New Dialogs(New Object() {Nothing})
            Ribbon.ButtonNewModele.PerformClick()
        End Using
        Assert.Empty(Directory.GetFiles(folder))
        Using answers As New Dialogs("Relance")
            Ribbon.ButtonNewModele.PerformClick()
            Assert.Equal({"Nom du modele (pas de catactères spéciaux svp)?"}, answers.Messages)
        End Using
        Assert.True(File.Exists(folder & "Relance.oft"))
        Assert.Equal({"Relance"}, Listed(Ribbon.ComboBoxModeleMsg1))
        Assert.Equal({"Relance"}, Listed(Ribbon.ComboBoxModeleMsg2))
        ' The upper-case ".OFT" copy is listed and notes.txt is not, so the list keeps only
        ' template files whatever the case of their extension.
        File.Copy(folder & "Relance.oft", folder & "Merci.OFT")
        File.WriteAllText(folder & "notes.txt", "")
        Using answers As New Dialogs()
            Ribbon.ButtonRefreshMails.PerformClick()
            Assert.Equal({"Chargement des modèles de mails effectué."}, answers.Messages)
        End Using
        Assert.Equal({"Merci", "Relance"}, Listed(Ribbon.ComboBoxModeleMsg2).OrderBy(Function(s) s))
        Ribbon.ComboBoxModeleMsg2.ChooseText("Relance")
        Using answers As New Dialogs(MsgBoxResult.No)
            ' A No answer to the delete prompt keeps the template.
            Ribbon.Button1.PerformClick()
        End Using
        Assert.True(File.Exists(folder & "Relance.oft"))
        Using answers As New Dialogs(MsgBoxResult.Yes)
            Ribbon.Button1.PerformClick()
            Assert.Equal({"Effacer le modele : Relance ?", "Modèle supprimé."}, answers.Messages)
        End Using
        Assert.False(File.Exists(folder & "Relance.oft"))
        ' After the deletion, the first combo is refreshed too and holds only Merci.
        Assert.Equal({"Merci"}, Listed(Ribbon.ComboBoxModeleMsg1))
    End Sub

    <Fact>
    Public Sub AMissingTemplatesFolderLeavesTheListsEmpty()
        ' The templates folder does not exist. The refresh must leave both lists empty rather than
        ' fail.
        Box.SetOption("TextBoxPathModelesMsg", Path.Combine(Box.Root, "absent") & "/")
        Using New Dialogs()
            Ribbon.ButtonRefreshMails.PerformClick()
        End Using
        Assert.Empty(Listed(Ribbon.ComboBoxModeleMsg1))
    End Sub

    <Fact>
    Public Sub LicenceAboutOptionsAndHelpAnswer()
        Using answers As New Dialogs()
            ' The options window, "FormMain", is closed when it appears and is recorded in the
            ' messages.
            answers.Close.Add("FormMain")
            Ribbon.ButtonLicence.PerformClick()
            Ribbon.ButtonAbout.PerformClick()
            Ribbon.ButtonOptions.PerformClick()
            Assert.Equal({"Licence NON Valide :(", "Version locale : 20230215", "[FormMain]"}, answers.Messages)
        End Using
        ' Help opens the documentation page, and that page is the only thing opened.
        Ribbon.ButtonAide.PerformClick()
        Assert.Equal({"https://crm-docs.example/index.php/documentation/"}, Box.Opened())
    End Sub

    <Fact>
    Public Sub CreerTicketOpensTheCrmLinkWithTheMobileElseThePhone()
        ' CheckBoxCrm turns ticket links on, and %number% in the link is replaced by the phone
        ' digits.
        Box.SetOption("CheckBoxCrm", "True")
        Box.SetOption("TextBoxCrmLink", "https://crm.example/ticket?tel=%number%")
        ThisAddIn.CustomPanel.TextBoxContactMobile.Text = "06 11 22 33 44"
        Ribbon.ButtonHelpdeskAdd.PerformClick()
        ' The mobile "06 11 22 33 44" is used with its spaces removed.
        Assert.Equal({"https://crm.example/ticket?tel=0611223344"}, Box.Opened())
        ThisAddIn.CustomPanel.TextBoxContactMobile.Text = ""
        ' With the mobile empty, the office phone is used instead, and "+33 1 02 03 04 05" becomes
        ' "0102030405".
        ThisAddIn.CustomPanel.TextBoxContactPhone.Text = "+33 1 02 03 04 05"
        Ribbon.ButtonHelpdeskAdd.PerformClick()
        Assert.Equal("https://crm.example/ticket?tel=0102030405", Box.Opened(2)(1))
    End Sub

    ''' <summary>
    ''' Disposing the sandbox also ends the host started in the constructor.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
