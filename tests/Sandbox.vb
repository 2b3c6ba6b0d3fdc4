''' <summary>
''' A test's own world: a settings folder (XDG_CONFIG_HOME, never the user's), a new mailbox opened
''' by the Outlook stand-in and handed to the add-in as Startup does, and the add-in's shared state
''' cleared; the desktop's opener (xdg-open, and explorer for folders) only notes what it is given,
''' in Opened. Dispose closes the windows left open and deletes it all.
''' </summary>
Public Class Sandbox
    Implements IDisposable
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "fenvedex-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Outlook As Outlook.Application
    Private ReadOnly Started As New List(Of Process)

    Public Sub New()
        Directory.CreateDirectory(Root)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Root, "config"))
        Dim opener = Path.Combine(Folder("opener"), "xdg-open")
        File.WriteAllText(opener, "#!/bin/sh" & vbLf & "echo ""$@"" >> '" & Path.Combine(Root, "opened.log") & "'" & vbLf)
        File.Copy(opener, Path.Combine(Path.GetDirectoryName(opener), "explorer"))
        Process.Start("chmod", "+x " & opener & " " & Path.Combine(Path.GetDirectoryName(opener), "explorer")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Path.GetDirectoryName(opener) & ":" & Environment.GetEnvironmentVariable("PATH"))
        Outlook = New Outlook.Application(Path.Combine(Root, "mailbox"))
        Utils.mOutlook = Outlook
        Utils.PstFolderContact = Nothing
        Utils.PstFolderCRM = Nothing
        Utils.collContacts = Nothing
        Utils.collContactsPhone = Nothing
        Utils.collContactsNameByPhone = Nothing
        Utils.collContactsFull = Nothing
        Utils.collPhoneBusiness = Nothing
        ThisAddIn._timer = Nothing
    End Sub

    ''' <summary>A folder of the sandbox, created, ending with a separator as the add-in's paths do.</summary>
    Public Function Folder(name As String) As String
        Return Directory.CreateDirectory(Path.Combine(Root, name)).FullName & "/"
    End Function

    ''' <summary>What the desktop's opener was given, waiting a little for it.</summary>
    Public Function Opened(Optional expected As Integer = 1) As String()
        Dim log = Path.Combine(Root, "opened.log")
        For i = 1 To 50
            If File.Exists(log) AndAlso File.ReadAllLines(log).Length >= expected Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(File.Exists(log), File.ReadAllLines(log), {})
    End Function

    ''' <summary>The item of the one item window of that kind that Display opened.</summary>
    Public Function Shown(Of T)() As T
        Return Application.OpenForms.OfType(Of Microsoft.Office.Interop.Outlook.ItemWindow).Select(Function(w) w.Item).OfType(Of T).Single()
    End Function

    ''' <summary>Starts the add-in in the host as a later start does: no first-run questions.</summary>
    Public Function StartHost() As OutlookHost
        SetOption("FIRST_SHELL", Now)
        SetOption("REG", Now)
        Utils.PrintIniFile(Utils.GetIniFile(), "LICENCE", "CHECK_DATE", Now)
        Return OutlookHost.Start(Path.Combine(Root, "mailbox"), GetType(ThisAddIn).Assembly.Location)
    End Function

    ''' <summary>The task pane shown as the host shows it, past the licence check, its contacts reloaded (F5).</summary>
    Public Function ShowPanel() As UserControl1
        SetOption("REG", Now)
        Dim f As New Form With {.Width = 420, .Height = 800}
        f.Controls.Add(ThisAddIn.CustomPanel)
        f.Show()
        ThisAddIn.CustomPanel.TabControlHaut.SelectedIndex = 0
        Ui.Key(ThisAddIn.CustomPanel.ComboBoxContacts, Keys.F5)
        Return ThisAddIn.CustomPanel
    End Function

    ''' <summary>A stand-in program of bin/ (e.g. "webservices/webservices.exe") or at a full path, stopped by Dispose.</summary>
    Public Function Run(program As String, arguments As String) As Process
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../bin", program) & """ " & arguments) With {.UseShellExecute = False})
        Started.Add(p)
        Return p
    End Function

    ''' <summary>
    ''' The web services stand-in on a free port of 127.0.0.1, its folder "services", with the SMS
    ''' account acme/secret; the add-in's server settings point at it.
    ''' </summary>
    Public Function StartServices() As String
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Run("webservices/webservices.exe", port & " acme secret """ & Folder("services") & """")
        Dim url = "http://127.0.0.1:" & port & "/"
        For i = 1 To 100
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch
                Threading.Thread.Sleep(100)
            End Try
        Next
        SetOption("SMS_URL", url)
        SetOption("UPDATE_URL", url & "download/crm/")
        SetOption("VENDOR_URL", url)
        SetOption("TextBoxSmsUser", "acme")
        SetOption("TextBoxSmsPass", "secret")
        Return Folder("services")
    End Function

    ''' <summary>The softphone stand-in copied into the folder "sip", the options pointing at it.</summary>
    Public Function InstallSoftphone() As String
        Dim sip = Folder("sip")
        For Each f In {"microsip.exe", "microsip.exe.config"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../bin/microsip", f), sip & f)
        Next
        SetOption("TextBoxSipExe", sip & "microsip.exe")
        SetOption("TextBoxSipExeCall", sip & "microsip.exe")
        Return sip
    End Function

    ''' <summary>The [CALLS] values of the softphone's microsip.ini, waiting a little for the count.</summary>
    Public Function Calls(Optional expected As Integer = 1) As String()
        Dim ini = Path.Combine(Root, "sip", "microsip.ini")
        Dim found As String() = {}
        For i = 1 To 100
            If File.Exists(ini) Then found = File.ReadAllLines(ini).SkipWhile(Function(l) l <> "[CALLS]").Skip(1).TakeWhile(Function(l) Not l.StartsWith("[")).Select(Function(l) l.Split("="c)(1)).ToArray()
            If found.Length >= expected Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return found
    End Function

    ''' <summary>Writes an option of FenveDex.ini, as the options dialog saves it.</summary>
    Public Sub SetOption(key As String, value As String)
        Utils.PrintIniFile(Utils.GetIniFile(), "OPTIONS", key, value)
    End Sub

    ''' <summary>Points a folder option at a folder of the sandbox as the options dialog writes it: "<base>/tel\".</summary>
    Public Sub SetFolderOption(key As String, name As String)
        SetOption(key, Folder(name).TrimEnd("/"c) & "\")
    End Sub

    Public Function AddContact(fullName As String, email As String, company As String, phone As String, Optional mobile As String = "") As Outlook.ContactItem
        Dim c As Outlook.ContactItem = Outlook.Session.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderContacts).Items.Add()
        c.FullName = fullName
        c.Email1Address = email
        c.CompanyName = company
        c.BusinessTelephoneNumber = phone
        c.MobileTelephoneNumber = mobile
        c.Save()
        Return c
    End Function

    Public Function AddMail(subject As String, from As String, Optional body As String = "", Optional attachment As String = Nothing) As Outlook.MailItem
        Dim m As Outlook.MailItem = Outlook.Session.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderInbox).Items.Add()
        m.Subject = subject
        m.SenderEmailAddress = from
        m.Body = body
        m.ReceivedTime = Now
        m.Save()
        If attachment IsNot Nothing Then
            File.WriteAllText(Path.Combine(Folder("mailbox/Inbox/" & m.EntryID & ".files"), attachment), "contenu de " & attachment)
        End If
        Return m
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p In Started
            If Not p.HasExited Then p.Kill()
        Next
        If File.Exists(Path.Combine(Root, "sip", "microsip.exe")) Then Run(Path.Combine(Root, "sip", "microsip.exe"), "/exit").WaitForExit()
        ThisAddIn.CustomPanel.Parent = Nothing
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Try
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub
End Class
