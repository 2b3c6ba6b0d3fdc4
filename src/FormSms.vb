' Sends SMS messages through an HTTP GET to a configured gateway, either to the single number in
' TextBoxNumTel or to each line of TextBoxMultiplesNum. StartSms fills in the number, date and
' current Outlook user, stores the company and shows the form. The send button calls
' SendSmsProsoluce once per number. When the gateway reports OK, that method logs the send under a
' per-company folder and bumps a monthly counter. Option Compare Text makes string tests such as
' the "OK" check case-insensitive.
Option Compare Text

Public Class FormSms
    ''' <summary>
    ''' Set by StartSms; names the subfolder under the SMS path where successful sends are logged,
    ''' and appears in the window title.
    ''' </summary>
    Public mSociete As String

    Public Sub StartSms(ByVal NumMobile As String, ByVal theSociete As String)
        ' If Outlook cannot be reached, the author field stays empty and execution still reaches
        ' the line that shows the form.
        On Error Resume Next
        TextBoxNumTel.Text = NumMobile
        mSociete = theSociete
        TextBoxDate.Text = Now()
        TextBoxAuteur.Text = getOutlook.GetNamespace("MAPI").CurrentUser.Name
        Visible = True
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Close()
    End Sub

    Private Sub ButtonSend_Click(sender As Object, e As EventArgs) Handles ButtonSend.Click
        Dim pFile As String
        Dim pReponse As String = ""
        Dim nbSms As Long
        Dim pChaine As String
        Dim pTableau() As String

        ' One result file per click in multi mode, named from the current date info.
        pFile = Get_Path_LOGTEL() & "sms_" & GetDateInfo() & ".ini"
        If CheckBoxSmsMultiples.Checked Then

            pChaine = Replace(TextBoxMultiplesNum.Text, Environment.NewLine, "")
            ' One more than the number of line breaks (CrLf on Windows, Lf under Mono), so a trailing
            ' newline counts an extra empty line. Example: "0601\r\n0602" has length 10, and 8
            ' without CrLf, giving (10-8)\2+1 = 2.
            nbSms = (Len(TextBoxMultiplesNum.Text) - Len(pChaine)) \ Len(Environment.NewLine) + 1
            If MsgBox("Vous allez envoyer " & nbSms & " sms, OK ?", vbYesNo + vbQuestion) = vbNo Then
                Exit Sub
            End If
            pTableau = Split(TextBoxMultiplesNum.Text, Environment.NewLine)
            For i = 0 To UBound(pTableau)
                ' The number must go into the text box because SendSmsProsoluce builds the URL
                ' from TextBoxNumTel, not from its parameter. An empty line, such as after a
                ' trailing newline, gets "Erreur : pas de numéro" logged.
                TextBoxNumTel.Text = pTableau(i)
                pReponse = SendSmsProsoluce(TextBoxNumTel.Text, TextBoxSms.Text)
                ' A successful send returns "", which is logged as OK under the line index.
                If pReponse = "" Then pReponse = "OK"
                PrintIniFile(pFile, "RESULT", CStr(i), TextBoxNumTel.Text & "," & pReponse)
            Next i
            ShellExecuteMitarix(pFile, "", False)

        Else

            pReponse = SendSmsProsoluce(TextBoxNumTel.Text, TextBoxSms.Text)
            If pReponse = "" Then
                MsgBox("Sms bien envoyé !", vbInformation)
            Else
                MsgBox(pReponse, vbCritical)
            End If

        End If
        ' The form closes after both paths, including after an error.
        Close()
    End Sub


    Private Function SendSmsProsoluce(NumTel As String, SmsText As String) As String

        Dim Url As Uri
        Dim reponse As String
        Dim pReponse As String = ""
        Dim code_reponse() As String
        Dim webClient As New System.Net.WebClient
        Dim pChaine As String
        Dim pFich As System.IO.StreamWriter

        Text = "Envoi de Sms à" & NumTel & " " & mSociete
        ' Only the message text is URL-encoded; the number is passed through CleanPhoneNumber
        ' instead.
        SmsText = System.Net.WebUtility.UrlEncode(SmsText)
        ' With no number nothing is sent, and the caller is told so.
        If TextBoxNumTel.Text = "" Then Return "Erreur : pas de numéro"

        Dim Num_tel As String = CleanPhoneNumber(TextBoxNumTel.Text)
        Dim UrlSMS As String = Get_SMS_URL() & "send_sms.php?user=" & Get_SMS_USER() & "&pass=" & Get_SMS_PASS() & "&sender=" & Get_SMS_NAME() & "&route=11&message=" & SmsText & "&code[]=33&number[]=" & Num_tel

        ' The mask works because the password is always followed by "&sender=" in the URL above.
        AddDebugMessage(Replace(UrlSMS, "&pass=" & Get_SMS_PASS() & "&", "&pass=****&"))

        Try
            Url = New Uri(UrlSMS)
            Dim result() As Byte = webClient.DownloadData(Url)

            reponse = System.Text.Encoding.ASCII.GetString(result)
        Catch ex As Exception
            Return "Erreur : " & ex.Message
        End Try

        Dim message_reponse() As String

        Try
            ' Example: "<state>OK</state><message>sent</message>" splits to "", then
            ' "OK</state>…", then "OK" in element 0. With no state tag, index 1 throws and element
            ' 0 holds the whole reply, so the send is treated as failed.
            code_reponse = Split(reponse, "<state>")
            pReponse = code_reponse(1)
            code_reponse = Split(pReponse, "</state>")
        Catch ex As Exception

        End Try

        Try
            ' The text between the message tags becomes the error text. If that tag is missing,
            ' pReponse keeps whatever the state parsing left in it.
            message_reponse = Split(reponse, "<message>")
            pReponse = message_reponse(1)
            message_reponse = Split(pReponse, "</message>")
            pReponse = message_reponse(0)
        Catch ex As Exception

        End Try

        pChaine = VerifRepertoire(Get_SMS_PATH() & mSociete, True)
        If code_reponse(0) = "OK" Then
            ' One date key ties the ini entries to the .txt file of the same name.
            Dim pDate As String = GetDateInfo()

            PrintIniFile(pChaine & "sms.ini", "Sms_TITRES", pDate, TextBoxTitre.Text)
            PrintIniFile(pChaine & "sms.ini", "SMS_DATES", pDate, TextBoxDate.Text)
            PrintIniFile(pChaine & "sms.ini", "SMS_AUTEURS", pDate, TextBoxAuteur.Text)
            ' Opened in append mode; the unencoded text from the text box is written.
            pFich = My.Computer.FileSystem.OpenTextFileWriter(pChaine & pDate & ".txt", True)
            pFich.WriteLine(TextBoxSms.Text)
            pFich.Close()

            PrintIniFile(pChaine & "sms.ini", "SMS_STATE", pDate, "OK")
            ' Read-increment-write of the NBRE key in the month's section of the root sms.ini,
            ' starting from "0" when absent.
            Dim n1 As Long = Stringtolong(ReadIniFile(Get_SMS_PATH() & "sms.ini", GetDateInfo_YM(), "NBRE", "0"))
            n1 = n1 + 1
            PrintIniFile(Get_SMS_PATH() & "sms.ini", GetDateInfo_YM(), "NBRE", CStr(n1))

            SendSmsProsoluce = ""
        Else
            SendSmsProsoluce = "Erreur : " & pReponse
        End If

    End Function

    Private Sub TextBoxSms_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSms.TextChanged
        ' Sending is blocked while the message is empty; LabelCount shows its character count.
        ButtonSend.Enabled = TextBoxSms.Text <> ""
        LabelCount.Text = Len(TextBoxSms.Text)
    End Sub

    Private Sub FormSms_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Without a configured template file, the combo box is left as designed.
        If GET_SMS_FILE_Modeles() = "" Then
            Exit Sub
        End If

        Dim strNomFichier As String = GET_SMS_FILE_Modeles()
        ComboBoxSmsModeles.Items.Clear()

        Try

            ' Ouvrir le fichier en lecture en mode texte.
            Dim Reader As System.IO.StreamReader = New System.IO.StreamReader(strNomFichier)
            ' Utiliser une boucle Do While pour lire une ligne à la fois.
            Dim sLine As String = Reader.ReadLine() ' Lecture d'une ligne du fichier
            If sLine Is Nothing Then sLine = ""
            ' Loading stops at the first blank line or at end of file, so templates after a blank
            ' line are never listed.
            Do While sLine <> ""
                ComboBoxSmsModeles.Items.Add(sLine)
                ' Lecture d'une ligne du fichier
                sLine = Reader.ReadLine()
                If sLine Is Nothing Then sLine = ""
            Loop

            Reader.Close()
        Catch ex As Exception
            MsgBox("Erreur de lecture de : " & strNomFichier, vbCritical, "Erreur lors e l'ouverture du fichier conf...")
        End Try

    End Sub

    Private Sub ComboBoxSmsModeles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSmsModeles.SelectedIndexChanged
        ' Replacing the text fires TextBoxSms_TextChanged, which refreshes the count and the send
        ' button.
        TextBoxSms.Text = ComboBoxSmsModeles.Text
    End Sub

    Private Sub ButtonEditParams_Click(sender As Object, e As EventArgs) Handles ButtonEditParams.Click
        If GET_SMS_FILE_Modeles() = "" Then
            MsgBox("Vous devez définir un fichier contenant les modeles de Sms dans les options.", vbInformation)
        Else
            ShellExecuteMitarix(GET_SMS_FILE_Modeles(), "", False)
        End If
    End Sub

    Private Sub CheckBoxSmsMultiples_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxSmsMultiples.CheckedChanged
        If CheckBoxSmsMultiples.Checked Then
            ' The form is widened only while multi-number mode is checked.
            Width = 958
        Else
            Width = 520
        End If

    End Sub
End Class
