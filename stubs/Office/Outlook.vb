' Stand-in for the Outlook object model (Microsoft.Office.Interop.Outlook), over a mailbox folder
' on disk: each Outlook folder is a directory, each item a text file (*.item) of "Name: value"
' lines, a blank line, then the body; an item's attachments are the files of <item>.files\.
Imports System.Reflection
Imports System.Text

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
        olAppointmentItem = 1
        olContactItem = 2
        olTaskItem = 3
    End Enum

    Public Enum OlObjectClass
        olFolder = 2
        olAppointment = 26
        olContact = 40
        olMail = 43
        olTask = 48
    End Enum

    Public Enum OlDefaultFolders
        olFolderSentMail = 5
        olFolderInbox = 6
        olFolderCalendar = 9
        olFolderContacts = 10
        olFolderTasks = 13
        olFolderDrafts = 16
    End Enum

    Public Enum OlSaveAsType
        olTXT = 0
        olRTF = 1
        olTemplate = 2
        olMSG = 3
    End Enum

    Public Enum OlBodyFormat
        olFormatUnspecified = 0
        olFormatPlain = 1
        olFormatHTML = 2
        olFormatRichText = 3
    End Enum

    Public Enum OlFolderDisplayMode
        olFolderDisplayNormal = 0
    End Enum

    Public Enum OlSearchScope
        olSearchScopeCurrentFolder = 0
        olSearchScopeAllFolders = 1
    End Enum

    Public Enum OlPane
        olOutlookBar = 1
        olFolderList = 2
        olPreview = 3
        olNavigationPane = 4
    End Enum

    Public Enum OlAddressEntryUserType
        olExchangeUserAddressEntry = 0
        olExchangeRemoteUserAddressEntry = 5
        olSmtpAddressEntry = 30
    End Enum

    Public Enum OlContextMenu
        olItemContextMenu = 0
    End Enum

    Public Class Application
        Friend ReadOnly Root As String
        Public ReadOnly Property Session As [NameSpace]
        Public ReadOnly Property Explorers As New Explorers(Me)
        Public ReadOnly Property Inspectors As New Inspectors
        ''' <summary>The inspector of the item window that has the focus, if any.</summary>
        Public Property ActiveInspector As Inspector
        Public ReadOnly Property CommandBars As Object = Nothing
        ''' <summary>An item or a folder was added, moved or deleted.</summary>
        Public Event MailboxChanged As EventHandler

        Friend Sub OnMailboxChanged()
            RaiseEvent MailboxChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Opens (and creates if new) the mailbox in this directory.</summary>
        Public Sub New(mailbox As String)
            Root = Path.GetFullPath(mailbox)
            For Each f In {"Inbox", "Contacts", "Tasks", "Calendar", "Sent Items"}
                Directory.CreateDirectory(Path.Combine(Root, f))
            Next
            Session = New [NameSpace](Me)
        End Sub

        ''' <summary>
        ''' The type argument is ignored and the single session is returned, while Outlook accepts
        ''' only "MAPI".
        ''' </summary>
        Public Function GetNamespace(type As String) As [NameSpace]
            Return Session
        End Function

        Public Function ActiveExplorer() As Explorer
            ' With no explorer open, one is created on the Inbox, and the first explorer is always
            ' returned. Outlook gives Nothing when no explorer is open and otherwise the topmost
            ' one.
            If Explorers.Count = 0 Then Explorers.Add(Session.GetDefaultFolder(OlDefaultFolders.olFolderInbox))
            Return Explorers(1)
        End Function

        Public Function ActiveWindow() As Object
            If ActiveInspector IsNot Nothing Then Return ActiveInspector
            Return ActiveExplorer()
        End Function

        Public Function CreateItem(type As OlItemType) As Object
            Return OutlookItem.Create(type, Me)
        End Function

        Public Function CreateItemFromTemplate(templatePath As String, Optional inFolder As Object = Nothing) As Object
            Dim item = OutlookItem.Load(templatePath, Me)
            item.File = Nothing
            item.ParentFolder = inFolder
            Return item
        End Function
    End Class

    Public Class [NameSpace]
        Private ReadOnly App As Application
        Public ReadOnly Property Folders As Folders
        ''' <summary>
        ''' The name is the operating-system user name and Address stays Nothing, where Outlook
        ''' gives the profile's own name and address.
        ''' </summary>
        Public ReadOnly Property CurrentUser As New Recipient With {.Name = Environment.UserName}
        Public ReadOnly Property DefaultStore As New Store

        Friend Sub New(app As Application)
            Me.App = app
            Folders = New Folders(app, Nothing, {New Folder(app, app.Root, Nothing)})
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return App
            End Get
        End Property

        Public Function GetDefaultFolder(type As OlDefaultFolders) As Folder
            Dim store As Folder = Folders(1)
            Select Case type
                Case OlDefaultFolders.olFolderInbox : Return store.Folders("Inbox")
                Case OlDefaultFolders.olFolderContacts : Return store.Folders("Contacts")
                Case OlDefaultFolders.olFolderTasks : Return store.Folders("Tasks")
                Case OlDefaultFolders.olFolderCalendar : Return store.Folders("Calendar")
                Case OlDefaultFolders.olFolderSentMail : Return store.Folders("Sent Items")
                ' Every value not listed above, not only olFolderDrafts, gives Drafts, with its
                ' directory created on demand. Outlook returns the matching default folder for
                ' each value.
                Case Else
                    Directory.CreateDirectory(Path.Combine(App.Root, "Drafts"))
                    Return store.Folders("Drafts")
            End Select
        End Function

        ''' <summary>The folder dialog; Nothing when it is cancelled.</summary>
        Public Function PickFolder() As Folder
            Using f As New Form With {.Text = "Sélectionner un dossier", .Width = 360, .Height = 420}
                Dim tree As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
                Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                f.Controls.Add(tree)
                f.Controls.Add(ok)
                f.AcceptButton = ok
                Dim chosen As Folder = Nothing
                AddHandler tree.AfterSelect, Sub() chosen = tree.SelectedNode.Tag
                FolderTree.Fill(tree.Nodes, Folders)
                tree.ExpandAll()
                If f.ShowDialog() <> DialogResult.OK Then Return Nothing
                Return chosen
            End Using
        End Function
    End Class

    Public Class Store
        ''' <summary>
        ''' This is always True, while Outlook reports whether the store is indexed.
        ''' </summary>
        Public ReadOnly Property IsInstantSearchEnabled As Boolean = True
    End Class

    Public Class Recipient
        Public Property Name As String
        Public Property Address As String
    End Class

    Public Class AddressEntry
        Public Property Address As String
        Public Property Name As String
        Public ReadOnly Property AddressEntryUserType As OlAddressEntryUserType = OlAddressEntryUserType.olSmtpAddressEntry

        Public Function GetExchangeUser() As ExchangeUser
            Return Nothing
        End Function
    End Class

    Public Class ExchangeUser
        Public Property PrimarySmtpAddress As String
    End Class

    Public Class Folder
        Friend ReadOnly App As Application
        Friend ReadOnly Dir As String
        Public ReadOnly Property Parent As Object

        Friend Sub New(app As Application, dir As String, parent As Folder)
            Me.App = app
            Me.Dir = dir
            Me.Parent = parent
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Path.GetFileName(Dir)
            End Get
        End Property

        ''' <summary>As Outlook shows it: \\Store\Inbox\CRM.</summary>
        Public ReadOnly Property FolderPath As String
            Get
                If Parent Is Nothing Then Return "\\" & Name
                Return DirectCast(Parent, Folder).FolderPath & "\" & Name
            End Get
        End Property

        Public ReadOnly Property Folders As Folders
            Get
                Return New Folders(App, Me, From d In Directory.GetDirectories(Dir)
                                            Where Not d.EndsWith(".files") Order By d
                                            Select New Folder(App, d, Me))
            End Get
        End Property

        Public ReadOnly Property Items As Items
            Get
                Return New Items(Me, From f In Directory.GetFiles(Dir, "*.item") Order By f
                                     Select OutlookItem.Load(f, App, Me))
            End Get
        End Property

        ''' <summary>Shows the folder's items in a new explorer window.</summary>
        Public Sub Display()
            App.Explorers.Add(Me).Display()
        End Sub

        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is Folder AndAlso DirectCast(obj, Folder).Dir = Dir
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return Dir.GetHashCode()
        End Function
    End Class

    ''' <summary>A collection as Outlook's are: Count, items from 1, For Each.</summary>
    Public Class OutlookList(Of T)
        Implements IEnumerable
        Friend ReadOnly List As New List(Of T)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public Overridable ReadOnly Property Item(index As Object) As T
            Get
                ' An index outside 1 to Count throws ArgumentOutOfRangeException here, where
                ' Outlook raises a COM error.
                Return List(CInt(index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class Folders
        Inherits OutlookList(Of Folder)
        Private ReadOnly App As Application
        Private ReadOnly Owner As Folder

        Friend Sub New(app As Application, owner As Folder, folders As IEnumerable(Of Folder))
            Me.App = app
            Me.Owner = owner
            List.AddRange(folders)
        End Sub

        ''' <summary>By 1-based index or by name; a missing name fails as in Outlook.</summary>
        Default Public Overrides ReadOnly Property Item(index As Object) As Folder
            Get
                If TypeOf index Is String Then
                    Dim f = List.FirstOrDefault(Function(x) String.Equals(x.Name, index, StringComparison.OrdinalIgnoreCase))
                    If f Is Nothing Then Throw New COMException("Le dossier """ & index & """ est introuvable.")
                    Return f
                End If
                Return List(CInt(index) - 1)
            End Get
        End Property

        Public Function Add(name As String, Optional type As Object = Nothing) As Folder
            Dim d = Path.Combine(Owner.Dir, name)
            If Directory.Exists(d) Then Throw New COMException("Le dossier """ & name & """ existe déjà.")
            Directory.CreateDirectory(d)
            App.OnMailboxChanged()
            Return New Folder(App, d, Owner)
        End Function
    End Class

    Public Class COMException
        Inherits System.Runtime.InteropServices.COMException
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class Items
        Inherits OutlookList(Of Object)
        Private ReadOnly Owner As Folder

        Friend Sub New(owner As Folder, items As IEnumerable(Of OutlookItem))
            Me.Owner = owner
            List.AddRange(items)
        End Sub

        ''' <summary>A new item of this folder, written by its Save.</summary>
        Public Function Add(Optional type As Object = Nothing) As Object
            ' The kind comes from the folder's name alone, so a contacts folder with another name
            ' gets mail items, while Outlook uses the folder's default item type. A message class
            ' string, which Outlook's Add also accepts, does not convert to OlItemType here.
            If type Is Nothing Then
                Select Case Owner.Name
                    Case "Contacts" : type = OlItemType.olContactItem
                    Case "Tasks" : type = OlItemType.olTaskItem
                    Case "Calendar" : type = OlItemType.olAppointmentItem
                    Case Else : type = OlItemType.olMailItem
                End Select
            End If
            Dim it = OutlookItem.Create(CType(type, OlItemType), Owner.App)
            it.ParentFolder = Owner
            Return it
        End Function

        ''' <summary>Filters of the form "[Property] = 'value'", compared without case.</summary>
        Public Function Find(filter As String) As Object
            ' Only a single "[Property] = 'value'" test is understood. Anything else Outlook's
            ' Find takes, such as AND, OR, other operators or DASL, throws ArgumentException, and
            ' a name that is not a property of the item never matches.
            Dim m = RegularExpressions.Regex.Match(filter, "^\s*\[(\w+)\]\s*=\s*'((?:[^']|'')*)'\s*$")
            If Not m.Success Then Throw New ArgumentException("Condition non valide : " & filter)
            Dim value = m.Groups(2).Value.Replace("''", "'")
            For Each it In List
                Dim p = it.GetType().GetProperty(m.Groups(1).Value)
                If p IsNot Nothing AndAlso String.Equals(CStr(p.GetValue(it)), value, StringComparison.OrdinalIgnoreCase) Then Return it
            Next
            Return Nothing
        End Function
    End Class

    ''' <summary>What every item shares: its file, its fields, Save, Copy, Move, Delete, SaveAs, Display.</summary>
    Public MustInherit Class OutlookItem
        Friend File As String
        Friend ParentFolder As Folder
        Private Shared Saved As Integer
        Friend App As Application
        Public Property Subject As String = ""
        Public Property Categories As String = ""
        Public Property Companies As String = ""
        Public Property Body As String = ""
        Public MustOverride ReadOnly Property [Class] As OlObjectClass
        Protected MustOverride ReadOnly Property MessageClass As String

        Public ReadOnly Property EntryID As String
            Get
                Return If(File Is Nothing, "", Path.GetFileNameWithoutExtension(File))
            End Get
        End Property

        Public ReadOnly Property Parent As Object
            Get
                Return ParentFolder
            End Get
        End Property

        Public ReadOnly Property Attachments As Attachments
            Get
                Return New Attachments(If(File Is Nothing, Nothing, Path.ChangeExtension(File, ".files")))
            End Get
        End Property

        Friend Shared Function Create(type As OlItemType, app As Application) As OutlookItem
            Dim it As OutlookItem
            Select Case type
                Case OlItemType.olContactItem : it = New ContactItem
                Case OlItemType.olTaskItem : it = New TaskItem
                Case OlItemType.olAppointmentItem : it = New AppointmentItem
                ' Any other type, such as a note, becomes a MailItem here, where Outlook creates
                ' that kind of item.
                Case Else : it = New MailItem
            End Select
            it.App = app
            Return it
        End Function

        Private Function Fields() As IEnumerable(Of PropertyInfo)
            Return From p In Me.GetType().GetProperties()
                   Where p.CanWrite AndAlso p.Name <> "Body" AndAlso p.GetIndexParameters().Length = 0
        End Function

        ''' <summary>The item's text: "Name: value" lines (line breaks as \n), a blank line, the body.</summary>
        Public Function ToText() As String
            Dim sb As New StringBuilder("MessageClass: " & MessageClass & vbCrLf)
            For Each p In Fields()
                Dim v = p.GetValue(Me)
                If v Is Nothing OrElse v.Equals("") OrElse (TypeOf v Is Date AndAlso CDate(v) = Date.MinValue) Then Continue For
                If TypeOf v Is Date Then v = CDate(v).ToString("yyyy-MM-dd HH:mm:ss")
                sb.Append(p.Name & ": " & CStr(v).Replace("\", "\\").Replace(vbCr, "").Replace(vbLf, "\n") & vbCrLf)
            Next
            Return sb.Append(vbCrLf).Append(Body).ToString()
        End Function

        Friend Shared Function Load(file As String, app As Application, Optional folder As Folder = Nothing) As OutlookItem
            Dim text = IO.File.ReadAllText(file).Replace(vbCrLf, vbLf)
            Dim split = text.IndexOf(vbLf & vbLf)
            Dim head = If(split < 0, text, text.Substring(0, split))
            Dim it As OutlookItem = Nothing
            For Each line In head.Split(CChar(vbLf))
                Dim i = line.IndexOf(": ")
                If i < 0 Then Continue For
                Dim name = line.Substring(0, i), value = line.Substring(i + 2)
                If name = "MessageClass" Then
                    it = Create(If(value = "IPM.Contact", OlItemType.olContactItem, If(value = "IPM.Task", OlItemType.olTaskItem,
                                If(value = "IPM.Appointment", OlItemType.olAppointmentItem, OlItemType.olMailItem))), app)
                    Continue For
                End If
                If it Is Nothing Then it = Create(OlItemType.olMailItem, app)
                Dim p = it.GetType().GetProperty(name)
                If p Is Nothing OrElse Not p.CanWrite Then Continue For
                value = RegularExpressions.Regex.Replace(value, "\\(.)", Function(m) If(m.Groups(1).Value = "n", vbCrLf, m.Groups(1).Value))
                p.SetValue(it, If(p.PropertyType Is GetType(String), CObj(value), If(p.PropertyType.IsEnum, [Enum].Parse(p.PropertyType, value), Conversion.CTypeDynamic(value, p.PropertyType))))
            Next
            If it Is Nothing Then it = Create(OlItemType.olMailItem, app)
            it.Body = If(split < 0, "", text.Substring(split + 2).Replace(vbLf, vbCrLf))
            it.File = file
            it.ParentFolder = folder
            Return it
        End Function

        ''' <summary>Writes the item into its folder (the default folder of its kind for a new one).</summary>
        Public Sub Save()
            If File Is Nothing Then
                If ParentFolder Is Nothing Then ParentFolder = App.Session.GetDefaultFolder(DefaultFolder)
                File = Path.Combine(ParentFolder.Dir, Now.ToString("yyyyMMddHHmmssfffffff") & "-" & Threading.Interlocked.Increment(Saved).ToString("D6") & ".item")
            End If
            IO.File.WriteAllText(File, ToText())
            App.OnMailboxChanged()
        End Sub

        Protected Overridable ReadOnly Property DefaultFolder As OlDefaultFolders
            Get
                Return OlDefaultFolders.olFolderDrafts
            End Get
        End Property

        ''' <summary>Writes the item to a file (.oft template, .msg) in the same format.</summary>
        Public Sub SaveAs(path As String, Optional type As Object = Nothing)
            ' The type argument is ignored, so every format is written as this stub's text.
            ' Outlook writes a real .msg, .oft, text, RTF or HTML file.
            IO.File.WriteAllText(path, ToText())
        End Sub

        Public Function Copy() As Object
            Dim it = Load(File, App, ParentFolder)
            it.File = Nothing
            it.Save()
            CopyAttachments(File, it.File)
            Return it
        End Function

        Public Function Move(destination As Folder) As Object
            Dim target = IO.Path.Combine(destination.Dir, IO.Path.GetFileName(File))
            IO.File.Move(File, target)
            Dim att = IO.Path.ChangeExtension(File, ".files")
            If Directory.Exists(att) Then Directory.Move(att, IO.Path.ChangeExtension(target, ".files"))
            File = target
            ParentFolder = destination
            App.OnMailboxChanged()
            Return Me
        End Function

        ''' <summary>
        ''' The item and its attachments are removed from disk at once, whereas Outlook first moves
        ''' a deleted item to Deleted Items.
        ''' </summary>
        Public Sub Delete()
            Dim att = IO.Path.ChangeExtension(File, ".files")
            If Directory.Exists(att) Then Directory.Delete(att, True)
            IO.File.Delete(File)
            App.OnMailboxChanged()
        End Sub

        Friend Shared Sub CopyAttachments(source As String, target As String)
            Dim att = IO.Path.ChangeExtension(source, ".files")
            If Not Directory.Exists(att) Then Exit Sub
            Dim dest = Directory.CreateDirectory(IO.Path.ChangeExtension(target, ".files")).FullName
            For Each f In Directory.GetFiles(att)
                IO.File.Copy(f, IO.Path.Combine(dest, IO.Path.GetFileName(f)))
            Next
        End Sub

        Public Function GetInspector() As Inspector
            Return New Inspector With {.CurrentItem = Me, .App = App}
        End Function

        ''' <summary>Shows the item's fields in a window, modal with True.</summary>
        Public Sub Display(Optional modal As Object = False)
            Dim w As New ItemWindow(Me)
            If CBool(modal) Then w.ShowDialog() Else w.Show()
        End Sub

        ''' <summary>
        ''' The body is empty, so nothing is saved or discarded and saveMode is ignored. Outlook
        ''' closes the item's window and saves or discards according to saveMode.
        ''' </summary>
        Public Sub Close(Optional saveMode As Object = Nothing)
        End Sub
    End Class

    Public Class MailItem
        Inherits OutlookItem
        Public Property [To] As String = ""
        Public Property CC As String = ""
        Public Property SenderEmailAddress As String = ""
        Public Property SenderName As String = ""
        Public Property ReceivedTime As Date
        Public Property SentOn As Date
        Public Property HTMLBody As String = ""
        Public Property BodyFormat As OlBodyFormat = OlBodyFormat.olFormatPlain

        Public Overrides ReadOnly Property [Class] As OlObjectClass = OlObjectClass.olMail
        Protected Overrides ReadOnly Property MessageClass As String = "IPM.Note"

        Public ReadOnly Property Sender As AddressEntry
            Get
                If SenderEmailAddress = "" Then Return Nothing
                Return New AddressEntry With {.Address = SenderEmailAddress, .Name = SenderName}
            End Get
        End Property

        ''' <summary>
        ''' This is rebuilt from the To and CC text on each read and has no Count, 1-based index or
        ''' Add as Outlook's Recipients has. Each Name is the address itself rather than a resolved
        ''' display name.
        ''' </summary>
        Public ReadOnly Property Recipients As IEnumerable(Of Recipient)
            Get
                Return From a In (Me.To & ";" & CC).Split(";"c) Where a.Trim() <> "" Select New Recipient With {.Address = a.Trim(), .Name = a.Trim()}
            End Get
        End Property

        ''' <summary>A reply to the sender, not yet saved.</summary>
        Public Function Reply() As MailItem
            ' Outlook quotes the original under a header of sender, date and subject, while here
            ' only a rule precedes the original body.
            Return New MailItem With {.App = App, .To = SenderEmailAddress, .Subject = "RE: " & Subject,
                .HTMLBody = "<hr>" & If(HTMLBody <> "", HTMLBody, Body), .BodyFormat = OlBodyFormat.olFormatHTML}
        End Function

        ''' <summary>Sends: the mail goes into Sent Items, from the current user.</summary>
        Public Sub Send()
            ' Nothing is transmitted: the mail is only stored in Sent Items and SenderEmailAddress
            ' is left unchanged. Outlook sends the mail and fills in the sending account.
            Dim sent = App.Session.GetDefaultFolder(OlDefaultFolders.olFolderSentMail)
            SenderName = App.Session.CurrentUser.Name
            SentOn = Now
            If File Is Nothing Then
                ParentFolder = sent
                Save()
            Else
                Save()
                Move(sent)
            End If
        End Sub
    End Class

    Public Class ContactItem
        Inherits OutlookItem
        ''' <summary>
        ''' These three names are stored independently here. Outlook keeps them in step, splitting a
        ''' FullName into first and last names and rebuilding it from them.
        ''' </summary>
        Public Property FullName As String = ""
        Public Property FirstName As String = ""
        Public Property LastName As String = ""
        Public Property CompanyName As String = ""
        Public Property Email1Address As String = ""
        Public Property Email2Address As String = ""
        Public Property BusinessTelephoneNumber As String = ""
        Public Property Business2TelephoneNumber As String = ""
        Public Property HomeTelephoneNumber As String = ""
        Public Property Home2TelephoneNumber As String = ""
        Public Property MobileTelephoneNumber As String = ""
        ''' <summary>
        ''' HomeAddress is not built from its street, city and postal code parts, which Outlook
        ''' keeps in step with it.
        ''' </summary>
        Public Property HomeAddress As String = ""
        Public Property HomeAddressStreet As String = ""
        Public Property HomeAddressCity As String = ""
        Public Property HomeAddressPostalCode As String = ""
        Public Property ConversationID As String = ""

        Public Overrides ReadOnly Property [Class] As OlObjectClass = OlObjectClass.olContact
        Protected Overrides ReadOnly Property MessageClass As String = "IPM.Contact"

        Protected Overrides ReadOnly Property DefaultFolder As OlDefaultFolders
            Get
                Return OlDefaultFolders.olFolderContacts
            End Get
        End Property

        Public ReadOnly Property HasPicture As Boolean
            Get
                Return Attachments.Cast(Of Attachment).Any(Function(a) a.FileName.ToLower() = "contactpicture.jpg")
            End Get
        End Property
    End Class

    Public Class TaskItem
        Inherits OutlookItem
        Public Property StartDate As Date
        Public Property DueDate As Date
        Public Property ReminderSet As Boolean
        Public Property ReminderTime As Date

        Public Overrides ReadOnly Property [Class] As OlObjectClass = OlObjectClass.olTask
        Protected Overrides ReadOnly Property MessageClass As String = "IPM.Task"

        Protected Overrides ReadOnly Property DefaultFolder As OlDefaultFolders
            Get
                Return OlDefaultFolders.olFolderTasks
            End Get
        End Property
    End Class

    Public Class AppointmentItem
        Inherits OutlookItem
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Location As String = ""

        Public Overrides ReadOnly Property [Class] As OlObjectClass = OlObjectClass.olAppointment
        Protected Overrides ReadOnly Property MessageClass As String = "IPM.Appointment"

        Protected Overrides ReadOnly Property DefaultFolder As OlDefaultFolders
            Get
                Return OlDefaultFolders.olFolderCalendar
            End Get
        End Property
    End Class

    Public Class Attachment
        Friend Source As String

        Public ReadOnly Property FileName As String
            Get
                Return Path.GetFileName(Source)
            End Get
        End Property

        Public Sub SaveAsFile(path As String)
            IO.File.Copy(Source, path, True)
        End Sub
    End Class

    Public Class Attachments
        Inherits OutlookList(Of Attachment)

        Friend Sub New(dir As String)
            If dir IsNot Nothing AndAlso Directory.Exists(dir) Then
                List.AddRange(From f In Directory.GetFiles(dir) Order By f Select New Attachment With {.Source = f})
            End If
        End Sub
    End Class

    Public Class Explorers
        Inherits OutlookList(Of Explorer)
        Private ReadOnly App As Application

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Public Function Add(folder As Object, Optional displayMode As Object = Nothing) As Explorer
            Dim e As New Explorer(App) With {.CurrentFolder = folder}
            List.Add(e)
            Return e
        End Function
    End Class

    ''' <summary>A folder view: its items (or a search's), the selection and the reading pane's selected text.</summary>
    Public Class Explorer
        Friend ReadOnly App As Application
        Private Folder_ As Folder
        Public ReadOnly Property Selection As New Selection
        Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars
        ''' <summary>The text selected in the reading pane.</summary>
        Public Property SelectedText As String = ""
        ''' <summary>The items a Search found, Nothing when the view shows its folder.</summary>
        Public Property SearchResults As List(Of Object)
        Public Property Window As Form
        Public Event Changed As EventHandler

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        ''' <summary>The folder shown; setting it shows that folder's items.</summary>
        Public Property CurrentFolder As Folder
            Get
                Return Folder_
            End Get
            Set(value As Folder)
                Folder_ = value
                SearchResults = Nothing
                RaiseChanged()
            End Set
        End Property

        Friend Sub RaiseChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub Display()
            If Window Is Nothing Then Window = New ExplorerWindow(Me)
            Window.Show()
        End Sub

        ''' <summary>Instant search: from:("a") OR to:("a") OR cc:("a") over every folder of the store.</summary>
        Public Sub Search(query As String, scope As OlSearchScope)
            ' Only from:, to: and cc: terms with a quoted value are read. Any other words or
            ' operators are ignored, and matching terms are always joined by OR. The scope
            ' argument is ignored, so the current-folder scope also searches every folder. Results
            ' are ready at once here, unlike Outlook's search, which completes in the background.
            Dim addresses = From m As RegularExpressions.Match In RegularExpressions.Regex.Matches(query, "(from|to|cc):\(""([^""]*)""\)")
                            Select Field = m.Groups(1).Value, Address = m.Groups(2).Value.ToLower()
            SearchResults = New List(Of Object)
            For Each f In AllFolders(App.Session.Folders(1))
                For Each it In f.Items
                    Dim m = TryCast(it, MailItem)
                    If m Is Nothing Then Continue For
                    If addresses.Any(Function(a) (a.Field = "from" AndAlso m.SenderEmailAddress.ToLower() = a.Address) OrElse
                        (a.Field = "to" AndAlso m.To.ToLower().Contains(a.Address)) OrElse (a.Field = "cc" AndAlso m.CC.ToLower().Contains(a.Address))) Then SearchResults.Add(m)
                Next
            Next
            RaiseChanged()
        End Sub

        Friend Shared Function AllFolders(f As Folder) As IEnumerable(Of Folder)
            Return {f}.Concat(f.Folders.Cast(Of Folder).SelectMany(Function(s) AllFolders(s)))
        End Function

        ''' <summary>
        ''' The body is empty, so no pane is shown or hidden, unlike Outlook.
        ''' </summary>
        Public Sub ShowPane(pane As OlPane, visible As Boolean)
        End Sub

        Public Sub Close()
            If Window IsNot Nothing Then Window.Close()
        End Sub
    End Class

    Public Class Selection
        Inherits OutlookList(Of Object)

        ''' <summary>1-based; Nothing past the end.</summary>
        Default Public Overrides ReadOnly Property Item(index As Object) As Object
            Get
                ' Outlook raises an error for such an index instead of giving Nothing.
                Dim i = CInt(index)
                Return If(i >= 1 AndAlso i <= List.Count, List(i - 1), Nothing)
            End Get
        End Property

        ''' <summary>Sets the selected items (the explorer window and tests do).</summary>
        Public Sub SetItems(items As IEnumerable(Of Object))
            List.Clear()
            List.AddRange(items)
        End Sub
    End Class

    ''' <summary>
    ''' This class is empty, with no Count, items or NewInspector event as Outlook's Inspectors has,
    ''' so opened item windows are not tracked.
    ''' </summary>
    Public Class Inspectors
    End Class

    Public Class Inspector
        Friend App As Application
        Public Property CurrentItem As Object
        Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars

        ''' <summary>The editor: WordEditor.Application.Selection.Range.Text is the reading pane's selected text.</summary>
        Public ReadOnly Property WordEditor As WordEditor
            Get
                ' One object stands in for Word's application, selection and range, and a new one
                ' is made on each read. Outlook gives the item's Word document.
                Return New WordEditor With {.Owner = App}
            End Get
        End Property
    End Class

    Public Class WordEditor
        Friend Owner As Application

        Public ReadOnly Property Application As WordEditor
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Selection As WordEditor
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Range As WordEditor
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Text As String
            Get
                ' The text is the active explorer's reading-pane selection, not a selection in
                ' this inspector's item, so every inspector reports the same text.
                Return Owner.ActiveExplorer().SelectedText
            End Get
        End Property
    End Class

    Public Class Search
    End Class
End Namespace
