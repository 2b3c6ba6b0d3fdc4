' Edits per-company notes stored as RTF files, with each note's title, date and author kept in a
' notes.ini file in the same folder. StartNote prepares a blank note and EditNote loads an
' existing file and its INI entries. Both set the shared fields mSociete, mContact and mFileName,
' which SaveMe later uses to pick the target path. SaveMe writes the RTF first, then the three INI
' sections, refreshes the custom panel and closes the form. The toolbar handlers format the
' selection, and SelectionChanged copies the selection's state back into the buttons. Option
' Compare Text makes the string comparisons here, such as mFileName = "", case-insensitive.
Option Compare Text

Imports Microsoft.Office.Tools.Outlook
Imports Microsoft.Office.Tools
Imports Microsoft.VisualStudio.Tools
Imports Microsoft.VisualStudio.Tools.Applications
Imports Outlook = Microsoft.Office.Interop.Outlook


Public Class FormNotes
    ''' <summary>
    ''' The company name becomes a subfolder under the notes path when a new note is saved, and it
    ''' also appears in the window caption.
    ''' </summary>
    Public mSociete As String
    ''' <summary>
    ''' EditNote does not set mSociete or mContact, so the caller must assign them before calling
    ''' it, or the caption shows stale values.
    ''' </summary>
    Public mContact As String
    ''' <summary>
    ''' An empty mFileName makes SaveMe create a new date-named file; any other value is overwritten
    ''' in place.
    ''' </summary>
    Public mFileName As String

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs)
        ' Hiding the form rather than closing it skips FormClosing, so RichTextBox1 keeps its
        ' text.
        Me.Visible = False
    End Sub

    Sub EditNote(myfile As String)
        ' Resume Next lets an error from IsFileExist or LoadFile, such as content that is not
        ' valid RTF, fall through to the Err.Number check below. If the file does not exist, the
        ' box keeps whatever text it already had.
        On Error Resume Next
        mFileName = myfile
        If IsFileExist(myfile) Then
            RichTextBox1.LoadFile(myfile)
        End If


        If Err.Number <> 0 Then
            If MsgBox("Impossible de charger la note : " & myfile & vbCrLf & Err.Description & vbCrLf & " L'ouvrir dans Word ?", MsgBoxStyle.Question + vbCritical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' This offers the user another way to view the file through ShellExecuteMitarix;
                ' the form is still shown afterwards.
                ShellExecuteMitarix(myfile, "", False)
            End If
        End If
        Me.Visible = True
        ' From here on, errors raise normally, so a failing INI read is not silently skipped.
        On Error GoTo 0

        Dim monnom As String = InfosNomFichier(myfile, FenveDex.Utils.TypeInfoFichier.InfoFichier_Nom)
        Dim monchemin As String = InfosNomFichier(myfile, FenveDex.Utils.TypeInfoFichier.InfoFichier_Chemin)

        ' The empty default leaves a field blank when notes.ini has no entry for this file name.
        TextBoxTitre.Text = ReadIniFile(monchemin & "notes.ini", "NOTES_TITRES", monnom, "")
        TextBoxDate.Text = ReadIniFile(monchemin & "notes.ini", "NOTES_DATES", monnom, "")
        TextBoxAuteur.Text = ReadIniFile(monchemin & "notes.ini", "NOTES_AUTEURS", monnom, "")
        Me.Text = "Edition de la note pour " & mSociete & " - " & mContact
    End Sub


    Sub StartNote(ContactEmail As String, Societe As String)
        ' If Outlook cannot be reached, the author field stays blank and the form still opens.
        On Error Resume Next

        mContact = ContactEmail
        mSociete = Societe
        ' Now() is converted to text using the current culture, and SaveMe stores that text
        ' unchanged in the INI.
        TextBoxDate.Text = Now()
        mFileName = ""
        TextBoxAuteur.Text = getOutlook().GetNamespace("MAPI").CurrentUser.Name
        RichTextBox1.Text = ""
        Me.Visible = True
        On Error GoTo 0

    End Sub

    Private Sub FormNotes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ToolStripButtonAddRdv_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddRdv.Click
        Dim MyItem As Outlook.AppointmentItem = Nothing
        ' Start and End each read the clock, giving a duration of about one hour. Display opens
        ' the unsaved item so the user can finish it, and Body takes only plain text, so RTF
        ' formatting is dropped.
        MyItem = getOutlook().Session.Application.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olAppointmentItem)
        With MyItem
            .Subject = TextBoxTitre.Text
            .Body = RichTextBox1.Text
            .Start = DateTime.Now
            .End = System.DateTime.Now.AddHours(1)
            .Display()
        End With
    End Sub


    Private Sub ToolStripButtonSendMail_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSendMail.Click
        Dim MyItem As Outlook.MailItem = Nothing
        MyItem = getOutlook().Session.Application.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
        With MyItem
            .Subject = TextBoxTitre.Text
            .Body = RichTextBox1.Text
            ' The recipient comes from the custom panel's contact mail box, not from mContact.
            .To = ThisAddIn.CustomPanel.TextBoxContactMail.Text
            .Display()
        End With
    End Sub

    Private Sub ToolStripButtonAddTask_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddTask.Click
        Dim MyItem As Outlook.TaskItem = Nothing
        MyItem = getOutlook().Session.Application.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olTaskItem)
        With MyItem
            .Subject = TextBoxTitre.Text
            .Body = RichTextBox1.Text
            .Display()
        End With
    End Sub

    Private Sub ToolStripButtonBold_Click(sender As Object, e As EventArgs) Handles ToolStripButtonBold.Click

        Dim currentFont As System.Drawing.Font = RichTextBox1.SelectionFont
        Dim FontStyle As System.Drawing.FontStyle
        ' A selection over several fonts has no SelectionFont.
        If currentFont Is Nothing Then Exit Sub

        If RichTextBox1.SelectionFont.Bold Then
            ' FontStyle is a flag set (Bold=1, Italic=2). Subtracting runs only when the flag is
            ' present, so Bold|Italic (3) minus Bold gives 2, Italic. Adding runs only when the
            ' flag is absent, so it acts like setting a bit.
            FontStyle = currentFont.Style - System.Drawing.FontStyle.Bold
        Else
            FontStyle = currentFont.Style + System.Drawing.FontStyle.Bold
        End If
        RichTextBox1.SelectionFont = New Font(currentFont.FontFamily, currentFont.Size, FontStyle)
        ToolStripButtonBold.Checked = RichTextBox1.SelectionFont.Bold
        Exit Sub
    End Sub

    Private Sub SaveMe()
        On Error Resume Next
        Dim myFileName As String
        Dim DateName As String
        Dim Folder As String
        ' For a new note, the path is the notes root plus mSociete plus the string from
        ' GetDateInfo plus ".rtf". Folder is joined directly to the file names, so it must already
        ' end with a path separator.
        If mFileName = "" Then

            DateName = GetDateInfo()
            Folder = Utils.VerifRepertoire(Get_Path_Notes() & mSociete, True)
            myFileName = Folder & DateName & ".rtf"
        Else
            myFileName = mFileName
            ' When editing an existing note, the folder and name come from the existing path, so
            ' the INI entries are updated under the same key EditNote read.
            Folder = InfosNomFichier(mFileName, FenveDex.Utils.TypeInfoFichier.InfoFichier_Chemin)
            DateName = InfosNomFichier(mFileName, FenveDex.Utils.TypeInfoFichier.InfoFichier_Nom)

        End If

        Me.Text = "Ajout d'une note pour " & mSociete & " - " & mContact

        ' Saving as RichText matches what LoadFile expects by default in EditNote.
        RichTextBox1.SaveFile(myFileName, System.Windows.Forms.RichTextBoxStreamType.RichText)
        If Err.Number <> 0 Then
            MsgBox("Impossible d'enregistrer la note : " & myFileName & vbCrLf & Err.Description, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        On Error GoTo 0

        ' These INI keys use the same DateName that names the RTF file, and EditNote looks them up
        ' by that name. A failed SaveFile above keeps the window open with its text instead.
        PrintIniFile(Folder & "notes.ini", "NOTES_TITRES", DateName, TextBoxTitre.Text)
        PrintIniFile(Folder & "notes.ini", "NOTES_DATES", DateName, TextBoxDate.Text)
        PrintIniFile(Folder & "notes.ini", "NOTES_AUTEURS", DateName, TextBoxAuteur.Text)
        ' The panel is refreshed only after the file and INI entries are written, so it can list
        ' the new note.
        ThisAddIn.CustomPanel.UpdateMe()
        RichTextBox1.Clear()
        Me.Close()
    End Sub

    Private Sub ToolStripButtonSave_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSave.Click
        SaveMe()


    End Sub

    Private Sub ToolStripButtonItalic_Click(sender As Object, e As EventArgs) Handles ToolStripButtonItalic.Click
        Dim currentFont As System.Drawing.Font = RichTextBox1.SelectionFont
        Dim FontStyle As System.Drawing.FontStyle
        If currentFont Is Nothing Then Exit Sub

        If RichTextBox1.SelectionFont.Italic Then
            ' This uses the same flag arithmetic as the bold toggle, with Italic (2).
            FontStyle = currentFont.Style - System.Drawing.FontStyle.Italic
        Else
            FontStyle = currentFont.Style + System.Drawing.FontStyle.Italic
        End If
        RichTextBox1.SelectionFont = New Font(currentFont.FontFamily, currentFont.Size, FontStyle)
        ToolStripButtonItalic.Checked = RichTextBox1.SelectionFont.Italic
        Exit Sub
    End Sub

    Private Sub ToolStripButtonUnderline_Click(sender As Object, e As EventArgs) Handles ToolStripButtonUnderline.Click
        Dim currentFont As System.Drawing.Font = RichTextBox1.SelectionFont
        Dim FontStyle As System.Drawing.FontStyle
        If currentFont Is Nothing Then Exit Sub

        If RichTextBox1.SelectionFont.Underline Then
            ' This uses the same flag arithmetic as the bold toggle, with Underline (4).
            FontStyle = currentFont.Style - System.Drawing.FontStyle.Underline
        Else
            FontStyle = currentFont.Style + System.Drawing.FontStyle.Underline
        End If
        RichTextBox1.SelectionFont = New Font(currentFont.FontFamily, currentFont.Size, FontStyle)
        ToolStripButtonUnderline.Checked = RichTextBox1.SelectionFont.Underline
        Exit Sub

    End Sub

    Private Sub ToolStripButtonBullet_Click(sender As Object, e As EventArgs) Handles ToolStripButtonBullet.Click
        RichTextBox1.SelectionBullet = Not (RichTextBox1.SelectionBullet)
        ToolStripButtonBullet.Checked = RichTextBox1.SelectionBullet
    End Sub

    Private Sub ToolStripButtonLeft_Click(sender As Object, e As EventArgs) Handles ToolStripButtonLeft.Click
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
    End Sub

    Private Sub ToolStripButtonRight_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRight.Click
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Right
    End Sub

    Private Sub ToolStripButtonCenter_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCenter.Click
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    Private Sub RichTextBox1_SelectionChanged(sender As Object, e As EventArgs) Handles RichTextBox1.SelectionChanged
        ' SelectionFont is Nothing when the selection spans several fonts. In that case the style
        ' buttons keep their previous state, while alignment and bullet are still refreshed.
        If RichTextBox1.SelectionFont IsNot Nothing Then
            ToolStripButtonBold.Checked = RichTextBox1.SelectionFont.Bold
            ToolStripButtonUnderline.Checked = RichTextBox1.SelectionFont.Underline
            ToolStripButtonItalic.Checked = RichTextBox1.SelectionFont.Italic
        End If
        ToolStripButtonLeft.Checked = RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        ToolStripButtonCenter.Checked = RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        ToolStripButtonRight.Checked = RichTextBox1.SelectionAlignment = HorizontalAlignment.Right
        ToolStripButtonBullet.Checked = (RichTextBox1.SelectionBullet)
    End Sub

    Private Sub ToolStripButtonColor_Click(sender As Object, e As EventArgs) Handles ToolStripButtonColor.Click
        If Not (ColorDialog1.ShowDialog() = DialogResult.Cancel) Then
            RichTextBox1.SelectionColor = ColorDialog1.Color
        End If
        Exit Sub
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If Not (FontDialog1.ShowDialog() = DialogResult.Cancel) Then
            ' The chosen font replaces the whole selection font, including family, size and style.
            RichTextBox1.SelectionFont = FontDialog1.Font
        End If
    End Sub

    Private Sub ToolStripButtonInsertPicture_Click(sender As Object, e As EventArgs) Handles ToolStripButtonInsertPicture.Click
        With OpenFileDialog1
            .Filter = "All files |*.*"
            .Multiselect = True

        End With

        ' Each picture is pasted through the clipboard, so the user's clipboard content is saved
        ' here and restored at the end.
        Dim oldClip As IDataObject = Clipboard.GetDataObject()


        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim PictureFileName As String
            Dim Image As Drawing.Image

            For Each PictureFileName In OpenFileDialog1.FileNames
                ' Each file is loaded, placed on the clipboard and pasted at the caret; it is
                ' disposed after the paste, because Paste has already put it into the box.
                Image = Drawing.Image.FromFile(PictureFileName)
                Clipboard.SetImage(Image)
                RichTextBox1.Paste()
                Image.Dispose()
            Next
        End If

        ' This restore runs even when the dialog was cancelled.
        Clipboard.SetDataObject(oldClip)

    End Sub

    Private Sub FormNotes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close empties the editor, whether or not the note was saved.
        RichTextBox1.Clear()
    End Sub
End Class
