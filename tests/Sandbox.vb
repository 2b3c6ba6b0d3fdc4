''' <summary>
''' A test's own world: a settings folder (XDG_CONFIG_HOME, never the user's), a new mailbox opened
''' by the Outlook stand-in and handed to the add-in as Startup does, and the add-in's shared state
''' cleared. Dispose closes the windows left open and deletes it all.
''' </summary>
Public Class Sandbox
    Implements IDisposable
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "fenvedex-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Outlook As Outlook.Application

    Public Sub New()
        Directory.CreateDirectory(Root)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Root, "config"))
        Outlook = New Outlook.Application(Path.Combine(Root, "mailbox"))
        Utils.mOutlook = Outlook
        Utils.PstFolderContact = Nothing
        Utils.PstFolderCRM = Nothing
        Utils.collContacts = Nothing
        Utils.collContactsPhone = Nothing
        Utils.collContactsNameByPhone = Nothing
        Utils.collContactsFull = Nothing
        Utils.collPhone_1 = Nothing
        Utils.mFormDebug = Nothing
        ThisAddIn._timer = Nothing
    End Sub

    ''' <summary>A folder of the sandbox, created, ending with a separator as the add-in's paths do.</summary>
    Public Function Folder(name As String) As String
        Return Directory.CreateDirectory(Path.Combine(Root, name)).FullName & "/"
    End Function

    ''' <summary>Writes an option of FenveDex.ini, as the options dialog saves it.</summary>
    Public Sub SetOption(key As String, value As String)
        Utils.PrintIniFile(Utils.GetIniFile(), "OPTIONS", key, value)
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

    Public Function AddMail(subject As String, from As String, Optional body As String = "") As Outlook.MailItem
        Dim m As Outlook.MailItem = Outlook.Session.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderInbox).Items.Add()
        m.Subject = subject
        m.SenderEmailAddress = from
        m.Body = body
        m.ReceivedTime = Now
        m.Save()
        Return m
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Try
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub
End Class
