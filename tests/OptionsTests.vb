''' <summary>The options dialog, from its controls.</summary>
Public Class OptionsTests
    Implements IDisposable
    Private ReadOnly Box As New Sandbox()

    ''' <summary>
    ''' The options form is created and shown directly, without the ribbon, so each call gives a new
    ''' instance.
    ''' </summary>
    Private Function Open() As FormMain
        Dim form As New FormMain()
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub EverySettingIsLoadedAndSavedBack()
        Box.SetOption("CheckBoxPluginG", "True")
        Box.SetOption("CheckBoxDarkMode", "False")
        ' The prefix "0" is stored as text, and the reload below checks that it is kept.
        Box.SetOption("TextBoxPrefixe", "0")
        ' The licence name is kept in a separate licence ini file; it loads into the form and is
        ' saved back unchanged.
        Utils.PrintIniFile(Utils.GetIniFileLicence(), "LICENCE", "LICENCE_NAME", "Acme SARL")
        Dim form = Open()
        Assert.True(form.CheckBoxPluginG.Checked)
        Assert.False(form.CheckBoxDarkMode.Checked)
        Assert.Equal("Acme SARL", form.TextBoxLicenceUser.Text)
        form.TextBoxSmsName.Text = "Acme"
        form.CheckBoxCrm.Checked = True
        Using answers As New Dialogs()
            form.ButtonSave.PerformClick()
            Assert.Equal({"Paramètres enregistrés."}, answers.Messages)
        End Using
        Dim again = Open()
        Assert.True(again.CheckBoxPluginG.Checked)
        Assert.Equal("Acme", again.TextBoxSmsName.Text)
        Assert.True(again.CheckBoxCrm.Checked)
        Assert.Equal("0", again.TextBoxPrefixe.Text)
        Assert.Equal("Acme SARL", Utils.ReadIniFile(Utils.GetIniFileLicence(), "LICENCE", "LICENCE_NAME", ""))
        ' A licence name alone does not make the add-in registered.
        Assert.False(Utils.IsRegistered())
    End Sub

    ''' <summary>A click that opens a file or folder dialog, which is cancelled: its preset choice stays.</summary>
    Private Sub Picked(choose As Action)
        Using answers As New Dialogs()
            answers.Close.Add("DialogForm")
            choose()
        End Using
    End Sub

    <Fact>
    Public Sub FolderFileAndOutlookFolderPickersFillTheirFields()
        Dim form = Open()
        ' The trailing "/" of Folder is trimmed to set the path in advance; the field then shows
        ' it with a "\" added, so the form appends a backslash to the chosen folder.
        form.FolderBrowserDialog1.SelectedPath = Box.Folder("pj").TrimEnd("/"c)
        ' In WinForms, Button.PerformClick does nothing when the button cannot be selected, as on
        ' a tab page that is not shown, so each button's tab is selected first.
        form.TabChemins.SelectedTab = form.TabPage1
        Picked(Sub() form.Button1.PerformClick())
        Assert.Equal(Box.Folder("pj").TrimEnd("/"c) & "\", form.TextBoxPathPj.Text)
        form.OpenFileDialog1.FileName = Path.Combine(Box.Root, "microsip.exe")
        form.TabChemins.SelectedTab = form.TabPage2
        Picked(Sub() form.ButtonSipExe.PerformClick())
        Assert.Equal(Path.Combine(Box.Root, "microsip.exe"), form.TextBoxSipExe.Text)

        ' A CRM folder under the Inbox gives the second picker a first child of the Inbox to
        ' choose.
        Box.Outlook.Session.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderInbox).Folders.Add("CRM")
        form.TabChemins.SelectedTab = form.TabPage3
        For Each pick In {form.Button3, form.ButtonSelRepCrm}
            Using answers As New Dialogs()
                ' The picker is found by its title. It is set to Contacts for Button3 and to the
                ' Inbox's first subfolder, CRM, for the CRM button, then confirmed; each pick is
                ' followed by the restart reminder.
                answers.Handle("Sélectionner un dossier") = Sub(f)
                                                                Dim tree = f.Controls.OfType(Of TreeView).Single()
                                                                tree.SelectedNode = If(pick Is form.Button3, tree.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Contacts"),
                                                                    tree.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Inbox").Nodes(0))
                                                                f.DialogResult = DialogResult.OK
                                                            End Sub
                pick.PerformClick()
                Assert.Equal({"[Sélectionner un dossier]", "Pensez à redémarrer Outlook svp :)"}, answers.Messages)
            End Using
        Next
        Assert.Equal({"\\mailbox\Contacts", "\\mailbox\Inbox\CRM"}, {form.TextBoxPathPstContacts.Text, form.TextBoxPathPstCrm.Text})
        Using answers As New Dialogs()
            ' Closing the picker without OK records the window but brings no reminder.
            answers.Handle("Sélectionner un dossier") = Sub(f) f.Close()
            form.Button3.PerformClick()
            Assert.Equal({"[Sélectionner un dossier]"}, answers.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub TheBaseFolderGetsItsFoldersAndDefaultFiles()
        Dim form = Open()
        Dim base = Path.Combine(Box.Root, "crm")
        form.FolderBrowserDialog1.SelectedPath = base
        form.TabChemins.SelectedTab = form.TabPage1
        Picked(Sub() form.ButtonSelRepBase.PerformClick())
        ' Choosing a base folder creates these eight subfolders and puts the default action files
        ' in them.
        For Each d In {"modeles", "pj", "notes", "societes", "sms", "tel", "avatars", "scan"}
            Assert.True(Directory.Exists(Path.Combine(base, d)), d)
        Next
        Assert.Equal({"1-A Rappeler", "2-Commercial", "3-Technique", "4-Autre", "5-Sortant"}, File.ReadAllLines(Path.Combine(base, "tel", "actions_Tel.txt")))
        Assert.Equal(2, File.ReadAllLines(Path.Combine(base, "sms", "actions_sms.txt")).Length)
        ' The form builds these paths by adding "\" after the base folder.
        Assert.Equal(base & "\tel\actions_Tel.txt", form.TextBoxFileActionJournalAppels.Text)
        Assert.Equal(base & "\scan\NAPS2.Portable.exe", form.TextBoxScan.Text)
    End Sub

    <Fact>
    Public Sub TheWizardGoesThroughItsStepsSavesAndClosesAtTheEnd()
        Box.StartServices()
        Dim form = Open()
        form.FolderBrowserDialog1.SelectedPath = Path.Combine(Box.Root, "crm")
        Using answers As New Dialogs()
            answers.Close.Add("DialogForm")
            ' The first Next asks for the base folder (its browser is closed, keeping the path set
            ' in advance), creates the subfolders, checks the licence and moves to tab 1.
            form.ButtonSuiv.PerformClick()
            Assert.Contains("Indiquez ici le chemin principal de stockage des éléments.", answers.Messages)
            Assert.Contains("Erreur, Licence invalide !" & vbNewLine & "Aucune licence pour ce client.", answers.Messages)
        End Using
        Assert.Equal(1, form.TabChemins.SelectedIndex)
        Assert.True(Directory.Exists(Path.Combine(Box.Root, "crm", "modeles")))
        ' From tab 1, two Nexts reach tab 3 with the SMS title hint. Previous goes back to tab 2,
        ' and two more Nexts reach tab 4, the Outlook locations, where Next saves, says the CRM is
        ' set up and closes.
        form.ButtonSuiv.PerformClick()
        form.ButtonSuiv.PerformClick()
        Assert.Equal("Si l'option SMS a été validée, renseignez le titre des SMS envoyés", form.TextBoxAssist.Text)
        form.ButtonPrec.PerformClick()
        Assert.Equal(2, form.TabChemins.SelectedIndex)
        Assert.StartsWith("Cet écran permet de paramétrer l'interface", form.TextBoxAssist.Text)
        form.ButtonSuiv.PerformClick()
        form.ButtonSuiv.PerformClick()
        Assert.Equal("Indiquez ici les emplacements du CRM dans Outlook.", form.TextBoxAssist.Text)
        Using answers As New Dialogs()
            form.ButtonSuiv.PerformClick()
            Assert.Equal({"Le CRM est maintenant configuré."}, answers.Messages)
        End Using
        Assert.False(form.Visible)
        ' The template path is now the base folder with "\modeles\" added.
        Assert.Equal(Path.Combine(Box.Root, "crm") & "\modeles\", Utils.Get_PATH_ModelesMsg())
    End Sub

    ''' <summary>
    ''' Turns the import on or off, points its folder and notification address into the sandbox, and
    ''' adds the CRM folder under the Inbox.
    ''' </summary>
    Private Function PluginG(Optional enabled As Boolean = True) As String
        Dim folder = Box.Folder("plugin")
        Box.SetOption("CheckBoxPluginG", enabled)
        Box.SetOption("TextBoxPluginGPath", folder)
        Box.SetOption("TextBoxNotifG", "commercial@acme.fr")
        Box.Outlook.Session.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderInbox).Folders.Add("CRM")
        Return folder
    End Function

    ''' <summary>
    ''' Returns every item of the default contacts folder, cast to ContactItem.
    ''' </summary>
    Private Function Prospects() As Microsoft.Office.Interop.Outlook.ContactItem()
        Return Box.Outlook.Session.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderContacts).Items.Cast(Of Microsoft.Office.Interop.Outlook.ContactItem).ToArray()
    End Function

    <Fact>
    Public Sub PluginGTurnsEachCsvLineIntoAProspectAndNotifies()
        Dim folder = PluginG()
        ' The header has 20 columns, c0 to c19. Each field of the line is quoted, because
        ' replacing ";" with """;""" and wrapping the whole line in quotes gives "0";"1";...
        ' Columns 9, 10, 13, 14, 18 and 19 feed the first name, last name, email, phone, city and
        ' postal code.
        Dim head = String.Join(";", Enumerable.Range(0, 20).Select(Function(i) "c" & i))
        Dim line = "0;1;2;3;4;5;6;7;8;Jean;Dupont;11;12;jean@acme.fr;+33 6 12 34 56 78;15;1 rue Haute;rue Haute;Lyon;69001"
        File.WriteAllLines(folder & "leads.csv", {head, """" & line.Replace(";", """;""") & """"})
        File.WriteAllLines(folder & "entete.csv", {head})
        Dim form = Open()
        form.TabChemins.SelectedTab = form.TabPage6
        ' The queued No answers "Activer debug ?"; the closing "Fin du traitement" box has only OK
        ' and gets OK once the queue is empty.
        Using answers As New Dialogs(MsgBoxResult.No)
            form.ButtonPluginG.PerformClick()
            Assert.Equal({"Activer debug ?", "Fin du traitement"}, answers.Messages)
        End Using
        Dim c = Prospects().Single()
        ' The "+33 6 ..." number is stored as "06 ...", and the company is set to "!Prospect".
        Assert.Equal({"!Prospect", "Jean", "Dupont", "jean@acme.fr", "06 12 34 56 78", "Lyon", "69001"},
                     {c.CompanyName, c.FirstName, c.LastName, c.Email1Address, c.BusinessTelephoneNumber, c.HomeAddressCity, c.HomeAddressPostalCode})
        ' The body keeps every column as header=value.
        Assert.Contains("c13=jean@acme.fr", c.Body)
        Assert.Contains("c19=69001", c.Body)
        ' Both CSV files are renamed to .OK once they are processed.
        Assert.Equal({"entete.OK", "leads.OK"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        ' Single requires exactly one notification mail in Sent Items.
        Dim mail As Microsoft.Office.Interop.Outlook.MailItem = Box.Outlook.Session.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderSentMail).Items.Cast(Of Object).Single()
        Assert.Equal("commercial@acme.fr", mail.To)
        Assert.Equal("[FenveDex] Import automatique effectué de Jean Dupont", mail.Subject)
    End Sub

    <Fact>
    Public Sub PluginGDoesNothingWhenOffWithoutFolderOrWithoutFile()
        ' Three runs must do nothing: with the import off, with the path empty, and with no CSV in
        ' the folder; the file stays in place and no mail is sent.
        Dim folder = PluginG(False)
        File.WriteAllLines(folder & "leads.csv", {"a;b", "1;2"})
        Utils.ProcessGPlugin()
        Box.SetOption("CheckBoxPluginG", "True")
        Box.SetOption("TextBoxPluginGPath", "")
        Utils.ProcessGPlugin()
        Assert.Empty(Prospects())
        Assert.True(File.Exists(folder & "leads.csv"))
        File.Delete(folder & "leads.csv")
        Box.SetOption("TextBoxPluginGPath", folder)
        Utils.ProcessGPlugin()
        Assert.Empty(Prospects())
        Assert.Equal(0, Box.Outlook.Session.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderSentMail).Items.Count)
    End Sub

    <Fact>
    Public Sub ForcePluginCallHelperEditButtonsAndLogoOpenWhatTheyName()
        Box.SetOption("TextBoxPathNotes", Box.Folder("notes"))
        Dim form = Open()
        form.TabChemins.SelectedTab = form.TabPage3
        form.ButtonRegForceComplement.PerformClick()
        Dim reg = Box.Folder("notes") & "activerFenveDex.reg"
        ' The .reg file is written into the notes folder and then opened.
        Assert.Equal({"Windows Registry Editor Version 5.00", "[HKEY_CURRENT_USER\SOFTWARE\Policies\Microsoft\Office\16.0\Outlook\Resiliency\AddinList]", "FenveDex=1"}, File.ReadAllLines(reg))
        Assert.Equal({reg}, Box.Opened())
        form.TabChemins.SelectedTab = form.TabPage2
        form.Button10.PerformClick()
        ' Button10 fills in a fixed helper path.
        Assert.Equal("C:\Program Files (x86)\CRM Connect\IntegratorHelper.exe", form.TextBoxSipExeCall.Text)
        form.TextBoxPathModelesMsg.Text = Box.Folder("modeles")
        form.TextBoxSmsModele.Text = Box.Folder("sms") & "actions_sms.txt"
        form.TextBoxFileActionJournalAppels.Text = Box.Folder("tel") & "actions_Tel.txt"
        ' Double-clicking each of these fields opens the path it holds.
        For Each field In {form.TextBoxPathModelesMsg, form.TextBoxSmsModele, form.TextBoxFileActionJournalAppels}
            Ui.DoubleClick(field)
        Next
        form.TabChemins.SelectedTab = form.TabPage1
        form.ButtonEditParams.PerformClick()
        Ui.Click(form.PictureBox1)
        ' Opened(6) covers everything opened in this test, the .reg file included; the ini path is
        ' expected with "/" separators, and the order is ignored.
        Dim opened = Box.Opened(6)
        Assert.Equal({reg, Box.Folder("modeles"), Box.Folder("sms") & "actions_sms.txt", Box.Folder("tel") & "actions_Tel.txt",
                      Utils.GetIniFile().Replace("\", "/"), "https://crm-vendor.example"}.OrderBy(Function(s) s), opened.OrderBy(Function(s) s))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
