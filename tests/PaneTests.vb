Imports Microsoft.Office.Interop.Outlook

''' <summary>The task pane's jobs, from its controls, the pane shown past the licence check.</summary>
Public Class PaneTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new PaneTests instance for every test, so each test gets its own Sandbox, and
    ''' Dispose releases it when that test ends.
    ''' </summary>
    Private ReadOnly Box As New Sandbox()

    ''' <summary>
    ''' Only the phone is edited before saving. The company assertion checks that Save writes the
    ''' edited field without blanking the fields that were left alone.
    ''' </summary>
    <Fact>
    Public Sub SaveWritesTheEditedFieldsIntoTheOutlookContact()
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05")
        Dim pane = Box.ShowPanel()
        pane.ComboBoxContacts.SelectedItem = "Jean Dupont"
        pane.TextBoxContactPhone.Text = "01 99 99 99 99"
        pane.ToolStripButtonSave.PerformClick()
        ' The contact is read back through the add-in's own lookup by full name, not through the
        ' pane, so the assertions see what reached the Outlook store.
        Dim saved As ContactItem = Utils.GetContactObjectByName("Jean Dupont")
        Assert.Equal("01 99 99 99 99", saved.BusinessTelephoneNumber)
        Assert.Equal("Acme", saved.CompanyName)
    End Sub

    ''' <summary>
    ''' This test covers both sides of the note command: it refuses a contact with no company, then
    ''' opens the note window for one that has a company.
    ''' </summary>
    <Fact>
    Public Sub AddNoteOpensTheNoteWindowForTheCompanyAndNeedsOne()
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05")
        ' A contact with an empty company is added only to drive the refusal path.
        Box.AddContact("Sans Société", "seul@nulle.part", "", "")
        Dim pane = Box.ShowPanel()
        pane.ComboBoxContacts.SelectedItem = "Sans Société"
        ' The Dialogs scope records each message shown while it is open, so the assertion inside
        ' the Using sees only the refusal message.
        Using answers As New Dialogs()
            pane.ToolStripButtonAddNote.PerformClick()
            Assert.Equal({"Créez une fiche contact avec la société au préalable."}, answers.Messages)
        End Using
        ' After the refusal, the company box is left highlighted in yellow to point the user at
        ' the missing field.
        Assert.Equal(Drawing.Color.Yellow, pane.TextBoxContactSociete.BackColor)
        pane.ComboBoxContacts.SelectedItem = "Jean Dupont"
        ' No Dialogs scope is open here, so the note window must open without any message box.
        pane.ToolStripButtonAddNote.PerformClick()
        Assert.True(Utils.myFormNotes.Visible)
        Assert.Equal("Acme", Utils.myFormNotes.mSociete)
        Assert.Equal("jean@acme.fr", Utils.myFormNotes.mContact)
    End Sub

    ''' <summary>
    ''' Sets the company, avatar, notes and SMS folders in the options before adding Jean. The pane
    ''' looks up its files in those folders, and a test that reads them must call this first.
    ''' </summary>
    Private Function Jean() As ContactItem
        Box.SetFolderOption("TextBoxPathSociete", "societes")
        Box.SetFolderOption("TextBoxAvatarPath", "avatars")
        Box.SetFolderOption("TextBoxPathNotes", "notes")
        Box.SetFolderOption("TextBoxPathSms", "sms")
        Dim c = Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05", "06 11 22 33 44")
        ' The body is set after AddContact has returned the item, so Save is needed for the pane
        ' to read "Client depuis 2019." from the store.
        c.Body = "Client depuis 2019."
        c.Save()
        Return c
    End Function

    ''' <summary>
    ''' Writes an 8 by 8 JPEG into a sandbox folder and returns its full path, so callers can
    ''' compare the bytes against a copy the pane makes.
    ''' </summary>
    Private Function Picture(folder As String, name As String) As String
        Using image As New Drawing.Bitmap(8, 8)
            image.Save(Path.Combine(Box.Folder(folder), name), Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Return Path.Combine(Box.Folder(folder), name)
    End Function

    ''' <summary>
    ''' Returns the item texts in display order, so assertions also check the sort order, such as
    ''' ".." first, then folders, then files.
    ''' </summary>
    Private Function Names(list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>
    ''' The pane is hosted in a plain Form instead of ShowPanel, so its first-load work runs when
    ''' f.Show is called, inside the Dialogs scope.
    ''' </summary>
    <Fact>
    Public Sub TheFirstLoadWritesTheActivationFileAndSetsUpThePane()
        Box.SetFolderOption("TextBoxPathNotes", "notes")
        Box.SetFolderOption("TextBoxTelLog", "tel")
        Box.SetOption("CheckBoxDarkMode", "True")
        ' The stored width of 420 is what the pane must take on load, as the later width assertion
        ' checks.
        Utils.PrintIniFile(Utils.GetIniFile(), "INTERFACE", "PANEL_WIDTH", "420")
        Using image As New Drawing.Bitmap(16, 16)
            ' Box.Folder returns a path that ends with a separator, so plain concatenation works.
            ' The image key asserted later is this file name without ".png".
            image.Save(Box.Folder("tel") & "1-A Rappeler.png", Drawing.Imaging.ImageFormat.Png)
        End Using
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05")
        Dim pane As New UserControl1()
        Dim f As New Form()
        f.Controls.Add(pane)
        Using answers As New Dialogs()
            f.Show()
            ' The first load shows exactly one message, which asks the user to accept the next
            ' prompt.
            Assert.Equal({"Merci de valider le message suivant afin de charger le plugin Outlook."}, answers.Messages)
        End Using
        ' The activation file is written to the notes folder. Its third line must be "FenveDex=1",
        ' and it is the only thing the pane opens.
        Dim reg = Box.Folder("notes") & "activerFenveDex.reg"
        Assert.Equal("FenveDex=1", File.ReadAllLines(reg)(2))
        Assert.Equal({reg}, Box.Opened())
        ' The REG option is only checked for being non-empty, which marks that the activation step
        ' has run.
        Assert.NotEqual("", Utils.ReadIniFile(Utils.GetIniFile(), "OPTIONS", "REG", ""))
        Assert.Equal(420, pane.Width)
        Assert.Equal(Utils.GetDarkFormColor(), pane.ToolStrip1.BackColor)
        Assert.True(pane.ImageListLogJournal.Images.ContainsKey("1-A Rappeler"))
        Assert.Equal({"Jean Dupont"}, pane.ComboBoxContacts.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ChoosingAContactFillsTheFieldsAvatarFilesAndSms()
        Dim c = Jean()
        ' The contact picture is placed in the "<EntryID>.files" folder next to the contact's item
        ' file, where the pane looks for it.
        Dim jpg = Picture("mailbox/Contacts/" & c.EntryID & ".files", "ContactPicture.jpg")
        File.WriteAllText(Box.Folder("societes/Acme") & "devis.pdf", "pdf")
        Box.Folder("societes/Acme/2024")
        ' SMS files are named by a timestamp, and the pane lists them without the ".txt"
        ' extension.
        File.WriteAllText(Box.Folder("sms/Acme") & "20260101120000.txt", "Bonjour")
        Box.AddContact("Marie Curie", "marie@radium.fr", "Radium", "")
        Dim pane = Box.ShowPanel()
        ' Marie is selected first so that selecting Jean afterwards is a real change of selection
        ' and refills every field.
        pane.ComboBoxContacts.SelectedItem = "Marie Curie"
        pane.ComboBoxContacts.SelectedItem = "Jean Dupont"
        Assert.Equal({"Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05", "06 11 22 33 44", "Client depuis 2019."},
                     {pane.TextBoxContactNomComplet.Text, pane.TextBoxContactMail.Text, pane.TextBoxContactSociete.Text,
                      pane.TextBoxContactPhone.Text, pane.TextBoxContactMobile.Text, pane.RichTextBox1.Text})
        ' The avatar is copied byte for byte into the avatars folder under the contact's full name
        ' plus ".jpg".
        Assert.Equal(File.ReadAllBytes(jpg), File.ReadAllBytes(Box.Folder("avatars") & "Jean Dupont.jpg"))
        Assert.NotNull(pane.PictureBoxAvatar.Image)
        Assert.Equal({"..", "2024", "devis.pdf"}, Names(pane.ListViewFiles))
        Assert.Equal({"20260101120000"}, Names(pane.ListViewSms))

        ' Type-ahead, then F5 reloads the list with a new contact.
        pane.ComboBoxContacts.SelectionStart = 0
        Ui.KeyPress(pane.ComboBoxContacts, "M"c)
        Assert.Equal("Marie Curie", pane.ComboBoxContacts.Text)
        Box.AddContact("Zoé Martin", "zoe@acme.fr", "Acme", "")
        ' F5 reloads the list from the store, so Zoé Martin, added after the pane was shown,
        ' appears.
        Ui.Key(pane.ComboBoxContacts, Keys.F5)
        Assert.Contains("Zoé Martin", pane.ComboBoxContacts.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub TheSearchBoxFindsContactsByNameAndByCompany()
        Jean()
        Box.AddContact("Zoé Martin", "zoe@acme.fr", "Acme", "01 99 99 99 99")
        Box.AddContact("Marie Curie", "marie@curie.fr", "Radium", "")
        ' A distribution-list item is written into the contacts folder. The expected lists hold
        ' only contacts, so the search must skip it.
        File.WriteAllText(Box.Folder("mailbox/Contacts") & "0-liste.item", "MessageClass: IPM.DistList" & vbCrLf & "Subject: Liste" & vbCrLf)
        Dim pane = Box.ShowPanel()
        ' "DUP" in capitals still finds Dupont, so name matching ignores case. Zoé Martin also
        ' works at Acme but is not matched, because her name does not contain the text.
        pane.TextBoxSearch.Text = "DUP"
        Ui.Key(pane.TextBoxSearch, Keys.Enter)
        Assert.Equal({"Jean Dupont"}, pane.ComboBoxContacts.Items.Cast(Of String))
        ' "radium" matches only through Marie Curie's company, which shows that the search also
        ' looks at company names.
        pane.TextBoxSearch.Text = "radium"
        Ui.Key(pane.TextBoxSearch, Keys.Enter)
        Assert.Equal({"Marie Curie"}, pane.ComboBoxContacts.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub PickShowsTheSelectedMailsContactOrOffersToCreateIt()
        Jean()
        Dim host = Box.StartHost()
        Dim pane = Box.ShowPanel()
        pane.ComboBoxContacts.Items.Clear()
        Box.AddMail("Commande", "jean@acme.fr")
        Box.AddMail("Devis", "paul@globex.fr")
        host.Window.SelectItems(0)
        pane.ButtonPick.PerformClick()
        Assert.Equal("Jean Dupont", pane.TextBoxContactNomComplet.Text)
        host.Window.SelectItems(1)
        ' The Yes answer accepts the offer to create the unknown sender as a contact. The new
        ' contact window that opens must carry the sender's address.
        Using answers As New Dialogs(MsgBoxResult.Yes)
            pane.ButtonPick.PerformClick()
            Assert.Equal({"Pas de contact trouvé avec cet email : paul@globex.fr" & vbNewLine & "Le créer ?"}, answers.Messages)
        End Using
        Assert.Equal("paul@globex.fr", Box.Shown(Of ContactItem)().Email1Address)
    End Sub

    <Fact>
    Public Sub OpenContactShowsItWithItsPictureElseOffersToCreateIt()
        Dim c = Jean()
        Picture("mailbox/Contacts/" & c.EntryID & ".files", "ContactPicture.jpg")
        Dim pane = Box.ShowPanel()
        ' The avatar is cleared first, so the non-null check after the click proves that opening
        ' the contact reloads the picture.
        pane.PictureBoxAvatar.Image = Nothing
        pane.ToolStripButtonEditContact.PerformClick()
        ' Opening the contact also copies its picture into the notes folder, named after the mail
        ' address.
        Assert.True(File.Exists(Box.Folder("notes") & "jean@acme.fr.jpg"))
        Assert.NotNull(pane.PictureBoxAvatar.Image)
        Assert.Equal("Jean Dupont", Box.Shown(Of ContactItem)().FullName)
        ' Changing only the mail box makes the lookup fail. The prompt still names the contact
        ' shown in the full-name box.
        pane.TextBoxContactMail.Text = "inconnu@nulle.part"
        ' Answering No declines creating the contact, so no new contact window is expected.
        Using answers As New Dialogs(MsgBoxResult.No)
            pane.ToolStripButtonEditContact.PerformClick()
            Assert.Equal({"Contact non trouvé, le créer ?" & vbNewLine & "Jean Dupont"}, answers.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub CreateContactClasserAndSavePdfWorkOnTheSelectedMail()
        Jean()
        Dim host = Box.StartHost()
        ' Mails are filed under Inbox\CRM, so that folder must exist before Classer runs.
        Utils.GetFolder("\\mailbox\Inbox").Folders.Add("CRM")
        Dim pane = Box.ShowPanel()
        Box.AddMail("Devis", "paul@globex.fr", "", "devis.pdf")
        host.Window.SelectItems(0)
        pane.ToolStripButtonCreerContact.PerformClick()
        Assert.Equal("paul@globex.fr", Box.Shown(Of ContactItem)().Email1Address)
        ' With CheckBoxNoconfirm set, the PDF export shows no message at all. The attachment lands
        ' in the pane's current company folder, Acme, not in a folder named after the mail's
        ' sender.
        Box.SetOption("CheckBoxNoconfirm", "True")
        Using answers As New Dialogs()
            pane.ToolStripButtonExportPdf.PerformClick()
            Assert.Empty(answers.Messages)
        End Using
        Assert.True(File.Exists(Box.Folder("societes/Acme") & "devis.pdf"))
        Box.AddMail("Relance", "jean@acme.fr")
        host.Window.SelectItems(0)
        ' After one Classer, the Devis mail, whose sender has no contact, sits under its domain
        ' folder, and the Relance mail sits under Jean's company.
        pane.ToolStripButtonClasser.PerformClick()
        Assert.Equal({"Devis"}, Utils.GetFolder("\\mailbox\Inbox\CRM\globex.fr").Items.Cast(Of MailItem).Select(Function(m) m.Subject))
        Assert.Equal({"Relance"}, Utils.GetFolder("\\mailbox\Inbox\CRM\Acme").Items.Cast(Of MailItem).Select(Function(m) m.Subject))
    End Sub

    <Fact>
    Public Sub TheCompanyFilesCanBeBrowsedOpenedDeletedAndAdded()
        Jean()
        Dim acme = Box.Folder("societes/Acme")
        File.WriteAllText(Box.Folder("societes/Acme/2024") & "bilan.pdf", "pdf")
        File.WriteAllText(acme & "devis.pdf", "pdf")
        Dim pane = Box.ShowPanel()
        ' Selects the item whose text is the given name. Single throws if that name is missing or
        ' appears twice, so a wrong listing fails here.
        Dim choose = Sub(name As String) pane.ListViewFiles.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name).Selected = True
        choose("2024")
        ' Double-clicking a folder enters it, and the listing gains a ".." entry at its top.
        Ui.DoubleClick(pane.ListViewFiles)
        Assert.Equal({"..", "bilan.pdf"}, Names(pane.ListViewFiles))
        choose("bilan.pdf")
        Ui.DoubleClick(pane.ListViewFiles)
        ' Double-clicking a file opens it. The path joins the company folder and "2024/bilan.pdf"
        ' with forward slashes.
        Assert.Equal({acme & "2024/bilan.pdf"}, Box.Opened())
        choose("..")
        ' ".." goes back to the company folder's listing.
        Ui.DoubleClick(pane.ListViewFiles)
        Assert.Equal({"..", "2024", "devis.pdf"}, Names(pane.ListViewFiles))
        pane.ButtonPath.PerformClick()
        ' The second thing opened is the current company folder.
        Assert.Equal(acme, Box.Opened(2)(1))

        choose("devis.pdf")
        ' A No answer to the delete prompt must leave the file in place.
        Using New Dialogs(MsgBoxResult.No)
            pane.EffacerToolStripMenuItem.PerformClick()
        End Using
        Assert.True(File.Exists(acme & "devis.pdf"))
        Using answers As New Dialogs(MsgBoxResult.Yes)
            pane.EffacerToolStripMenuItem.PerformClick()
        End Using
        Assert.False(File.Exists(acme & "devis.pdf"))
        ' The Dialogs answer "Contrats" is typed into the new-folder prompt. The listing then
        ' shows the new folder and no longer shows the deleted devis.pdf.
        Using New Dialogs("Contrats")
            pane.NouveauDossierToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"..", "2024", "Contrats"}, Names(pane.ListViewFiles))
        File.WriteAllText(acme & "plan.pdf", "pdf")
        ' Refresh rereads the folder, so a file written outside the pane appears.
        pane.ToolStripButtonRefresh.PerformClick()
        Assert.Contains("plan.pdf", Names(pane.ListViewFiles))
    End Sub

    <Fact>
    Public Sub AMailDroppedOnTheFilesIsSavedAsMsg()
        Jean()
        Dim host = Box.StartHost()
        Dim pane = Box.ShowPanel()
        ' The subject has a colon, which cannot appear in a Windows file name.
        Box.AddMail("Commande: 12", "jean@acme.fr", "Merci")
        host.Window.SelectItems(0)
        Using answers As New Dialogs(MsgBoxResult.Ok)
            Ui.Drop(pane.ListViewFiles)
            Assert.Equal({"Nom du fichier", "Fichier enregistré"}, answers.Messages)
            ' The suggested file name replaces ":" with "_", so "Commande: 12" becomes "Commande_
            ' 12". The OK answers accept it.
            Assert.Equal({"Commande_ 12"}, answers.Defaults)
        End Using
        ' The mail is saved as a .msg file in the company folder, with its subject kept intact
        ' inside the file.
        Assert.Contains("Subject: Commande: 12", File.ReadAllText(Box.Folder("societes/Acme") & "Commande_ 12.msg"))
        Assert.Contains("Commande_ 12.msg", Names(pane.ListViewFiles))
    End Sub

    <Fact>
    Public Sub TheFolderButtonsShowTheCompanysMailFolderAndOpenItsFolder()
        Jean()
        Dim host = Box.StartHost()
        Utils.GetFolder("\\mailbox\Inbox").Folders.Add("CRM")
        Dim pane = Box.ShowPanel()
        pane.ButtonMailFolder.PerformClick()
        ' Explorers is 1-based, so indexing it by Count returns the explorer opened last.
        Dim shown = host.App.Explorers(host.App.Explorers.Count)
        Assert.Equal("\\mailbox\Inbox\CRM\Acme", shown.CurrentFolder.FolderPath)
        Assert.True(shown.Window.Visible)
        ' The company folder is deleted so the button has to create it again before opening it.
        Directory.Delete(Box.Folder("societes/Acme"))
        pane.ButtonPathSociete.PerformClick()
        Assert.True(Directory.Exists(Box.Folder("societes") & "Acme"))
        ' The opened path joins the companies folder and "Acme" with a backslash, after the
        ' trailing "/" is trimmed.
        Assert.Equal({Box.Folder("societes").TrimEnd("/"c) & "\Acme"}, Box.Opened())
    End Sub

    <Fact>
    Public Sub TheMailBoxWritesOnDoubleClickAndPointsToTheSearchOnEnter()
        Jean()
        Box.StartHost()
        Dim pane = Box.ShowPanel()
        Using answers As New Dialogs()
            ' The window named "ItemWindow" is closed by the Dialogs scope when it appears, and is
            ' recorded as "[ItemWindow]".
            answers.Close.Add("ItemWindow")
            Ui.DoubleClick(pane.TextBoxContactMail)
            Assert.Equal({"[ItemWindow]"}, answers.Messages)
        End Using
        Using answers As New Dialogs()
            ' Pressing Return in the mail box does not search. It sends the user to the search
            ' box, which is then highlighted in yellow.
            Ui.Key(pane.TextBoxContactMail, Keys.Return)
            Assert.Equal({"Pour rechercher utiliser le champ de recherche plus haut."}, answers.Messages)
        End Using
        Assert.Equal(Drawing.Color.Yellow, pane.TextBoxSearch.BackColor)
    End Sub

    <Fact>
    Public Sub ModeSimpleToolbarCommandAndLeavingAreKept()
        Jean()
        Dim pane = Box.ShowPanel()
        ' The starting state is read rather than assumed. Each click flips it and writes "1" or
        ' "0" to the INI file, so two clicks restore the starting value.
        Dim simple = pane.ToolStripButtonModeSimple.Checked
        pane.ToolStripButtonModeSimple.PerformClick()
        Assert.Equal(If(simple, "0", "1"), Utils.ReadIniFile(Utils.GetIniFile(), "OPTIONS", "ToolStripButtonModeSimple", ""))
        pane.ToolStripButtonModeSimple.PerformClick()
        Assert.Equal(If(simple, "1", "0"), Utils.ReadIniFile(Utils.GetIniFile(), "OPTIONS", "ToolStripButtonModeSimple", ""))
        ' "getinifile" is typed into the command prompt. The second message box is empty, and its
        ' default text is "GetIniFile=" followed by the INI path.
        Using answers As New Dialogs("getinifile")
            Ui.DoubleClick(pane.ToolStrip1)
            Assert.Equal({"Command ?", ""}, answers.Messages)
            Assert.Equal("GetIniFile=" & Utils.GetIniFile(), answers.Defaults(1))
        End Using
        pane.Width = 380
        ' Leaving the pane stores its width and the width of the first SMS column in the INI file.
        Ui.Leave(pane)
        Assert.Equal("380", Utils.ReadIniFile(Utils.GetIniFile(), "INTERFACE", "PANEL_WIDTH", ""))
        Assert.Equal(CStr(pane.ListViewSms.Columns(0).Width), Utils.ReadIniFile(Utils.GetIniFile(), "ListViewSms", "0", ""))
    End Sub

    ''' <summary>
    ''' Disposing the sandbox after each test keeps its files and state out of later tests.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
