''' <summary>SMS window, SMS tab, update, download and licence against the web stand-in.</summary>
Public Class WebTests
    Implements IDisposable
    ''' <summary>
    ''' The constructor starts the web services process on a free port, and Box.Dispose kills it
    ''' along with the sandbox.
    ''' </summary>
    Private ReadOnly Box As New Sandbox()
    Private ReadOnly Services As String

    Public Sub New()
        Services = Box.StartServices()
        Box.SetOption("TextBoxPathSms", Box.Folder("sms"))
        Box.SetOption("TextBoxTelLog", Box.Folder("tel"))
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05", "06 11 22 33 44")
    End Sub

    ''' <summary>
    ''' This returns the SMS form that the add-in keeps in Utils.myFormSms after the panel's SMS
    ''' button opens it.
    ''' </summary>
    Private Function OpenSms() As FormSms
        Dim pane = Box.ShowPanel()
        pane.ComboBoxContacts.SelectedItem = "Jean Dupont"
        pane.ToolStripButtonSms.PerformClick()
        Return Utils.myFormSms
    End Function

    ''' <summary>
    ''' When nothing was sent the outbox file is absent, which gives an empty array.
    ''' </summary>
    Private Function Outbox() As String()
        Return If(File.Exists(Services & "outbox.txt"), File.ReadAllLines(Services & "outbox.txt"), {})
    End Function

    <Fact>
    Public Sub AnSmsSentIsFiledForTheCompanyCountedAndListedInThePanel()
        Dim form = OpenSms()
        Assert.Equal("06 11 22 33 44", form.TextBoxNumTel.Text)
        form.TextBoxTitre.Text = "Rendez-vous"
        ' The text carries &, %, # and + so that the outbox line shows they reach the gateway
        ' unchanged.
        form.TextBoxSms.Text = "Bonjour, à demain 9h & -10% #2 +1"
        Using answers As New Dialogs()
            form.ButtonSend.PerformClick()
            Assert.Equal({"Sms bien envoyé !"}, answers.Messages)
        End Using
        ' Each outbox line is the national number, the sender name and the text, separated by
        ' tabs.
        Assert.Equal({"0611223344" & vbTab & "ValbeVex CRM" & vbTab & "Bonjour, à demain 9h & -10% #2 +1"}, Outbox())
        Dim sms = Box.Folder("sms")
        Dim key = Utils.ReadIniFile(sms & "Acme/sms.ini", "SMS_STATE", "", "")
        Dim txt = Directory.GetFiles(sms & "Acme", "*.txt").Single()
        ' The name of the single text file filed for the company is the key under which both its
        ' title and its state are stored.
        Dim stamp = Path.GetFileNameWithoutExtension(txt)
        Assert.Equal("Rendez-vous", Utils.ReadIniFile(sms & "Acme/sms.ini", "Sms_TITRES", stamp, ""))
        Assert.Equal("OK", Utils.ReadIniFile(sms & "Acme/sms.ini", "SMS_STATE", stamp, ""))
        ' The month's counter in the top-level sms.ini rises from nothing to 1.
        Assert.Equal("1", Utils.ReadIniFile(sms & "sms.ini", Utils.GetDateInfo_YM(), "NBRE", "0"))

        ' The SMS tab: a row with title, date, author and file; a double-click opens the text.
        Dim pane = ThisAddIn.CustomPanel
        pane.UpdateMe()
        Dim row = pane.ListViewSms.Items(0)
        ' The paths mix "/" and "\", so they are normalised before being compared with the text
        ' file's path.
        Assert.Equal({"Rendez-vous", form.TextBoxDate.Text, form.TextBoxAuteur.Text, txt},
                     row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(i) i.Text.Replace("\", "/").Replace("//", "/")).ToArray())
        pane.TabControlHaut.SelectedTab = pane.TabPage3
        row.Selected = True
        Ui.DoubleClick(pane.ListViewSms)
        Assert.Equal({txt}, Box.Opened().Select(Function(o) o.Replace("//", "/")))
    End Sub

    <Fact>
    Public Sub TheGatewaysRefusalIsShownAndNothingIsFiled()
        Box.SetOption("TextBoxSmsPass", "faux")
        Dim form = OpenSms()
        form.TextBoxSms.Text = "Bonjour"
        Using answers As New Dialogs()
            form.ButtonSend.PerformClick()
            Assert.Equal({"Erreur : Identifiant ou mot de passe incorrect."}, answers.Messages)
        End Using
        ' Port 1 on the loopback refuses the connection, so the send fails before reaching the
        ' gateway, and the message only begins with "Erreur : ".
        Box.SetOption("SMS_URL", "http://127.0.0.1:1/")
        form = OpenSms()
        form.TextBoxSms.Text = "Bonjour"
        Using answers As New Dialogs()
            form.ButtonSend.PerformClick()
            Assert.StartsWith("Erreur : ", answers.Messages.Single())
        End Using
        ' Neither failed attempt reached the outbox or raised the month's count.
        Assert.Empty(Outbox())
        Assert.Equal("0", Utils.ReadIniFile(Box.Folder("sms") & "sms.ini", Utils.GetDateInfo_YM(), "NBRE", "0"))
    End Sub

    <Fact>
    Public Sub SeveralNumbersAreSentOneByOneAndTheResultsOpened()
        Dim form = OpenSms()
        form.CheckBoxSmsMultiples.Checked = True
        ' The empty line is counted too, hence "3 sms". Results are keyed 0 to 2 by line, and only
        ' the valid number is sent.
        form.TextBoxMultiplesNum.Lines = {"06 12 34 56 78", "", "12"}
        form.TextBoxSms.Text = "Promo"
        Using answers As New Dialogs(MsgBoxResult.Yes)
            form.ButtonSend.PerformClick()
            Assert.Equal({"Vous allez envoyer 3 sms, OK ?"}, answers.Messages)
        End Using
        Assert.Equal({"0612345678" & vbTab & "ValbeVex CRM" & vbTab & "Promo"}, Outbox())
        ' The results file is the one thing the desktop opener is given, and it is read as an ini
        ' file.
        Dim results = Box.Opened().Single()
        Assert.Equal("06 12 34 56 78,OK", Utils.ReadIniFile(results, "RESULT", "0", ""))
        Assert.Equal(",Erreur : pas de numéro", Utils.ReadIniFile(results, "RESULT", "1", ""))
        Assert.Equal("12,Erreur : Numero invalide : 012", Utils.ReadIniFile(results, "RESULT", "2", ""))
    End Sub

    <Fact>
    Public Sub TemplatesFillTheTextTheCounterFollowsAndNoNumberSendsNothing()
        Dim modeles = Box.Folder("sms") & "actions_sms.txt"
        File.WriteAllLines(modeles, {"Nous vous confirmons votre rdv.", "Votre commande est partie."})
        Box.SetOption("TextBoxSmsModele", modeles)
        Dim form = OpenSms()
        ' Send is disabled while the text is empty, and choosing a template enables it.
        Assert.False(form.ButtonSend.Enabled)
        form.ComboBoxSmsModeles.SelectedIndex = 1
        Assert.Equal("Votre commande est partie.", form.TextBoxSms.Text)
        ' "Votre commande est partie." is 26 characters long: 5 + 1 + 8 + 1 + 3 + 1 + 7.
        Assert.Equal("26", form.LabelCount.Text)
        Assert.True(form.ButtonSend.Enabled)
        form.ButtonEditParams.PerformClick()
        Assert.Equal({modeles}, Box.Opened())
        ' With the number cleared, the send stops at an error and nothing reaches the outbox.
        form.TextBoxNumTel.Text = ""
        Using answers As New Dialogs()
            form.ButtonSend.PerformClick()
            Assert.Equal({"Erreur : pas de numéro"}, answers.Messages)
        End Using
        Assert.Empty(Outbox())
    End Sub

    <Fact>
    Public Sub WithoutATemplatesFileTheEditButtonSaysSo()
        Dim form = OpenSms()
        Using answers As New Dialogs()
            form.ButtonEditParams.PerformClick()
            Assert.Equal({"Vous devez définir un fichier contenant les modeles de Sms dans les options."}, answers.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSaysTheVersionIsCurrentOrOpensTheSetup()
        ' A version file equal to LOCALVERSION means the copy is current. The larger "20240101"
        ' then brings two messages, and the Yes answer opens setup.zip under the update URL.
        File.WriteAllText(Services & "version.txt", Utils.LOCALVERSION)
        Using answers As New Dialogs()
            Utils.CheckForNewVersion()
            Assert.Equal({"Vous avez la dernière version disponible."}, answers.Messages)
        End Using
        File.WriteAllText(Services & "version.txt", "20240101")
        Using answers As New Dialogs(MsgBoxResult.Yes)
            Utils.CheckForNewVersion()
            Assert.StartsWith("Version : 20240101 disponible", answers.Messages(0))
            Assert.Equal("Quittez Outlook et lancer le programme d'installation.", answers.Messages(1))
        End Using
        Assert.Equal({Utils.Get_Update_URL() & "setup.zip"}, Box.Opened())
    End Sub

    <Fact>
    Public Sub TheSoftphoneInstallerIsDownloadedAndStarted()
        ' The served file is the softphone program itself, so the downloaded setup can be compared
        ' byte for byte and seen running.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../bin/microsip/microsip.exe"), Services & "microsip.exe")
        Dim form As New FormMain()
        form.Show()
        form.TabChemins.SelectedTab = form.TabPage2
        form.ButtonDownloadSip.PerformClick()
        Dim setup = Utils.DirExe() & "setup_microsip.exe"
        Assert.Equal(File.ReadAllBytes(Services & "microsip.exe"), File.ReadAllBytes(setup))
        Dim started = False
        For i = 1 To 50
            started = Process.GetProcesses().Any(Function(p) p.ProcessName = "microsip")
            If started Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' No sip/microsip.exe exists in this sandbox, so Dispose would not stop the started
        ' program; it is stopped here before the assertion.
        Box.Run(setup, "/exit").WaitForExit()
        Assert.True(started)
    End Sub

    <Fact>
    Public Sub TheLicenceServerRefusesAndTheCopyStaysUnregistered()
        Dim form As New FormMain()
        form.Show()
        ' The licence server refuses this customer; the test expects two messages and the key left
        ' as the unregistered marker.
        form.TextBoxLicenceUser.Text = "Acme SARL"
        Using answers As New Dialogs()
            form.ButtonGetLicence.PerformClick()
            Assert.Contains("Licence refusee", answers.Messages)
            Assert.Contains("Erreur, Licence invalide !" & vbNewLine & "Aucune licence pour ce client.", answers.Messages)
        End Using
        Assert.Equal("**Non Enregistré **", Utils.Get_Licence_KEY())
        Assert.False(Utils.IsRegistered())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
