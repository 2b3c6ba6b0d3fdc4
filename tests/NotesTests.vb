Imports Microsoft.Office.Interop.Outlook

''' <summary>The note window, opened from the pane's "Ajouter une note".</summary>
Public Class NotesTests
    Implements IDisposable
    Private ReadOnly Box As New Sandbox()
    ''' <summary>
    ''' Each test gets a new instance, so the constructor opens a fresh note window through the
    ''' pane, with a title and text already typed.
    ''' </summary>
    Private ReadOnly Notes As FormNotes

    Public Sub New()
        Box.SetOption("TextBoxPathNotes", Box.Folder("notes"))
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05")
        Dim pane = Box.ShowPanel()
        pane.ToolStripButtonAddNote.PerformClick()
        ' The window is taken from Utils.myFormNotes, the reference the add-in keeps, rather than
        ' from the list of open forms.
        Notes = Utils.myFormNotes
        Notes.TextBoxTitre.Text = "Appel"
        Notes.RichTextBox1.Text = "Appel client urgent"
    End Sub

    <Fact>
    Public Sub ANewNoteIsSavedAsRtfWithItsEntriesAndTheWindowCloses()
        ' Characters 6 to 11 of "Appel client urgent" are "client"; after reloading, characters 7
        ' to 9 must be bold and 0 to 2 must not.
        Notes.RichTextBox1.Select(6, 6)
        Notes.ToolStripButtonBold.PerformClick()
        Notes.ToolStripButtonSave.PerformClick()
        Assert.False(Notes.Visible)
        ' The note goes into a folder named after the contact's company, and its file name, a
        ' stamp, is the key under which notes.ini keeps the title, date and author.
        Dim rtf = Directory.GetFiles(Box.Folder("notes/Acme"), "*.rtf").Single()
        Dim stamp = Path.GetFileNameWithoutExtension(rtf)
        Dim again As New RichTextBox()
        again.LoadFile(rtf)
        ' TrimEnd drops the line break that the reloaded rich text may end with.
        Assert.Equal("Appel client urgent", again.Text.TrimEnd())
        again.Select(7, 3)
        Assert.True(again.SelectionFont.Bold)
        again.Select(0, 3)
        Assert.False(again.SelectionFont.Bold)
        Dim ini = Box.Folder("notes/Acme") & "notes.ini"
        Assert.Equal({"Appel", Notes.TextBoxDate.Text, Environment.UserName},
                     {"NOTES_TITRES", "NOTES_DATES", "NOTES_AUTEURS"}.Select(Function(s) Utils.ReadIniFile(ini, s, stamp, "")))
    End Sub

    <Fact>
    Public Sub ANoteThatCannotBeWrittenStaysOpenWithItsText()
        ' A plain file sitting where the company folder should be makes writing the note fail.
        File.WriteAllText(Box.Folder("notes") & "Acme", "")
        Using answers As New Dialogs()
            Notes.ToolStripButtonSave.PerformClick()
            Assert.StartsWith("Impossible d'enregistrer la note : ", answers.Messages.Single())
        End Using
        Assert.True(Notes.Visible)
        Assert.Equal("Appel client urgent", Notes.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub TheToolbarFormatsTheSelection()
        Dim text = Notes.RichTextBox1
        ' Bold is applied to a part and then to a span that includes it; only the formats applied
        ' after that are checked.
        text.Select(6, 6)
        Notes.ToolStripButtonBold.PerformClick()
        text.Select(0, 12)
        Notes.ToolStripButtonBold.PerformClick()
        text.Select(6, 6)
        Notes.ToolStripButtonItalic.PerformClick()
        Notes.ToolStripButtonUnderline.PerformClick()
        Notes.ToolStripButtonBullet.PerformClick()
        Notes.ToolStripButtonCenter.PerformClick()
        Assert.True(text.SelectionFont.Italic)
        Assert.True(text.SelectionFont.Underline)
        Assert.Equal(HorizontalAlignment.Center, text.SelectionAlignment)
        Notes.ToolStripButtonItalic.PerformClick()
        Notes.ToolStripButtonRight.PerformClick()
        Assert.False(text.SelectionFont.Italic)
        Assert.Equal(HorizontalAlignment.Right, text.SelectionAlignment)
        Notes.ToolStripButtonLeft.PerformClick()
        Assert.Equal(HorizontalAlignment.Left, text.SelectionAlignment)
        ' The dialogs' values are set in advance and Dialogs answers the "Color" and "Font"
        ' windows with OK, so the buttons apply those values; ToolStripButton1 is the font button.
        Notes.ColorDialog1.Color = Drawing.Color.Red
        Notes.FontDialog1.Font = New Drawing.Font(Drawing.FontFamily.GenericMonospace, 14)
        Using answers As New Dialogs()
            answers.Handle("Color") = Sub(f) f.DialogResult = DialogResult.OK
            answers.Handle("Font") = Sub(f) f.DialogResult = DialogResult.OK
            Notes.ToolStripButtonColor.PerformClick()
            Notes.ToolStripButton1.PerformClick()
        End Using
        Assert.Equal(Drawing.Color.Red.ToArgb(), text.SelectionColor.ToArgb())
        Assert.Equal(14, CInt(text.SelectionFont.Size))
    End Sub

    <Fact>
    Public Sub AppointmentMailAndTaskAreDraftedFromTheNote()
        Notes.ToolStripButtonAddRdv.PerformClick()
        Dim rdv = Box.Shown(Of AppointmentItem)()
        Assert.Equal({"Appel", "Appel client urgent"}, {rdv.Subject, rdv.Body})
        Assert.Equal(60, CInt((rdv.End - rdv.Start).TotalMinutes))
        ' The appointment starts at the current time, within one minute.
        Assert.True(Math.Abs((rdv.Start - Now).TotalMinutes) < 1)
        Notes.ToolStripButtonSendMail.PerformClick()
        ' The mail goes to the contact's email address, with the note title as its subject.
        Assert.Equal({"jean@acme.fr", "Appel"}, {Box.Shown(Of MailItem)().To, Box.Shown(Of MailItem)().Subject})
        Notes.ToolStripButtonAddTask.PerformClick()
        Assert.Equal("Appel client urgent", Box.Shown(Of TaskItem)().Body)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
