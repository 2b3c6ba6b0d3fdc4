' Shows one call's contact in a modeless window and turns the call into follow-up Outlook items.
' The caller creates the form and calls StartMe, which stores the call number, date and phone,
' resolves an Outlook ContactItem by name or through the shared phone-to-contact collection, and
' fills the boxes. Making the form visible fires Load, which fills the action list from a folder
' of PNG files and the helpdesk list from a text file. Save writes the edited boxes back into the
' contact. The mail, appointment and task buttons build a body from the stored call data and the
' chosen action, open the new item and close the form. Option Compare Text makes the string
' comparisons here case-insensitive.
Option Compare Text

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook

Public Class FormCallAction
   Public mNumAppel As Integer
   Dim mNumTel As String
   Public mDateAppel As String
   Public midList As Integer
   Dim ContactSelect As ContactItem

   ''' <summary>
   ''' Runs when StartMe first makes the form visible. Each list has its own error handler, so a
   ''' failure while reading the images still lets the helpdesk list load, and the reverse.
   ''' </summary>
   Private Sub FormCallAction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      ComboBoxCallActions.Items.Clear()

      ' Combo des actions
      Try
         Dim aFiles As List(Of String) = GetallFiles(Get_Path_LOGTEL(), "*.png")
         If aFiles.Count > 0 Then
            For i As Integer = 0 To aFiles.Count - 1
               ' Each PNG becomes one action entry, using the name part returned by
               ' InfosNomFichier. Index 0 ends up selected, so the bodies built later default to
               ' the first action.
               ComboBoxCallActions.Items.Add(InfosNomFichier(aFiles(i), TypeInfoFichier.InfoFichier_Nom))
               ComboBoxCallActions.SelectedIndex = 0
            Next
         End If
      Catch ex As System.Exception
         MsgBox("Erreur ", vbCritical, "Erreur lors du chargement des images...")
      End Try

      ' Combo de helpdesk
      ComboBoxHelpdesk.Items.Clear()
      Dim aPathFileHelpDesk As String = Get_PATH_ModelesMsg() & "helpdesk_type.txt"
      Try
         Dim objReader As New System.IO.StreamReader(aPathFileHelpDesk)
         Dim w As String = objReader.ReadLine()
         If w Is Nothing Then w = ""
         ' Reading stops at end of file or at the first blank line, so lines after a blank line
         ' are not listed. The Nothing that ReadLine returns at end of file is mapped to "" to end
         ' the loop.
         Do While w <> ""
            ComboBoxHelpdesk.Items.Add(w)
            w = objReader.ReadLine()
            If w Is Nothing Then w = ""
         Loop
         objReader.Close()
      Catch ex As System.Exception
         MsgBox("Erreur de lecture de : " & aPathFileHelpDesk, vbCritical, "Erreur lors e l'ouverture du fichier conf...")
      End Try

   End Sub

   ''' <summary>
   ''' Must run before any action button, because the bodies read mNumTel, mDateAppel and the phone
   ''' collection set up here.
   ''' </summary>
   Public Sub StartMe(NumAppel As Long, DateAppel As String, NumTel As String, Email As String, NomContact As String)
      mNumAppel = NumAppel
      mDateAppel = DateAppel
      ' The call number shifted to a zero-based index, e.g. call 1 gives 0.
      midList = NumAppel - 1

      mNumTel = NumTel
      AddDebugMessage("NumTel=" & mNumTel)
      AddDebugMessage("NomContact=" & NomContact)

      ' The shared phone-to-contact collection is loaded on first use, so the lookups below and in
      ' the body builders have data.
      If collContactsNameByPhone Is Nothing Then LoadContactsPhoneNumber(True)
      If NomContact = "" Then
         ' Without a name, the phone number is looked up instead. Stored values hold '#'-separated
         ' fields and only the first, the name, is kept, e.g. "A#B#C" gives "A".
         KeyExist(collContactsNameByPhone, NumTel, NomContact)
         NomContact = Split(NomContact, "#")(0)
      End If

      ContactSelect = GetContactObjectByName(NomContact)
      ' A supplied name that matches no contact gets a second try with the name stored for the
      ' phone number.
      If ContactSelect Is Nothing Then
         Call KeyExist(collContactsNameByPhone, mNumTel, NomContact)
         NomContact = Split(NomContact, "#")(0)
         ContactSelect = GetContactObjectByName(NomContact)
      End If
      If Not ContactSelect Is Nothing Then
         Me.TextBoxContactNomComplet.Text = ContactSelect.FullName
         Me.TextBoxContactMail.Text = ContactSelect.Email1Address
         Me.TextBoxContactSociete.Text = ContactSelect.CompanyName

         Me.TextBoxContactPhone.Text = ContactSelect.BusinessTelephoneNumber
         Me.TextBoxContactMobile.Text = ContactSelect.MobileTelephoneNumber

         Me.RichTextBox1.Text = ContactSelect.Body

      End If

      ' A non-empty Email argument overrides the contact's own address in the box.
      If Email <> "" Then
         Me.TextBoxContactMail.Text = Email
      End If

      ' The editable boxes are disabled when no contact was found, since SaveAndClose would have
      ' nothing to write them into.
      TextBoxContactNomComplet.Enabled = Not ContactSelect Is Nothing
      TextBoxContactSociete.Enabled = Not ContactSelect Is Nothing
      TextBoxContactPhone.Enabled = Not ContactSelect Is Nothing
      TextBoxContactMobile.Enabled = Not ContactSelect Is Nothing
      RichTextBox1.Enabled = Not ContactSelect Is Nothing

      ' on affiche la fenetre
      On Error Resume Next

      ' Showing the form modelessly lets StartMe return at once. Errors while showing are reported
      ' instead of being raised to the caller.
      Me.Visible = True
      ' NB on n'utilise PAS LE SHOW DIALOG !!!!!
      Me.Activate()
      If Err.Number <> 0 Then
         MsgBox("Impossible de charger la fenêtre action, merci de recharger Outlook." & vbCrLf & Err.Description, MsgBoxStyle.Exclamation)
      End If

      On Error GoTo 0


   End Sub

   Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
      SaveAndClose()
      Exit Sub

   End Sub

   ''' <summary>
   ''' Shared by both Save buttons and the Enter key. With no contact, nothing is saved and the form
   ''' just closes.
   ''' </summary>
   Private Sub SaveAndClose()
      If Not ContactSelect Is Nothing Then

         ' A failing property aborts the remaining assignments: the error is shown and the window
         ' stays open with the edits. The email box is not written back.
         Try
            ContactSelect.FullName = TextBoxContactNomComplet.Text
            ContactSelect.CompanyName = TextBoxContactSociete.Text
            ContactSelect.BusinessTelephoneNumber = TextBoxContactPhone.Text
            ContactSelect.MobileTelephoneNumber = TextBoxContactMobile.Text
            ContactSelect.Body = RichTextBox1.Text
            ContactSelect.Save()

         Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
         End Try

      End If
      Me.Close()
   End Sub

   Private Sub ToolStripButtonSave_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSave.Click
      SaveAndClose()
   End Sub

   Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
      Me.Close()
   End Sub

   Private Sub ToolStripButtonSendMail_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSendMail.Click
      ' Display(True) opens the mail modally, so the form closes only after the mail window is
      ' dismissed.
      Dim olNewMail As MailItem = getOutlook.CreateItem(OlItemType.olMailItem)
      olNewMail.Subject = ""
      olNewMail.HTMLBody = GetHtmlBody()
      olNewMail.Display(True)
      Me.Close()

   End Sub

   Private Sub ToolStripButtonAddRdv_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddRdv.Click
      Dim olRDV As AppointmentItem = Nothing
      olRDV = getOutlook.Session.Application.CreateItem(OlItemType.olAppointmentItem)

      With olRDV
         .Subject = ""
         .Body = GetBody()
         ' The appointment starts at the current time and lasts one hour.
         .Start = Date.Now
         .End = Date.Now.AddHours(1)
         .Display()
      End With

      Me.Close()

   End Sub


   'https://msdn.microsoft.com/fr-fr/library/bb525735.aspx

   Private Sub ToolStripButtonAddTask_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddTask.Click
      Dim olNewTask As TaskItem = Nothing
      olNewTask = getOutlook.Session.Application.CreateItem(OlItemType.olTaskItem)

      Dim sBody As String = ""
      ' Builds the same text as GetBody but without the closing line. Under Resume Next, a failing
      ' step is skipped instead of aborting the task.
      On Error Resume Next
      sBody = "Bonjour," & vbCrLf & "Vous avez un appel à traiter : " & mDateAppel
      sBody = sBody & vbCrLf & "Numéro  " & mNumTel
      sBody = sBody & vbCrLf & "Action " & ComboBoxCallActions.Text & vbCrLf

      Dim sValue As String = ""
      ' The email is the third '#'-separated field of the stored value, e.g. "A#B#C" gives "C".
      If KeyExist(collContactsNameByPhone, mNumTel, sValue) Then
         ' pour le mail, on prend le 3 ° element
         sValue = Split(sValue, "#")(2)
         sBody = sBody & "Email : " & sValue
      End If
      On Error GoTo 0


      With olNewTask
         SetListingDefaultFolder("olFolderTasks")
         .Subject = ""
         .Body = sBody
         .Display()
      End With

      olNewTask = Nothing
      Me.Close()
   End Sub

   ' appel : 01/02/2018 10:37:11
   Private Function GetHtmlBody() As String
      Dim sBody As String = ""
      On Error Resume Next
      ' The callto: link target keeps the raw number, while the visible text uses the
      ' FormatTelNumber form.
      Dim NumTel As String = FormatTelNumber(mNumTel)
      sBody = "Bonjour,<br><br>Vous avez un appel à traiter.<br><br><table border=1><tr><td>Date</td><td>" & mDateAppel & "</td></tr>"
      sBody = sBody & "<tr><td>Numéro</td><td><a href='callto:" & mNumTel & "'>" & NumTel & "</a></td></tr>"
      sBody = sBody & "<tr><td>Action</td><td>" & ComboBoxCallActions.Text & "</td></tr>"

      Dim sValue As String = ""
      If KeyExist(collContactsNameByPhone, mNumTel, sValue) Then
         ' pour le mail, on prend le 3 ° element
         sValue = Split(sValue, "#")(2)
         sBody = sBody & "<tr><td>Email</td><td><a href='mailto:" & sValue & "'>" & sValue & "</a></td></tr>"
      End If

      sBody = sBody & "</table><br><br>Merci et bonne journée."

      Return sBody
      On Error GoTo 0
   End Function

   Private Function GetBody() As String
      Dim sBody As String = ""
      On Error Resume Next
      sBody = "Bonjour," & vbCrLf & "Vous avez un appel à traiter : " & mDateAppel
      sBody = sBody & vbCrLf & "Numéro  " & mNumTel
      sBody = sBody & vbCrLf & "Action " & ComboBoxCallActions.Text

      Dim sValue As String = ""
      If KeyExist(collContactsNameByPhone, mNumTel, sValue) Then
         ' pour le mail, on prend le 3 ° element
         sValue = Split(sValue, "#")(2)
         sBody = sBody & vbCrLf & "Email : " & sValue
      End If

      ' The result is returned by assigning to the function name.
      GetBody = sBody & vbCrLf & "Merci et bonne journée."

      On Error GoTo 0
   End Function

   Private Sub FormCallAction_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
      ' Enter saves and closes, Escape closes without saving. ComboBoxCallActions repeats these
      ' keys so they also work while the list has focus.
      If e.KeyCode = Keys.Enter Then
         SaveAndClose()
      ElseIf e.KeyCode = Keys.Escape Then
         Me.Close()
      End If
   End Sub

   Private Sub ComboBoxCallActions_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxCallActions.KeyDown
      If e.KeyCode = Keys.Enter Then
         SaveAndClose()
      ElseIf e.KeyCode = Keys.Escape Then
         Me.Close()
      End If
   End Sub

   Private Sub ComboBoxCallActions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCallActions.SelectedIndexChanged
   End Sub

   Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

   End Sub

   Private Sub ButtonPathSociete_Click(sender As Object, e As EventArgs) Handles ButtonPathSociete.Click
      On Error Resume Next
      ' Opens Explorer on the company subfolder under Get_Path_Societe, named after the company
      ' box as currently typed. The quotes keep names with spaces as one argument, and failures
      ' are ignored.
      Shell("explorer """ & Get_Path_Societe() & Me.TextBoxContactSociete.Text & """")
      On Error GoTo 0


   End Sub

   Private Sub ButtonMailFolder_Click(sender As Object, e As EventArgs) Handles ButtonMailFolder.Click
      ' The company comes from the email when GetContactSocietyFromEmail knows it. Otherwise the
      ' domain is used.
      Dim sSociete As String = GetContactSocietyFromEmail(TextBoxContactMail.Text)

      If sSociete = "" Then
         If InStr(TextBoxContactMail.Text, "@") = 0 Then
            Exit Sub
         End If
         sSociete = Split(TextBoxContactMail.Text, "@")(1)
         If sSociete = "" Then
            Exit Sub
         End If
      End If

      Dim folderMailCRM As Outlook.Folder

      On Error Resume Next
      ' Item raises an error when no subfolder has that name, and that error triggers creating
      ' one. An error left over from Add or Display is reported below.
      folderMailCRM = PstFolderCRM.Folders.Item(sSociete)

      If Err.Number <> 0 Then
         Err.Clear()
         folderMailCRM = PstFolderCRM.Folders.Add(sSociete)
      End If

      folderMailCRM.Display()

      If Err.Number <> 0 Then
         MsgBox("Impossible d'afficher le répertoire Outlook de la société !" & vbCrLf & Err.Description, MsgBoxStyle.Exclamation)
      End If

      On Error GoTo 0

   End Sub

   Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
      ' Prepends a header with the current time and the chosen action, plus a separator, so the
      ' newest note is on top. The text stays only in the box until it is saved.
      RichTextBox1.Text = "Appel du " & Now & " " & ComboBoxCallActions.Text & vbCrLf & vbCrLf & "____________________________________________________________" & vbCrLf & RichTextBox1.Text
   End Sub

   Private Sub ButtonEditParams_Click(sender As Object, e As EventArgs) Handles ButtonEditParams.Click
      ' Opens the helpdesk list file for editing. Changes show only in forms loaded afterwards,
      ' since Load reads the file once.
      ShellExecuteMitarix(Get_PATH_ModelesMsg() & "helpdesk_type.txt", "", False)
   End Sub
End Class
