Imports Microsoft.Office.Interop.Outlook

''' <summary>The call-action window, opened from the pane's "Helpdesk : Créer Ticket".</summary>
Public Class CallActionTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test and calls Dispose after it, so every
    ''' test runs in its own Sandbox and sees none of the other tests' files or options.
    ''' </summary>
    Private ReadOnly Box As New Sandbox()

    ''' <summary>
    ''' Single fails the test when no call-action window or more than one is open, which is why the
    ''' tests close or dismiss one window before opening the next.
    ''' </summary>
    Private Function OpenFor(contact As String) As FormCallAction
        Dim pane = Box.ShowPanel()
        pane.ComboBoxContacts.SelectedItem = contact
        pane.ToolStripButton1.PerformClick()
        Return System.Windows.Forms.Application.OpenForms.OfType(Of FormCallAction).Single()
    End Function

    <Fact>
    Public Sub SaveWritesTheEditsIntoTheContactAndCloses()
        Box.SetOption("TextBoxPathModelesMsg", Box.Folder("modeles"))
        ' The file name is appended straight to Box.Folder, so the folder string is expected to
        ' end with its separator; the types file is written so the window has something to load.
        File.WriteAllLines(Box.Folder("modeles") & "helpdesk_type.txt", {"Panne", "Devis"})
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05", "06 11 22 33 44")
        Dim form = OpenFor("Jean Dupont")
        ' The fifth AddContact argument is the mobile number, which the window shows unchanged.
        Assert.Equal("06 11 22 33 44", form.TextBoxContactMobile.Text)
        form.TextBoxContactMobile.Text = "06 55 66 77 88"
        form.ButtonSave.PerformClick()
        Assert.False(form.Visible)
        ' Reading the contact back through Utils checks that the edit reached the stored Outlook
        ' item, not only the text box.
        Assert.Equal("06 55 66 77 88", DirectCast(Utils.GetContactObjectByName("Jean Dupont"), ContactItem).MobileTelephoneNumber)
    End Sub

    ''' <summary>
    ''' Shared set-up: the template, call-log and company folders point into the sandbox, the types
    ''' file has a blank line and then one more entry, and there is one PNG per call action; the
    ''' load test expects only the two types before the blank line.
    ''' </summary>
    Private Sub Setup()
        Box.SetOption("TextBoxPathModelesMsg", Box.Folder("modeles"))
        Box.SetOption("TextBoxTelLog", Box.Folder("tel"))
        Box.SetOption("TextBoxPathSociete", Box.Folder("societes"))
        File.WriteAllLines(Box.Folder("modeles") & "helpdesk_type.txt", {"Panne", "Devis", "", "Caché"})
        For Each action In {"1-A Rappeler", "2-Commercial"}
            ' Only the file name matters, because each image's name without ".png" is what the
            ' action combo lists, so a blank 16 by 16 bitmap is enough.
            Using image As New Drawing.Bitmap(16, 16)
                image.Save(Box.Folder("tel") & action & ".png", Drawing.Imaging.ImageFormat.Png)
            End Using
        Next
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05", "06 11 22 33 44")
    End Sub

    <Fact>
    Public Sub LoadListsTheActionsAndHelpdeskTypesAndSaysWhenTypesAreMissing()
        Setup()
        Dim form = OpenFor("Jean Dupont")
        ' The actions are sorted because the order in which a folder lists its files is not fixed;
        ' the check on the next line shows that the window preselects its first item.
        Assert.Equal({"1-A Rappeler", "2-Commercial"}, form.ComboBoxCallActions.Items.Cast(Of String).OrderBy(Function(a) a))
        Assert.Equal(form.ComboBoxCallActions.Items(0), form.ComboBoxCallActions.Text)
        Assert.Equal({"Panne", "Devis"}, form.ComboBoxHelpdesk.Items.Cast(Of String))
        File.Delete(Box.Folder("modeles") & "helpdesk_type.txt")
        Directory.Delete(Box.Folder("tel"), True)
        ' Dialogs is created before Show so its timer is already running and can answer the
        ' message box raised during loading; only one message is expected, so the missing actions
        ' folder leaves the combo empty without a message of its own.
        Using answers As New Dialogs()
            form = New FormCallAction()
            form.Show()
            Assert.Equal({"Erreur de lecture de : " & Box.Folder("modeles") & "helpdesk_type.txt"}, answers.Messages)
        End Using
        Assert.Empty(form.ComboBoxCallActions.Items)
    End Sub

    <Fact>
    Public Sub TheContactIsFoundByNameOrPhoneElseTheFieldsAreLocked()
        Setup()
        Dim pane = Box.ShowPanel()
        ' The name is cleared and the mobile is typed without spaces while the stored one has
        ' them, yet the fields fill, so the lookup falls back to the phone and matches across that
        ' spacing.
        pane.ComboBoxContacts.SelectedItem = "Jean Dupont"
        pane.TextBoxContactNomComplet.Text = ""
        pane.TextBoxContactMobile.Text = "0611223344"
        pane.ToolStripButton1.PerformClick()
        Dim form = System.Windows.Forms.Application.OpenForms.OfType(Of FormCallAction).Single()
        Assert.Equal({"Jean Dupont", "Acme", "01 02 03 04 05"}, {form.TextBoxContactNomComplet.Text, form.TextBoxContactSociete.Text, form.TextBoxContactPhone.Text})
        Assert.True(form.TextBoxContactSociete.Enabled)
        form.Close()
        ' A name that matches no contact still finds the contact, because the mobile still
        ' matches.
        pane.TextBoxContactNomComplet.Text = "J. Dupont"
        pane.ToolStripButton1.PerformClick()
        form = System.Windows.Forms.Application.OpenForms.OfType(Of FormCallAction).Single()
        Assert.Equal("Jean Dupont", form.TextBoxContactNomComplet.Text)
        form.Close()
        ' When neither the name nor the number is known, the fields stay empty and disabled.
        pane.TextBoxContactMobile.Text = "09 99 99 99 99"
        pane.ToolStripButton1.PerformClick()
        form = System.Windows.Forms.Application.OpenForms.OfType(Of FormCallAction).Single()
        Assert.Equal("", form.TextBoxContactNomComplet.Text)
        Assert.False(form.TextBoxContactSociete.Enabled)
        Assert.False(form.RichTextBox1.Enabled)
    End Sub

    <Fact>
    Public Sub EnterSavesAndEscapeCloses()
        Setup()
        Dim form = OpenFor("Jean Dupont")
        form.TextBoxContactSociete.Text = "Acme SA"
        ' Enter on the form saves like the Save button, and the new company is read back from the
        ' stored contact.
        Ui.Key(form, Keys.Enter)
        Assert.False(form.Visible)
        Assert.Equal("Acme SA", DirectCast(Utils.GetContactObjectByName("Jean Dupont"), ContactItem).CompanyName)
        form = OpenFor("Jean Dupont")
        form.TextBoxContactSociete.Text = "Autre"
        ' Escape is sent to the combo rather than to the form, which checks that it also closes
        ' from a child control; the unsaved company change must not reach the contact.
        Ui.Key(form.ComboBoxCallActions, Keys.Escape)
        Assert.False(form.Visible)
        Assert.Equal("Acme SA", DirectCast(Utils.GetContactObjectByName("Jean Dupont"), ContactItem).CompanyName)
    End Sub

    <Fact>
    Public Sub MailAppointmentAndTaskDraftsCarryTheCall()
        Setup()
        Dim form = OpenFor("Jean Dupont")
        form.ComboBoxCallActions.SelectedItem = "2-Commercial"
        Dim mail As MailItem = Nothing
        Using answers As New Dialogs()
            ' Handle matches the exact window title, and ItemWindow titles an item as its type
            ' name, " - " and its subject, so this key only catches a mail draft whose subject is
            ' empty; the handler keeps the item and closes its window.
            answers.Handle("MailItem - ") = Sub(w)
                                                mail = DirectCast(w, ItemWindow).Item
                                                w.Close()
                                            End Sub
            form.ToolStripButtonSendMail.PerformClick()
        End Using
        ' mDateAppel is read from the form itself, so the expected row uses the same date text the
        ' window put in the mail.
        Assert.Contains("<tr><td>Date</td><td>" & form.mDateAppel & "</td></tr>", mail.HTMLBody)
        Assert.Contains("<a href='callto:06 11 22 33 44'>06 11 22 33 44</a></td>", mail.HTMLBody)
        Assert.Contains("<tr><td>Action</td><td>2-Commercial</td></tr>", mail.HTMLBody)
        Assert.False(form.Visible)

        Utils.LoadContactsPhoneNumber()
        form = OpenFor("Jean Dupont")
        ' mNumTel is private, so reflection sets it; if the field were renamed, GetField would
        ' return Nothing and SetValue would throw a NullReferenceException.
        form.GetType().GetField("mNumTel", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, "0611223344")
        form.ToolStripButtonAddRdv.PerformClick()
        Dim rdv = Box.Shown(Of AppointmentItem)()
        ' The two spaces after "Numéro" are part of the expected body text.
        Assert.Contains("Numéro  0611223344", rdv.Body)
        Assert.Contains("Email : jean@acme.fr", rdv.Body)
        Assert.Equal(60, CInt((rdv.End - rdv.Start).TotalMinutes))
        form = OpenFor("Jean Dupont")
        form.ComboBoxCallActions.SelectedItem = "1-A Rappeler"
        form.ToolStripButtonAddTask.PerformClick()
        Assert.Contains("Action 1-A Rappeler", Box.Shown(Of TaskItem)().Body)
        ' Adding the task also moves the active explorer to the Tasks folder.
        Assert.Equal("Tasks", Utils.getOutlook().ActiveExplorer().CurrentFolder.Name)
    End Sub

    <Fact>
    Public Sub AddLineFoldersAndHelpdeskTypesButtons()
        Setup()
        ' The mail-folder button looks in a CRM folder under the Inbox; the check below expects
        ' the company's folder to be created inside it.
        Utils.GetFolder("\\mailbox\Inbox").Folders.Add("CRM")
        Dim form = OpenFor("Jean Dupont")
        form.RichTextBox1.Text = "Ancienne note"
        form.ButtonAdd.PerformClick()
        Assert.StartsWith("Appel du ", form.RichTextBox1.Text)
        ' ButtonAdd puts in a new first line that starts with "Appel du " and ends with the chosen
        ' action, and it keeps the old note as the last line.
        Assert.EndsWith(form.ComboBoxCallActions.Text, form.RichTextBox1.Lines(0))
        Assert.Equal("Ancienne note", form.RichTextBox1.Lines.Last())
        Utils.SetPstContact()
        form.ButtonMailFolder.PerformClick()
        ' The explorers of both application objects are joined and the last one is taken, so the
        ' check sees the newest explorer whichever object opened it.
        Assert.Equal("\\mailbox\Inbox\CRM\Acme", Box.Outlook.Explorers.Cast(Of Explorer).Concat(Utils.getOutlook().Explorers.Cast(Of Explorer)).Last().CurrentFolder.FolderPath)
        form.ButtonPathSociete.PerformClick()
        Assert.Equal({Box.Folder("societes") & "Acme"}, Box.Opened())
        form.ButtonEditParams.PerformClick()
        ' Opened(2) gives the two paths opened so far in this test; index 1 is the second one, the
        ' types file that the edit button opens.
        Assert.Equal(Box.Folder("modeles") & "helpdesk_type.txt", Box.Opened(2)(1))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
