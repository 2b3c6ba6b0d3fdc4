Option Compare Text
Option Explicit On

Imports System.Drawing
Imports System.IO
Imports System.Net
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Net.NetworkInformation
Module Utils
    ''' <summary>
    ''' Compared as plain text with the &lt;version&gt; value fetched by CheckForNewVersion, so any
    ''' difference, not only a newer value, offers the update; also shown in the wait form caption.
    ''' </summary>
    Public Const LOCALVERSION As String = "20230215"
    ''' <summary>
    ''' Read by getOutlook and HelpDeskCreateTask; nothing in this module assigns it, so it must
    ''' hold the running Outlook application before those helpers are used.
    ''' </summary>
    Public mOutlook As Outlook.Application

    ''' <summary>
    ''' Created by AddDebugMessage when the first message is logged while debugging is on; later
    ''' messages are appended to its text box.
    ''' </summary>
    Public mFormDebug As FormDebug

    Public CurrentContactSel As String
    ''' <summary>
    ''' Set True by LicenceVerif when the trial has run out or the online licence check reports
    ''' status 0; nothing here sets it back to False.
    ''' </summary>
    Public LicenceCritical As Boolean

    ''' <summary>
    ''' Shared wait window: ShowWaitForm creates it when Nothing, HideWaitForm closes it and resets
    ''' it to Nothing, and LoadContactsPhoneNumber and ClasserEmail drive its progress bar directly;
    ''' ClasserEmail calls ShowWaitForm first so the bar exists before it is used.
    ''' </summary>
    Public myFormWait As FormWait
    Public myFormNotes As FormNotes
    Public myFormCallAction As FormCallAction
    Public myFormSms As FormSms
    Public myFormCall As FormCall

    ''' <summary>
    ''' Base file names, without the '.oft' extension, of message templates in the
    ''' Get_PATH_ModelesMsg folder: SendModele builds a mail from the first, EditModeleMsg opens the
    ''' second.
    ''' </summary>
    Public LastMsgModele1 As String
    Public LastMsgModele2 As String

    ''' <summary>
    ''' Contacts folder searched by the lookup, caching and contact-creation helpers; it stays
    ''' Nothing until SetPstContact or LoadContactsPhoneNumber resolves it, and most lookups then
    ''' return Nothing at once.
    ''' </summary>
    Public PstFolderContact As Outlook.Folder
    ''' <summary>
    ''' Parent folder under which ClasserEmail files each mail into a subfolder named after the
    ''' sender's company; resolved by SetPstContact from the Get_Path_PST_CRM setting.
    ''' </summary>
    Public PstFolderCRM As Outlook.Folder
    '
    Public collContacts As Collection
    ''' <summary>
    ''' Maps a cleaned phone number to 'FullName#phone'; AddInCOll without replace keeps the first
    ''' contact per number. The export functions split each value on '#' to get name and number.
    ''' </summary>
    Public collContactsPhone As Collection
    ''' <summary>
    ''' Maps a cleaned phone number to 'FullName#phone#email#company'; EditContactNotesFromTel keeps
    ''' the text before the first '#' as the contact name.
    ''' </summary>
    Public collContactsNameByPhone As Collection
    ''' <summary>
    ''' Filled with Add and no key, so it may hold several lines per contact, one per number and
    ''' email, each 'FullName#phone#email#ConversationID'.
    ''' </summary>
    Public collContactsFull As Collection
    '
    Public collPhoneBusiness As Collection
    ''' <summary>
    ''' With collPhoneBusiness just above, five collections each map an email address (first or
    ''' second) to a cleaned number of one kind; AddInCOll creates them on first use and
    ''' GetContactPhoneFromEmailMemory searches them in declaration order.
    ''' </summary>
    Public collPhoneBusiness2 As Collection
    Public collPhoneHome As Collection
    Public collPhoneHome2 As Collection
    Public collPhoneMobile As Collection

    Public CanCheckBox As Boolean
    ''' <summary>
    ''' Polled by WaitFor, WaitForInteger and CopyFile: when True the waits return early and
    ''' CopyFile closes its files and deletes the partial copy. Nothing in this module sets it.
    ''' </summary>
    Public CancelALL As Boolean

    Public Const Colomn_ValbeVexBox_NAME = 0
    Public Const Colomn_ValbeVexBox_IP = 1
    Public Const Colomn_ValbeVexBox_STATE = 2
    Public Const Colomn_ValbeVexBox_WATTS = 3
    Public Const Colomn_ValbeVexBox_VOLTS = 4
    Public Const Colomn_ValbeVexBox_SERIAL = 7
    Public Const Colomn_ValbeVexBox_ALARM = 8
    Public Const Colomn_ValbeVexBox_ENABLED = 9

    Public Structure mctFileSearchResults
        Dim FileCount As Long
        Dim FileSize As Decimal
        Dim Files() As String
    End Structure


    '   //'* Local structure for the ShellFileOperation....

    Const INVALID_HANDLE_VALUE As Long = -1
    Const MAX_PATH As Long = 260
    ''' <summary>
    ''' Operation codes for SHFILEOPSTRUCT.wFunc; WindowsCopyFile uses FO_COPY.
    ''' </summary>
    Const FO_MOVE As Long = &H1
    Const FO_COPY As Long = &H2
    Const FO_DELETE As Long = &H3
    Const FO_RENAME As Long = &H4

    ' folder operation flags
    Const FOF_MULTIDESTFILES As Long = &H1
    ''' <summary>
    ''' Single-bit flags combined into SHFILEOPSTRUCT.fFlags; since each value is a distinct bit,
    ''' adding them as WindowsCopyFile does gives the same result as a bitwise Or.
    ''' </summary>
    Const FOF_CONFIRMMOUSE As Long = &H2
    Const FOF_SILENT As Long = &H4
    Const FOF_RENAMEONCOLLISION As Long = &H8
    Const FOF_NOCONFIRMATION As Long = &H10
    Const FOF_WANTMAPPINGHANDLE As Long = &H20
    Const FOF_ALLOWUNDO As Long = &H40
    Const FOF_FILESONLY As Long = &H80
    Const FOF_SIMPLEPROGRESS As Long = &H100
    Const FOF_NOCONFIRMMKDIR As Long = &H200
    Const FOF_NOERRORUI As Long = &H400
    Const FOF_NORECURSION As Long = &H1000
    Const FOF_NOCOPYSECURITYATTRIBS As Long = &H800
    Const FOF_NO_CONNECTED_ELEMENTS As Long = &H2000
    Const FOF_WANTNUKEWARNING As Long = &H4000
    Const FOF_NORECURSEREPARSE As Long = &H8000


    Private Const MAXDWORD As Integer = 65535
    Private Const FILE_ATTRIBUTE_ARCHIVE As Integer = 32
    Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = 16
    Private Const FILE_ATTRIBUTE_HIDDEN As Integer = 2
    Private Const FILE_ATTRIBUTE_NORMAL As Integer = 128
    Private Const FILE_ATTRIBUTE_READONLY As Integer = 1
    Private Const FILE_ATTRIBUTE_SYSTEM As Integer = 4
    Private Const FILE_ATTRIBUTE_TEMPORARY As Integer = 256

    ''' <summary>
    ''' Win32 FILETIME layout: two 32-bit halves of a 64-bit count of 100-nanosecond intervals, low
    ''' half first; WIN32_FIND_DATA embeds three of them.
    ''' </summary>
    Public Structure FILETIME
        Dim dwLowDateTime As UInteger
        Dim dwHighDateTime As UInteger
    End Structure


    ''' <summary>
    ''' Selects what InfosNomFichier returns: NomExt the file name with extension, Nom the name
    ''' without extension, Chemin the folder part ending in '\', CheminNom the whole path without
    ''' extension, Ext the extension without its dot.
    ''' </summary>
    Public Enum TypeInfoFichier
        InfoFichier_NomExt = 3
        InfoFichier_Nom = 4
        InfoFichier_Chemin = 5
        InfoFichier_CheminNom = 7
        InfoFichier_Ext = 8
    End Enum

    Private Structure SECURITY_ATTRIBUTES
        Dim nLength As Long
        Dim lpSecurityDescriptor As Long
        Dim bInheritHandle As Long
    End Structure

    ''' <summary>
    ''' Passed by reference to SHFileOperation; pFrom and pTo hold lists of paths that the API
    ''' expects to end with two null characters.
    ''' </summary>
    Private Structure SHFILEOPSTRUCT
        Dim hWnd As Long
        Dim wFunc As Long
        Dim pFrom As String
        Dim pTo As String
        Dim fFlags As Integer
        Dim fAborted As Boolean
        Dim hNameMaps As Long
        Dim sProgress As String
    End Structure

    Private Structure SYSTEMTIME
        Dim wYear As Integer
        Dim wMonth As Integer
        Dim wDayOfWeek As Integer
        Dim wDay As Integer
        Dim wHour As Integer
        Dim wMinute As Integer
        Dim wSecond As Integer
        Dim wMilliSeconds As Integer
    End Structure


    ''' <summary>
    ''' Declare without a charset marshals strings as ANSI, which matches the 'A' entry points named
    ''' in these aliases.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Long, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Long) As Long
    Private Declare Function CreateDirectory Lib "kernel32" Alias "CreateDirectoryA" (ByVal lpPathName As String, ByVal lpSecurityAttributes As SECURITY_ATTRIBUTES) As Long
    Private Declare Function SHFileOperation Lib "shell32" Alias "SHFileOperationA" (ByRef lpFileOp As SHFILEOPSTRUCT) As Long

    ''' <summary>
    ''' CharSet.Unicode binds to the wide FindFirstFileW entry, the form that accepts the '\\?\'
    ''' long-path prefix built by Unlimit255Car; on no match it returns INVALID_HANDLE_VALUE.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="FindFirstFile", CharSet:=CharSet.Unicode)>
    Public Function FindFirstFile(ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As IntPtr
    End Function

    <DllImport("kernel32", EntryPoint:="FindNextFile", CharSet:=CharSet.Unicode)>
    Public Function FindNextFile(ByVal hFindFile As IntPtr, ByRef lpFindFileData As WIN32_FIND_DATA) As Boolean
    End Function

    ''' <summary>
    ''' Releases a search handle opened by FindFirstFile.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="FindClose")>
    Public Function FindClose(ByVal hFindFile As IntPtr) As Boolean
    End Function

    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As IntPtr) As IntPtr
    Private Declare Function GetFileTime Lib "kernel32" (ByVal hFile As UInteger, ByVal lpCreationTime As FILETIME, ByVal lpLastAccessTime As FILETIME, ByVal lpLastWriteTime As FILETIME) As Integer
    Private Declare Function SetFileTime Lib "kernel32" (ByVal hFile As IntPtr, ByVal lpCreationTime As FILETIME, ByVal lpLastAccessTime As FILETIME, ByVal lpLastWriteTime As FILETIME) As Integer
    Private Declare Function FileTimeToLocalFileTime Lib "kernel32" (ByVal lpFileTime As FILETIME, ByVal lpLocalFileTime As FILETIME) As IntPtr
    Private Declare Function FileTimeToSystemTime Lib "kernel32" (ByVal lpFileTime As FILETIME, ByVal lpSystemTime As SYSTEMTIME) As IntPtr
    Private Declare Function SystemTimeToFileTime Lib "kernel32" (ByVal lpSystemTime As SYSTEMTIME, ByVal lpFileTime As FILETIME) As IntPtr
    Private Declare Function LocalFileTimeToFileTime Lib "kernel32" (ByVal lpLocalFileTime As FILETIME, ByVal lpFileTime As FILETIME) As IntPtr
    Private Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As UInteger

    Private Const GENERIC_READ As Integer = &H80000000
    Private Const GENERIC_WRITE As Integer = &H40000000
    Private Const OPEN_EXISTING As Integer = 3
    Private Const FILE_SHARE_READ As Integer = 1
    Private Const FILE_SHARE_WRITE As Integer = 2

    ''' <summary>
    ''' Prefixes a path so the Unicode Win32 file functions accept it beyond MAX_PATH characters,
    ''' choosing the drive or UNC form.
    ''' </summary>
    Public Function Unlimit255Car(ByVal LocalFile As String) As String

        ' Any ':' marks a drive path: 'C:\data\f.txt' becomes '\\?\C:\data\f.txt'.
        If InStr(LocalFile, ":", vbTextCompare) > 0 Then
            Unlimit255Car = "\\?\" & LocalFile
        Else
            ' Without ':' every '\\' is replaced, so '\\srv\share\f.txt' becomes
            ' '\\?\UNC\srv\share\f.txt'; a relative path with neither comes back unchanged.
            Unlimit255Car = Replace(LocalFile, "\\", "\\?\UNC\", , , vbTextCompare)
        End If
    End Function


    ''' <summary>
    ''' Sequential Unicode layout matching the Win32 find structure so FindFirstFile and
    ''' FindNextFile can fill it in place; cFileName is an inline 260-character buffer (MAX_PATH)
    ''' and cAlternate an inline 14-character buffer for the short name.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Public Structure WIN32_FIND_DATA
        Public dwFileAttributes As FileAttributes
        Public ftCreationTime As FILETIME
        Public ftLastAccessTime As FILETIME
        Public ftLastWriteTime As FILETIME
        ''' <summary>
        ''' The file size is nFileSizeHigh * 2^32 + nFileSizeLow; a 5 GiB file reads as high 1, low
        ''' 1073741824.
        ''' </summary>
        Public nFileSizeHigh As UInteger
        Public nFileSizeLow As UInteger
        Public dwReserved0 As UInteger
        Public dwReserved1 As UInteger

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)>
        Public cFileName As String

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=14)>
        Public cAlternate As String
    End Structure


    ''' <summary>
    ''' True when FindFirstFile finds at least one match, so sSource may hold wildcards and a folder
    ''' path also counts as existing.
    ''' </summary>
    Public Function FileExists(ByVal sSource As String) As Boolean
        Dim FindData As WIN32_FIND_DATA
        Dim Handle As Long

        ' ToInt64 keeps the sign, so INVALID_HANDLE_VALUE compares as -1 in both 32-bit and 64-bit
        ' processes.
        Handle = FindFirstFile(sSource, FindData).ToInt64()
        FileExists = Handle <> INVALID_HANDLE_VALUE
        FindClose(New IntPtr(Handle))
    End Function

    ' u_NetworkDrives


    Public Const MAX_ALTERNATE As Integer = 14
    ''' <summary>
    ''' Passed as fForce to WNetCancelConnection2; a non-zero value removes the connection even when
    ''' files on it are open.
    ''' </summary>
    Public Const ForceDisconnect As Integer = 1

    ''' <summary>
    ''' Sequential layout of the Win32 NETRESOURCE structure for WNetAddConnection2; its strings are
    ''' passed as ANSI through the Ansi declaration.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure NETRESOURCE
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        Public lpLocalName As String
        Public lpRemoteName As String
        Public lpComment As String
        Public lpProvider As String
    End Structure


    Public Const RESOURCETYPE_DISK As Long = 1


    ''' <summary>
    ''' Win32 error codes that MapDrive turns into fixed messages; any other code is reported with
    ''' its number only.
    ''' </summary>
    Private Const ERROR_BAD_NETPATH As Long = 53
    Private Const ERROR_NETWORK_ACCESS_DENIED As Long = 65
    Private Const ERROR_INVALID_PASSWORD As Long = 86
    Private Const ERROR_NETWORK_BUSY As Long = 54

    ' Map Drive Function
    ' Returns True if successful, False otherwise 


    Public Function MapDrive(ByVal DriveLetter As String, ByVal UNCPath As String, ByVal strUsername As String, ByVal strPassword As String, ByRef LastErr As String) As Boolean
        Dim nr As NETRESOURCE
        Dim lg As Integer

        If DriveLetter = "" Then
        Else

            ' A new structure leaves scope, usage and display type at zero; only type, local name,
            ' remote name and provider are filled.
            nr = New NETRESOURCE
            nr.lpRemoteName = UNCPath
            nr.lpLocalName = DriveLetter & ":"
            ' Nothing lets the system choose the network provider from the remote name.
            nr.lpProvider = Nothing
            nr.dwType = RESOURCETYPE_DISK

            ' The Win32 signature takes the password before the user name, hence this argument
            ' order.
            lg = WNetAddConnection2(nr, strPassword, strUsername, 0)

            If lg = 0 Then
                MapDrive = True
            Else
                ' Example: a wrong password returns 86 and LastErr gets the invalid-password
                ' message; an unlisted code N gives 'Erreur (N)'.
                Select Case lg

                    Case ERROR_BAD_NETPATH
                        LastErr = "QA4001I Bad path could not connect to Star Directory"
                    Case ERROR_INVALID_PASSWORD
                        LastErr = "QA4002I Invalid password could not connect to Star Directory"
                    Case ERROR_NETWORK_ACCESS_DENIED
                        LastErr = "QA4003I Network access denied could not connect to Star Directory"
                    Case ERROR_NETWORK_BUSY
                        LastErr = "QA4004I Network busy could not connect to Star Directory"
                    Case Else
                        LastErr = "Erreur (" & lg & ")"
                End Select
                MapDrive = False
            End If
        End If

    End Function


    ''' <summary>
    ''' Ansi declaration bound to the 'A' export, so the NETRESOURCE strings and credentials are
    ''' passed as single-byte text.
    ''' </summary>
    Public Declare Ansi Function WNetAddConnection2 Lib "mpr.dll" Alias "WNetAddConnection2A" (ByRef lpNetResource As NETRESOURCE, ByVal lpPassword As String, ByVal lpUserName As String, ByVal dwFlags As Integer) As Integer

    ' Unmap Drive Function
    Public Declare Ansi Function WNetCancelConnection2 Lib "mpr" Alias "WNetCancelConnection2A" (ByVal lpName As String, ByVal dwFlags As Integer, ByVal fForce As Integer) As Integer


    ''' <summary>
    ''' Removes the mapping for DriveLetter plus ':'; flags 0 leaves any remembered profile entry
    ''' alone, and ForceDisconnect drops it even with open files. True only when the API returns 0.
    ''' </summary>
    Function UnMapDrive(ByVal DriveLetter As String) As Boolean
        ' Unmap the Drive Mapping
        ' Returns False if failed

        Dim lg As Integer

        lg = WNetCancelConnection2(DriveLetter & ":", 0, ForceDisconnect)

        If lg = 0 Then
            UnMapDrive = True
        Else
            UnMapDrive = False
        End If

    End Function


    ''' <summary>
    ''' Writes aKey=defValue into aSection of TheIniFile through the IniFile class: load, AddSection
    ''' and AddKey, set the value, then save to the same path. Loading first means the save starts
    ''' from the file's current content. On Error Resume Next hides any failure, such as a missing
    ''' folder or a locked file, and the function always returns the text 'True'.
    ''' </summary>
    Public Function PrintIniFile(ByVal TheIniFile As String, ByVal aSection As String, ByVal aKey As String, ByVal defValue As String) As String
        On Error Resume Next
        Dim IniFile As New IniFile()
        IniFile.Load(TheIniFile, False)
        IniFile.AddSection(aSection).AddKey(aKey).Value = defValue
        IniFile.Save(TheIniFile)

        PrintIniFile = True
        On Error GoTo 0
    End Function


    ''' <summary>
    ''' Returns the stored value of aKey in aSection, or defValue when GetKeyValue gives Nothing.
    ''' The file is loaded from disk on every call, so a value written by PrintIniFile is seen by
    ''' the next read.
    ''' </summary>
    Public Function ReadIniFile(ByVal TheIniFile As String, ByVal aSection As String, ByVal aKey As String, ByVal defValue As String) As String
        On Error Resume Next
        Dim MystringBuilder As New System.Text.StringBuilder(500)

        Dim IniFile As New IniFile()
        IniFile.Load(TheIniFile, False)
        ' If(..., defValue) takes the default only for Nothing; an empty string returned by
        ' GetKeyValue is kept as is.
        MystringBuilder.Append(If(IniFile.GetKeyValue(aSection, aKey), defValue))
        Dim MyEncoder As New System.Text.UTF8Encoding()

        Dim MyBytes() As Byte
        ' Encoding to UTF-8 bytes and decoding them again gives back the same text for well-formed
        ' strings.
        MyBytes = MyEncoder.GetBytes(MystringBuilder.ToString())

        Dim MyValue As String
        MyValue = MyEncoder.GetString(MyBytes)

        Return MyValue

        On Error GoTo 0

    End Function

    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileString" (ByVal lpAppName As String,
           ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder,
           ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Public Function GetPcName() As String
        Return System.Environment.MachineName
    End Function

    ' Fake sleep
    Public Sub WaitForInteger(ByVal dblSecs As Integer)

        On Error Resume Next
        Dim EndTime As DateTime
        EndTime = Now()
        EndTime = EndTime.AddSeconds(1.0 / 86400.0)

        EndTime = EndTime.AddSeconds(dblSecs)


        ' Polls once per second, so the wait ends up to a second after EndTime: dblSecs = 3
        ' returns after about 3 to 4 seconds, or sooner when CancelALL is True.
        Do
            If Now() > EndTime Then
                Exit Do
            End If

            ' Thread.Sleep blocks the calling thread, so a caller on the UI thread gets no repaint
            ' or input handling during the wait.
            System.Threading.Thread.Sleep(1000)

            ' CancelALL is tested after each sleep here, whereas WaitFor tests it before sleeping.
            GestionDoEvents()
            If CancelALL = True Then
                Exit Sub
            End If

        Loop
        On Error GoTo 0
    End Sub

    'Fake sleep for double
    Public Sub WaitFor(ByVal dblSecs As Double)

        On Error Resume Next
        Dim EndTime As DateTime
        EndTime = Now()
        EndTime = EndTime.AddSeconds(1.0 / 86400.0)

        ' Fractional seconds are kept here, but the one-second polling below still stretches the
        ' real wait to whole seconds: 2.5 returns after about 3 seconds.
        EndTime = EndTime.AddSeconds(dblSecs)


        Do
            If Now() > EndTime Then
                Exit Do
            End If

            ' Testing before the sleep ends a cancelled wait without first sleeping another
            ' second.
            If CancelALL = True Then
                Exit Sub
            End If

            System.Threading.Thread.Sleep(1000)

            GestionDoEvents()
        Loop
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Returns the folder of the executing assembly ending in '\', found by scanning Location
    ''' backwards for the last '\' or '/'; many folder settings default to subfolders of it.
    ''' </summary>
    Function DirExe() As String
        Dim dir As String
        Dim i As Integer
        '
        dir = System.Reflection.Assembly.GetExecutingAssembly.Location
        ' Example: 'C:\App\bin\Tool.dll' stops with i on the '\' before 'Tool.dll', giving
        ' 'C:\App\bin\'.
        i = dir.Length - 1
        Do Until dir.Substring(i, 1) Like "[\/]"
            i = i - 1
        Loop
        ' Substring(0, i) drops the separator found and '\' is appended, so a '/' separator also
        ' comes back as '\'.
        dir = dir.Substring(0, i) & "\"

        Return dir
    End Function


    ''' <summary>
    ''' ByRef: the caller's variable gets the trailing '\' too, not only the returned value.
    ''' </summary>
    Function AddAntishlashIfNeed(ByRef aFolder As String) As String

        If Mid(aFolder, Len(aFolder), 1) <> "\" Then aFolder = aFolder & "\"

        Return aFolder
    End Function

    ''' <summary>
    ''' File.Exists returns False for missing, inaccessible or malformed paths and for folders; the
    ''' trap turns any other error into False.
    ''' </summary>
    Function IsFileExist(ByRef aFile As String) As Boolean

        On Error Resume Next

        IsFileExist = System.IO.File.Exists(aFile)

        If Err.Number <> 0 Then IsFileExist = False
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Same pattern for folders: a file path gives False.
    ''' </summary>
    Function IsDirectoryExist(ByRef aFile As String) As Boolean

        On Error Resume Next

        IsDirectoryExist = System.IO.Directory.Exists(aFile)

        If Err.Number <> 0 Then IsDirectoryExist = False
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Opens a web address, document or program. Text containing 'http' anywhere goes straight to
    ''' Process.Start; anything else is started with Params. On Unix a failed start falls back to
    ''' xdg-open. Returns False when an error is still pending at the end.
    ''' </summary>
    Public Function ShellExecuteMitarix(ByVal aFile As String, Optional ByVal Params As String = "", Optional ByVal HidenProcess As Boolean = False) As Boolean

        On Error Resume Next

        ' InStr with vbTextCompare matches 'HTTP' as well, and also any local path that merely
        ' contains those letters.
        If InStr(aFile, "http", vbTextCompare) > 0 Then
            Process.Start(aFile)
        Else

            Dim Proc As New Process()
            Dim procStartInfo As New ProcessStartInfo(aFile)

            procStartInfo.UseShellExecute = False
            If HidenProcess = True Then
                procStartInfo.WindowStyle = ProcessWindowStyle.Minimized
            Else
                procStartInfo.WindowStyle = ProcessWindowStyle.Normal
            End If
            Proc.StartInfo = procStartInfo
            Proc.WaitForExit()
            ' Clearing here means only an error raised by the following start decides the Unix
            ' fallback and the result.
            Err.Clear()
            Process.Start(aFile, Params)

        End If
        ' Mono cannot shell-execute a document or a page: the desktop's opener takes it.
        If Err.Number <> 0 And Environment.OSVersion.Platform = PlatformID.Unix Then
            Err.Clear()
            ' The quoted, slash-converted target is Params when given, else aFile: aFile
            ' 'C:\docs\a b.pdf' with no Params runs xdg-open "C:/docs/a b.pdf", one argument
            ' despite the space.
            Process.Start("xdg-open", """" & Replace(IIf(Params = "", aFile, Trim(Params)), "\", "/") & """")
        End If
        ' Err still holds the last trapped error here, so a failed xdg-open also makes the result
        ' False.
        ShellExecuteMitarix = True
        If Err.Number <> 0 Then ShellExecuteMitarix = False

        On Error GoTo 0
    End Function


    ''' <summary>
    ''' Adds aValue under aKey, creating acoll when it is Nothing; the ByRef parameter passes the
    ''' new collection back to the caller's variable, which is how LoadContactsPhoneNumber gets its
    ''' per-kind collections. Collection keys compare case-insensitively.
    ''' </summary>
    Public Function AddInCOll(ByRef acoll As Collection, ByVal aKey As String, ByRef aValue As String, Optional ByVal replaceItIfExist As Boolean = False) As Boolean
        On Error Resume Next
        If acoll Is Nothing Then acoll = New Collection
        On Error GoTo 0

        ' Replacing removes the old entry first; removing a key that is absent raises an error
        ' that is ignored.
        If replaceItIfExist = True Then
            On Error Resume Next
            acoll.Remove(aKey)
            On Error GoTo 0
        End If

        On Error Resume Next
        ' Without replace, a duplicate key makes Add fail, the first value stays and the function
        ' returns False; adding key '0123456789' twice keeps the first contact's text.
        acoll.Add(aValue, aKey)

        AddInCOll = True
        If Err.Number <> 0 Then AddInCOll = False
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Copies the value stored under aKey into aValue and returns True; for a Nothing collection or
    ''' a missing key it returns False and leaves aValue untouched.
    ''' </summary>
    Public Function KeyExist(ByRef acoll As Collection, ByVal aKey As String, ByRef aValue As String) As Boolean
        If acoll Is Nothing Then Exit Function

        KeyExist = False
        On Error Resume Next
        ' Contains on a string key avoids the error that indexing a missing key would raise.
        If acoll.Contains(aKey) Then
            aValue = acoll(aKey)
            KeyExist = True
        End If
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Lists all files under initial with an explicit stack instead of recursion, so tree depth
    ''' never grows the call stack. Subfolders are pushed after a folder's files are added and
    ''' popped last-in first-out, giving a depth-first walk.
    ''' </summary>
    Function GetallFilesWithSubDir(ByVal initial As String) As List(Of String)
        Dim files As New List(Of String)
        Dim dirs As New Stack(Of String)
        dirs.Push(initial)

        While dirs.Count > 0
            Dim dir = dirs.Pop()
            ' Resume Next keeps an unreadable folder from ending the walk; its files or subfolders
            ' are skipped and the next stacked folder is processed.
            On Error Resume Next
            files.AddRange(Directory.GetFiles(dir, "*.*"))
            For Each d In Directory.GetDirectories(dir)
                dirs.Push(d)
            Next
            On Error GoTo 0
        End While

        Return files
    End Function

    ''' <summary>
    ''' Uses the same stack loop but never pushes a subfolder, so only files directly inside initial
    ''' that match Ext are returned; ProcessGPlugin calls it with '*.csv'.
    ''' </summary>
    Function GetallFiles(ByVal initial As String, Optional ByVal Ext As String = "*.*") As List(Of String)
        Dim files As New List(Of String)
        Dim dirs As New Stack(Of String)
        dirs.Push(initial)

        While dirs.Count > 0
            Dim dir = dirs.Pop()
            On Error Resume Next
            files.AddRange(Directory.GetFiles(dir, Ext))
            On Error GoTo 0
        End While

        Return files
    End Function

    Function GetUserName() As String

        Return My.User.Name

    End Function
    ''' <summary>
    ''' ForAll False returns the current user's Startup folder; True returns the all-users Start
    ''' Menu folder itself.
    ''' </summary>
    Function GetStartFolder(ByVal ForAll As Boolean) As String
        '"Startup" For single user
        Dim pthCommonStartMenu As String
        pthCommonStartMenu = System.Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        If ForAll = True Then
            pthCommonStartMenu = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonStartMenu)
        End If

        Return pthCommonStartMenu

    End Function

    ''' <summary>
    ''' GetProcessesByName includes this process, so UBound &gt; 0 means at least two processes
    ''' share the name: one match gives UBound 0 and False.
    ''' </summary>
    Function PrevInstance() As Boolean

        If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            PrevInstance = True
        Else
            PrevInstance = False
        End If

    End Function

    ''' <summary>
    ''' Digits only, no separators; Get_Licence_Install uses it as the default install stamp.
    ''' </summary>
    Public Function GetDateInfo()
        Return Format(Now, "yyyyMMddhhmmss")
    End Function

    Public Function GetDateInfo_YMD()
        Return Format(Now, "yyyyMMdd")
    End Function

    Public Function GetDateInfo_YM()
        Return Format(Now, "yyyyMM")
    End Function

    ''' <summary>
    ''' IsRegistered compares the numeric value of this encoding of the licence name with the stored
    ''' key.
    ''' </summary>
    Function Encode(ByVal Atext As String) As String
        Return Utils.XOREncDec(Atext)
    End Function


    ''' <summary>
    ''' XORs each UTF-16 code unit of the text with the key character at the same index modulo the
    ''' key length, so the key repeats along the text. XOR with the same key twice restores the
    ''' input, so one function both encodes and decodes; the output can contain control characters.
    ''' </summary>
    Function XOREncDec(ByVal textToScramble As String) As String
        Dim sb As StringBuilder = New StringBuilder(textToScramble.Length)
        Dim key As String
        Dim scrambledChar As Char

        key = "<LICENCE_XOR_KEY>"
        For cnt As Integer = 0 To textToScramble.Length - 1
            ' // %key.Length(); allows the key to be repeated
            scrambledChar = ChrW(AscW(textToScramble(cnt)) Xor AscW(key((cnt Mod key.Length()))))
            sb.Append(scrambledChar)
        Next

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Makes arep end in '\' and, when CreateDir is True, creates the folder and any missing
    ''' parents. The normalised path is returned whether the folder existed, was created or creation
    ''' failed, so callers such as GetIniFile can append a file name directly.
    ''' </summary>
    Function VerifRepertoire(ByVal arep As String, Optional ByVal CreateDir As Boolean = True) As String

        If Right(arep, 1) <> "\" Then
            arep = arep & "\"
        End If
        On Error Resume Next
        If System.IO.Directory.Exists(arep) Then
            Return arep
        Else
            If CreateDir = True Then System.IO.Directory.CreateDirectory(arep)
        End If
        Return arep
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Deletes only the files directly inside aRep; subfolders stay. A file that cannot be deleted
    ''' is skipped and the loop goes on.
    ''' </summary>
    Sub DeleteAllFileInFolder(ByVal aRep As String)
        On Error Resume Next

        For Each dFiles In System.IO.Directory.GetFiles(aRep)
            System.IO.File.Delete(dFiles)
        Next

        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Copies through the shell's SHFileOperation, which handles wildcards and folder copies. The
    ''' flags suppress error dialogs, create missing target folders without asking and request a
    ''' name-mapping handle.
    ''' </summary>
    Public Sub WindowsCopyFile(ByRef sSource As String, ByRef sDestination As String)
        Dim lRes As Long
        Dim OpStruct As SHFILEOPSTRUCT
        With OpStruct
            .wFunc = FO_COPY
            ' Each path list ends with two null characters, which is how SHFileOperation finds the
            ' end of a list.
            .pFrom = sSource & vbNullChar & vbNullChar
            .pTo = sDestination & vbNullChar & vbNullChar
            .fFlags = FOF_NOERRORUI + FOF_NOCONFIRMMKDIR + FOF_WANTMAPPINGHANDLE
        End With
        On Error Resume Next
        lRes = SHFileOperation(OpStruct)
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' FileLen returns the size in bytes; for a missing or locked file the trapped error leaves the
    ''' result 0.
    ''' </summary>
    Public Function GetFileSize(aFileName As String) As Long


        On Error Resume Next
        GetFileSize = FileLen(aFileName)
        On Error GoTo 0

    End Function


    ''' <summary>
    ''' Reads the whole file as UTF-8; returns Nothing when the file is missing or reading fails,
    ''' which compares equal to '' in VB.
    ''' </summary>
    Function getContentFile(ByRef aFile As String) As String
        On Error Resume Next
        If IsFileExist(aFile) Then
            getContentFile = System.IO.File.ReadAllText(aFile, System.Text.Encoding.UTF8)
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Counts calls in a Static counter shared by every caller and sleeps 10 ms on each fifth call:
    ''' calls one to four return at once, the fifth sleeps and restarts the count. No window
    ''' messages are pumped.
    ''' </summary>
    Public Sub GestionDoEvents()
        Static itGestionDoEvents As Long

        itGestionDoEvents = itGestionDoEvents + 1

        If itGestionDoEvents = 5 Then
            itGestionDoEvents = 0

            System.Threading.Thread.Sleep(10)
        End If

    End Sub

    ''' <summary>
    ''' Copies src to dst with VB file numbers in 16-byte chunks, writing progress text into anError
    ''' every 1000 chunks, that is 16000 bytes, so long copies overwrite anError even when they
    ''' succeed. Returns True when no error is pending at the end; on cancel or error the files are
    ''' closed, dst is deleted and False returned.
    ''' </summary>
    Public Function CopyFile(ByVal src As String, ByVal dst As String, ByRef anError As String) As Boolean
        ' Declare temporary variables for use in the procedure.
        Static Data() As Byte

        ' Number of bytes in a chunk
        Dim BytesInChunk As Long = 16
        ' FileGet and FilePut move as many bytes as the array holds, so Data must always have
        ' exactly BytesInChunk elements.
        ReDim Data(BytesInChunk - 1)

        ' Assign default values to the variables in the procedure.
        CopyFile = False
        On Error Resume Next

        ' Open the source and destination files.
        Dim fileNumberSource As Byte = FreeFile()
        FileOpen(fileNumberSource, src, OpenMode.Binary)
        Dim fileNumberDest As Byte = FreeFile()
        ' Binary mode keeps an existing file's bytes: the old destination goes first.
        System.IO.File.Delete(dst)
        FileOpen(fileNumberDest, dst, OpenMode.Binary)

        ' Loop over the bytes to be copied.
        Dim intLoop As Long
        ' Both start at the source length; lngReadNow keeps the total for the percentage while
        ' lngLeftToRead counts down.
        Dim lngReadNow As Integer = LOF(fileNumberSource)
        Dim lngLeftToRead As Long = LOF(fileNumberSource)

        ' Example: a 100-byte file takes six full chunks (96 bytes); then 4 bytes remain, the
        ' buffer shrinks to 4 and the last read brings the count to 0, ending the loop.
        Do
            ' Is the number of bytes left less than our buffer size?
            If lngLeftToRead < BytesInChunk Then
                ' Only read in what's left.
                BytesInChunk = lngLeftToRead
                ' BytesInChunk only shrinks on the final chunk, so the smaller buffer is used
                ' once.
                ReDim Data(BytesInChunk - 1)
            End If

            FileGet(fileNumberSource, Data)
            lngLeftToRead = lngLeftToRead - BytesInChunk
            intLoop = intLoop + 1

            ' Update the progress text every 1000 times around.
            If intLoop = 1000 Then
                intLoop = 0
                Dim ya As Integer

                ' Example: 100 MiB total with 40 MiB left gives Int(60/100*100) = 60%, and the
                ' size part reads 100Mo.
                ya = Int((lngReadNow - lngLeftToRead) / lngReadNow * 100)
                anError = src & " >" & dst & " (" & ya & "% -" & CLng(lngReadNow / 1048576) & "Mo)"
                ' Cancel is only noticed at these progress points, so chunks keep being copied
                ' after CancelALL is set until the next one.
                If CancelALL = True Then
                    CopyFile = False
                    FileClose(fileNumberSource)
                    FileClose(fileNumberDest)
                    System.IO.File.Delete(dst)
                    Exit Function
                End If

            End If

            ' Write out a chunk.
            FilePut(fileNumberDest, Data)
        Loop Until lngLeftToRead = 0
        ' Close the files.
        FileClose(fileNumberSource)
        FileClose(fileNumberDest)

        ' Err is never cleared after the Resume Next above, so an error from any step of the copy
        ' is still visible here.
        If Err.Number <> 0 Then
            CopyFile = False
            FileClose(fileNumberSource)
            FileClose(fileNumberDest)
            System.IO.File.Delete(dst)
        Else
            CopyFile = True
            On Error GoTo 0
        End If
    End Function

    ''' <summary>
    ''' Copies each file directly inside sourcePath to DestinationPath plus its file name,
    ''' overwriting; the name is concatenated, so DestinationPath must already end in a separator.
    ''' Failed copies are skipped.
    ''' </summary>
    Public Sub CopyFiles(ByVal sourcePath As String, DestinationPath As String)
        If System.IO.Directory.Exists(sourcePath) Then
            Dim files As String() = System.IO.Directory.GetFiles(sourcePath)

            For Each aFile As String In files
                If System.IO.File.Exists(aFile) Then

                    Dim destFile As String = String.Empty
                    destFile = System.IO.Path.GetFileName(aFile)
                    Dim dest As String = String.Empty
                    dest = String.Concat(DestinationPath, destFile)
                    On Error Resume Next
                    System.IO.File.Copy(aFile, dest, True)
                    On Error GoTo 0
                End If
            Next aFile
        End If
    End Sub

    ''' <summary>
    ''' True when the file is gone afterwards and no error was trapped; File.Delete does not fail on
    ''' a missing file, so deleting one reports True.
    ''' </summary>
    Function DeleteFile(aFile As String) As Boolean
        On Error Resume Next
        System.IO.File.Delete(aFile)
        DeleteFile = Not IsFileExist(aFile)
        If Err.Number <> 0 Then DeleteFile = False
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Like DeleteAllFileInFolder, but checks the folder exists first and each file again before
    ''' deleting it.
    ''' </summary>
    Public Sub DeleteFiles(ByVal sourcePath As String)
        If System.IO.Directory.Exists(sourcePath) Then
            Dim files As String() = System.IO.Directory.GetFiles(sourcePath)

            For Each aFile As String In files
                If System.IO.File.Exists(aFile) Then

                    On Error Resume Next
                    System.IO.File.Delete(aFile)
                    On Error GoTo 0
                End If
            Next aFile
        End If
    End Sub


    ''' <summary>
    ''' DirectoryInfo.Exists is False for a missing path and for a path naming a file.
    ''' </summary>
    Function FolderExist(ByVal FolderPath As String) As Boolean
        Dim dirInfo As IO.DirectoryInfo = New IO.DirectoryInfo(FolderPath)

        FolderExist = dirInfo.Exists

    End Function

    ''' <summary>
    ''' Last Length characters, or the whole value when it is shorter: ('abcdef', 3) gives 'def',
    ''' ('ab', 3) gives 'ab'.
    ''' </summary>
    Function RightStr(ByVal Value As String, ByVal Length As Integer) As String
        If Value.Length < Length Then
            Return Value
        End If
        Return Value.Substring(Value.Length - Length, Length)
    End Function

    ''' <summary>
    ''' Splits a path on its last separator or last dot according to Typeinfo; '/' paths are handled
    ''' by working on a '\' copy and converting back.
    ''' </summary>
    Function InfosNomFichier(ByVal FileName As String, ByVal Typeinfo As TypeInfoFichier) As String
        'Function de filtrage de noms d'elements ; renvoie le Nom file de son path
        ' valeurs de sortie = InfoNomFichier ; Infochemin  ; InfoNomCheminExt ; InfoNomExt ; suivant valeur de typeinfo
        '{A ne pas oublier pour les fichiers du type www.aaa.zz/chemin/fichier.ext}

        InfosNomFichier = ""
        ' An empty name gives an empty result for every Typeinfo.
        If Len(FileName) = 0 Then InfosNomFichier = "" : Exit Function

        Dim i As Long
        Dim bb As Boolean
        ' bb remembers whether the input used '/', so the result can be switched back at the end.
        bb = (InStr(FileName, "/", vbTextCompare)) > 0
        FileName = Replace(FileName, "/", "\", , , vbTextCompare)

        Select Case Typeinfo

            Case TypeInfoFichier.InfoFichier_Chemin
                i = 0
                ' Each InStr starts one past the previous hit, so i ends on the last '\' (0 if
                ' none): 'C:\a\b.txt' ends with i = 5 and yields 'C:\a\'.
                Do While InStr(i + 1, FileName, "\", vbTextCompare) > 0
                    i = InStr(i + 1, FileName, "\", vbTextCompare)
                Loop
                If i > 0 Then InfosNomFichier = Left(FileName, i)


            Case TypeInfoFichier.InfoFichier_Nom
                i = 0
                Do While InStr(i + 1, FileName, "\", vbTextCompare) > 0
                    i = InStr(i + 1, FileName, "\", vbTextCompare)
                Loop
                ' The name part is isolated first so a dot inside a folder name is not taken for
                ' the extension.
                If i > 0 Then FileName = Mid(FileName, i + 1)

                i = 0
                Do While InStr(i + 1, FileName, ".", vbTextCompare) > 0
                    i = InStr(i + 1, FileName, ".", vbTextCompare)
                Loop
                ' Example: 'b.tar.gz' has its last dot at 6 and gives 'b.tar'; i > 1 keeps a name
                ' that only starts with a dot, such as '.profile', whole.
                If i > 1 Then
                    InfosNomFichier = Left(FileName, i - 1)
                Else
                    InfosNomFichier = FileName
                End If

            Case TypeInfoFichier.InfoFichier_NomExt
                i = 0
                Do While InStr(i + 1, FileName, "\", vbTextCompare) > 0
                    i = InStr(i + 1, FileName, "\", vbTextCompare)
                Loop
                ' No separator means the whole input is already the name.
                If i > 0 Then InfosNomFichier = Mid(FileName, i + 1) Else InfosNomFichier = FileName

            Case TypeInfoFichier.InfoFichier_CheminNom
                i = 0
                ' The last dot of the whole path is used: 'C:\a\b.txt' cuts at position 7 and
                ' gives 'C:\a\b'.
                Do While InStr(i + 1, FileName, ".", vbTextCompare) > 0
                    i = InStr(i + 1, FileName, ".", vbTextCompare)
                Loop
                If i > 1 Then
                    InfosNomFichier = Left(FileName, i - 1)
                Else
                    InfosNomFichier = FileName
                End If

            Case TypeInfoFichier.InfoFichier_Ext
                i = 0
                Do While InStr(i + 1, FileName, ".", vbTextCompare) > 0
                    i = InStr(i + 1, FileName, ".", vbTextCompare)
                Loop

                ' Text after the last dot, without the dot: 'b.tar.gz' gives 'gz'; no dot gives
                ' ''.
                If i > 0 Then InfosNomFichier = Mid(FileName, i + 1) Else InfosNomFichier = ""


        End Select
        ' Example: 'site/dir/f.ext' with Chemin is scanned as 'site\dir\f.ext' and returned as
        ' 'site/dir/'.
        If bb = True Then InfosNomFichier = Replace(InfosNomFichier, "\", "/", , , vbTextCompare)
    End Function

    ''' <summary>
    ''' Two passes: the first asks every matching process to close its main window, the second kills
    ''' whatever matching processes are then found. No wait separates them, so a process still
    ''' closing is killed as well.
    ''' </summary>
    Sub KillProcess(ByVal processName As String)
        For Each Proc As Process In Process.GetProcessesByName(processName)
            On Error Resume Next
            Proc.CloseMainWindow()
            On Error GoTo 0
        Next


        For Each Proc As Process In Process.GetProcessesByName(processName)
            On Error Resume Next
            Proc.Kill()
            On Error GoTo 0
        Next
    End Sub

    ''' <summary>
    ''' Creates the shared wait form on first use, sets its caption to the product name and
    ''' LOCALVERSION, and shows aText, or a default waiting message when aText is empty. Refresh
    ''' repaints at once without waiting for the message loop.
    ''' </summary>
    Sub ShowWaitForm(ByVal aText As String)
        On Error Resume Next

        If aText = "" Then aText = "Patientez svp..."
        If myFormWait Is Nothing Then
            myFormWait = New FormWait
        End If
        myFormWait.Text = "FenveDex V" & LOCALVERSION
        myFormWait.Show()
        myFormWait.Label1.Text = aText
        myFormWait.Visible = True
        myFormWait.Refresh()

        On Error GoTo 0
        GestionDoEvents()
    End Sub

    ''' <summary>
    ''' Hides and closes the shared form and clears myFormWait, so the next ShowWaitForm builds a
    ''' new one; with no form it only makes the GestionDoEvents call.
    ''' </summary>
    Sub HideWaitForm()
        If myFormWait IsNot Nothing Then
            On Error Resume Next

            myFormWait.Visible = False
            myFormWait.Close()

            myFormWait = Nothing

            On Error GoTo 0
        End If
        GestionDoEvents()
    End Sub


    ''' <summary>
    ''' Maps each accented Latin-1 letter in the first table to the letter at the same index in the
    ''' second; both tables hold 62 characters. Example: 'Élève' gives 'Eleve'; 'Æ' becomes 'A' and
    ''' 'ß' becomes 's'.
    ''' </summary>
    Public Function SansAccents(ByVal chaine As String) As String

        Dim accents As String = "ÀÁÂÃÄÅÆÇÈÉÊËÌÍÎÏÐÑÒÓÔÕÖØÙÚÛÜÝÞßàáâãäåæçèéêëìíîïðñòóôõöøùúûýýþÿ"
        Dim lettresSansAccents As String = "AAAAAAACEEEEIIIIDNOOOOOOUUUUYbsaaaaaaaceeeeiiiidnoooooouuuyyby"
        SansAccents = strtr(chaine, accents, lettresSansAccents)
    End Function


    ''' <summary>
    ''' For each index, replaces every occurrence of that strFrom character with the strTo
    ''' character, one mapping at a time over the whole string; source characters beyond the end of
    ''' strTo become Chr(0). Replace compares in binary mode, so case is respected. SansAccents only
    ''' maps to ASCII letters, none of which is a source, so a later pass never rewrites an earlier
    ''' result.
    ''' </summary>
    Private Function strtr(ByVal chaine As String,
                           ByVal strFrom As String,
                           ByVal strTo As String) As String

        Dim carStrFrom As Char
        Dim carStrTo As Char
        Dim compteur As Integer

        For compteur = 1 To Len(strFrom)
            carStrFrom = Mid(strFrom, compteur, 1)
            If compteur > Len(strTo) Then
                carStrTo = Chr(0)
            Else
                carStrTo = Mid(strTo, compteur, 1)
            End If
            chaine = Replace(chaine, carStrFrom, carStrTo)
        Next
        Return chaine
    End Function

    ''' <summary>
    ''' Replaces each character listed by Path.GetInvalidPathChars with '_' and keeps the rest, so
    ''' separators such as '\' and ':' survive; output length equals input length.
    ''' </summary>
    Public Function CleanPathChar(ByVal aPath As String) As String
        Dim listWithBadChar() As Char = IO.Path.GetInvalidPathChars
        CleanPathChar = ""
        For i As Integer = 1 To aPath.Length
            Dim CurChar As String = Mid(aPath, i, 1)
            Dim BadChar As Boolean = False
            For Each item As Char In listWithBadChar

                If Asc(item) = Asc(CurChar) Then

                    BadChar = True
                    Exit For
                End If
            Next
            If BadChar = True Then
                CleanPathChar = CleanPathChar & "_"
                BadChar = False
            Else
                CleanPathChar = CleanPathChar & CurChar

            End If
        Next
    End Function
    ''' <summary>
    ''' Reverse lookup through Dns.GetHostEntry. On failure HostEntry stays Nothing, reading
    ''' HostName raises again, Resume Next skips the Return and the function yields Nothing.
    ''' </summary>
    Public Function GetHostNameFromIP(ByRef IP As String) As String

        Dim HostEntry As IPHostEntry


        On Error Resume Next

        HostEntry = Dns.GetHostEntry(IP)

        Return HostEntry.HostName
        On Error GoTo 0
    End Function


    ''' <summary>
    ''' Timeout is in milliseconds; any exception, such as an unknown host name, leaves the result
    ''' False.
    ''' </summary>
    Function Ping(ByVal anIp As String, Optional ByVal PingTimeOut As Long = 1500) As Boolean


        On Error Resume Next

        Ping = My.Computer.Network.Ping(anIp, PingTimeOut)

        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Val reads leading digits, skipping spaces, and stops at the first other character: '01 23x'
    ''' gives 123 and 'abc' gives 0. Overflow errors are trapped and give 0.
    ''' </summary>
    Function Stringtolong(aString As String) As Long
        On Error Resume Next
        Stringtolong = Val(aString)
        On Error GoTo 0
    End Function


    ''' <summary>
    ''' CDbl uses the current culture's decimal separator, unlike Val; unparsable text gives 0.
    ''' </summary>
    Function StringtoDouble(aString As String) As Double
        On Error Resume Next
        StringtoDouble = CDbl(aString)
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Loops over every IPv4 address in the host's DNS entry and keeps the last one, so with
    ''' several adapters the result follows list order; '' when there is none.
    ''' </summary>
    Public Function GetLocalIP() As String
        Dim IP As String = String.Empty

        Dim strHostName As String = System.Net.Dns.GetHostName()
        Dim iphe As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)

        For Each ipheal As System.Net.IPAddress In iphe.AddressList
            If ipheal.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                IP = ipheal.ToString()
            End If
        Next

        Return IP

    End Function
    ''' <summary>
    ''' Logs only when the debug option is on, and that option is read from the INI file on every
    ''' call. The first logged message opens the debug form once per process, guarded by the Static
    ''' flag. Each message, prefixed with the current time and a tab, is appended to a log file in
    ''' the roaming AppData folder and to the form's text box.
    ''' </summary>
    Public Sub AddDebugMessage(ByVal Message As String)
        Static DisplayFormDebug As Boolean = False

        Dim fileWriter As StreamWriter
        Dim InDebugNow As Boolean = False

        InDebugNow = IsInDebug()

        If InDebugNow = False Then Exit Sub

        ' The flag is set before the form is created, so a failed creation is not attempted again.
        If DisplayFormDebug = False Then
            DisplayFormDebug = True
            On Error Resume Next
            mFormDebug = New FormDebug
            mFormDebug.Show()
            On Error GoTo 0
        End If

        On Error Resume Next

        ' StreamWriter does not create missing folders, so VerifRepertoire makes sure the folder
        ' exists first.
        VerifRepertoire(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\valbevex\", True)

        ' True opens in append mode, so lines from earlier sessions are kept.
        fileWriter = New StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\valbevex\!debug.txt", True)
        fileWriter.WriteLine(Now & vbTab & Message)
        ' Close the file.
        fileWriter.Close()

        mFormDebug.TextBoxDebug.Text = mFormDebug.TextBoxDebug.Text & vbCrLf & Now & vbTab & Message
        ' Moving the caret to the end and scrolling keeps the newest line visible.
        mFormDebug.TextBoxDebug.SelectionStart = mFormDebug.TextBoxDebug.Text.Length
        mFormDebug.TextBoxDebug.ScrollToCaret()

        ' Resume Next carried on past any failing step above, so the error shown can come from the
        ' file write or from the form.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, vbExclamation)
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' VerifRepertoire creates the settings folder if needed and supplies the trailing '\' the file
    ''' name is appended to; every getter goes through here, so each settings read also checks the
    ''' folder.
    ''' </summary>
    Public Function GetIniFile() As String
        Return VerifRepertoire(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\valbevex", True) & "FenveDex.ini"
    End Function
    ''' <summary>
    ''' Licence values sit in their own file next to the main settings file.
    ''' </summary>
    Public Function GetIniFileLicence() As String
        Return VerifRepertoire(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\valbevex", True) & "licence.ini"
    End Function

    ''' <summary>
    ''' Normalises a number to '0' plus its last nine significant digits, the key format used by the
    ''' caches and exports here.
    ''' </summary>
    Public Function CleanPhoneNumber(ByVal aNumber As String) As String
        CleanPhoneNumber = Replace(aNumber, ".", "", , , vbTextCompare)
        CleanPhoneNumber = Replace(CleanPhoneNumber, " ", "", , , vbTextCompare)
        CleanPhoneNumber = Replace(CleanPhoneNumber, vbTab, "", , , vbTextCompare)
        CleanPhoneNumber = Replace(CleanPhoneNumber, vbCr, "", , , vbTextCompare)
        CleanPhoneNumber = Replace(CleanPhoneNumber, vbLf, "", , , vbTextCompare)
        CleanPhoneNumber = Replace(CleanPhoneNumber, Chr(160), "", , , vbTextCompare)
        CleanPhoneNumber = Replace(CleanPhoneNumber, "(", "", , , vbTextCompare)
        CleanPhoneNumber = Replace(CleanPhoneNumber, ")", "", , , vbTextCompare)
        CleanPhoneNumber = Replace(CleanPhoneNumber, "_", "", , , vbTextCompare)
        CleanPhoneNumber = Replace(CleanPhoneNumber, "-", "", , , vbTextCompare)
        ' '+33' is replaced before the lone '+' so the country prefix becomes a leading '0': '+33
        ' (0)1 23 45 67 89' becomes '00123456789' once spaces and brackets are gone.
        CleanPhoneNumber = Replace(CleanPhoneNumber, "+33", "0", , , vbTextCompare)
        CleanPhoneNumber = Replace(CleanPhoneNumber, "+", "", , , vbTextCompare)
        CleanPhoneNumber = Replace(CleanPhoneNumber, Chr(7), "", , , vbTextCompare)

        ' Val drops the leading zeros and stops at the first character that is not a digit, so
        ' '00123456789' becomes 123456789; text with no digits becomes 0.
        CleanPhoneNumber = Stringtolong(CleanPhoneNumber)
        ' Only the last nine digits survive: 123456789 gives '0123456789', and an input with no
        ' digits gives '00'.
        CleanPhoneNumber = "0" & Right(CleanPhoneNumber, 9)
    End Function

    ''' <summary>
    ''' Example: '01 23 45 67 89' cleans to '0123456789' and returns '+33123456789'.
    ''' </summary>
    Public Function CleanPhoneNumberFrance(ByVal aNumber As String) As String
        CleanPhoneNumberFrance = CleanPhoneNumber(aNumber)
        CleanPhoneNumberFrance = "+33" & Right(CleanPhoneNumberFrance, 9)
    End Function

    ''' <summary>
    ''' Returns the text selected in the Word editor of the first selected Outlook item when it
    ''' cleans to a non-zero number, else ''.
    ''' </summary>
    Public Function GetSelectText() As String
        GetSelectText = ""
        Dim obj As Object
        Dim selectedItem As Object
        Dim insp As Object
        Dim doc As Object
        Dim selection As String

        On Error Resume Next
        obj = getOutlook()
        ' A failure to get the application shows a message and returns ''.
        If Err.Number <> 0 Then
            MsgBox("Outlook is not running so nothing can be selected!")
            Exit Function
        End If
        ' From here errors are not trapped: an empty selection or an item without a Word editor
        ' raises to the caller.
        On Error GoTo 0

        selectedItem = obj.ActiveExplorer.Selection.Item(1)

        With selectedItem
            ' GetInspector gives access to the item's Word editor, whose Application.Selection
            ' holds the user's highlighted text.
            insp = .GetInspector
            doc = insp.WordEditor
            If doc.Application.Selection Is Nothing = False Then
                selection = doc.Application.Selection.Range.Text
            End If
        End With

        ' Example: a selection '01 23 45 67 89' cleans to '0123456789', which is non-zero and
        ' returned; selected plain words clean to '00', whose value 0 is rejected.
        selection = Utils.CleanPhoneNumber(selection)
        If Stringtolong(selection) > 0 Then
            GetSelectText = selection
        End If
        selectedItem = Nothing
        obj = Nothing
        insp = Nothing
        doc = Nothing
    End Function

    ''' <summary>
    ''' Returns the first selected item when an explorer is the active window, or the open item when
    ''' an inspector is; Nothing for any other window or on error. Option Compare Text makes these
    ''' TypeName matches case-insensitive.
    ''' </summary>
    Function GetCurrentItem() As Object
        Dim objApp As Outlook.Application
        objApp = getOutlook()

        On Error Resume Next
        With objApp
            Select Case TypeName(.ActiveWindow)
                Case "Explorer"
                    GetCurrentItem = .ActiveExplorer.Selection.Item(1)
                Case "Inspector"
                    GetCurrentItem = .ActiveInspector.CurrentItem
            End Select
        End With
        objApp = Nothing
    End Function

    ''' <summary>
    ''' Finds the contact whose first email address equals AnEmail and returns its first non-empty
    ''' landline, in the order business, business 2, home, home 2, or its mobile number. With no
    ''' such contact the cached collections are searched instead, which also covers second addresses
    ''' and takes the first kind found whatever UtiliserLeFixe says. No number leaves the result
    ''' Nothing, which equals '' in VB comparisons.
    ''' </summary>
    Public Function GetContactPhoneFromEmail(AnEmail As String, UtiliserLeFixe As Boolean) As String
        If PstFolderContact Is Nothing Then Exit Function

        Dim mItems As Outlook.Items
        Dim mContact As Outlook.ContactItem
        Dim mPhone As String

        mItems = PstFolderContact.Items
        ' Doubling apostrophes keeps an address containing ' from ending the quoted value inside
        ' the Find filter.
        mContact = mItems.Find("[Email1Address] = '" & Replace(AnEmail, "'", "''") & "'")

        ' Si le contact existe
        If mContact Is Nothing = False Then

            ' Selectionne le premier téléphone fixe disponible
            If UtiliserLeFixe = True Then
                mPhone = mContact.BusinessTelephoneNumber
                If mPhone = "" Then
                    mPhone = mContact.Business2TelephoneNumber
                    If mPhone = "" Then
                        mPhone = mContact.HomeTelephoneNumber
                        If mPhone = "" Then mPhone = mContact.Home2TelephoneNumber
                    End If
                End If
            Else

                mPhone = mContact.MobileTelephoneNumber
            End If
        Else
            mPhone = GetContactPhoneFromEmailMemory(AnEmail, False)
        End If

        If mPhone <> "" Then
            GetContactPhoneFromEmail = mPhone
        End If
    End Function

    ''' <summary>
    ''' Collects the full names of contacts whose company matches aSociety through Like, which
    ''' Option Compare Text makes case-insensitive, so 'a*' matches any company starting with A.
    ''' Names are key and value, so duplicates collapse; a COM error ends the scan but keeps the
    ''' names gathered. Returns Nothing when the contacts folder is unset.
    ''' </summary>
    Public Function GetContactsFromSociety(ByVal aSociety As String) As Collection
        If PstFolderContact Is Nothing Then Exit Function

        Dim mItemsp As Outlook.Items
        Dim mSociety As String
        Dim myColl As New Collection

        Try
            mItemsp = PstFolderContact.Items
            ' OfType skips items in the folder that are not contacts, such as distribution lists.
            For Each MyContact As Outlook.ContactItem In mItemsp.OfType(Of Outlook.ContactItem)()
                mSociety = MyContact.CompanyName & ""

                If mSociety <> "" Then
                    If mSociety Like aSociety Then
                        AddInCOll(myColl, MyContact.FullName, MyContact.FullName)
                    End If
                End If
            Next
        Catch ex As System.Exception
        End Try

        GetContactsFromSociety = myColl

    End Function
    ''' <summary>
    ''' Tries the first email address, then the second, and returns the matching contact's company;
    ''' Nothing when neither matches or the folder is unset, which callers test as ''.
    ''' </summary>
    Public Function GetContactSocietyFromEmail(AnEmail As String) As String
        Dim mItems As Outlook.Items
        Dim mContact As Outlook.ContactItem

        If PstFolderContact Is Nothing Then Exit Function
        mItems = PstFolderContact.Items
        mContact = mItems.Find("[Email1Address] = '" & Replace(AnEmail, "'", "''") & "'")

        ' Si le contact existe
        If mContact Is Nothing Then
            mContact = mItems.Find("[Email2Address] = '" & Replace(AnEmail, "'", "''") & "'")
            If mContact Is Nothing = False Then
                GetContactSocietyFromEmail = mContact.CompanyName
            End If

        Else

            GetContactSocietyFromEmail = mContact.CompanyName
        End If
        mContact = Nothing
    End Function
    ''' <summary>
    ''' Finds a contact by its ConversationID; this lookup reads PstFolderContact without a Nothing
    ''' check, so the folder must be resolved first.
    ''' </summary>
    Public Function GetContactFromId(Anid As String) As Outlook.ContactItem
        Dim mItems As Outlook.Items
        Dim mContact As Outlook.ContactItem


        mItems = PstFolderContact.Items
        mContact = mItems.Find("[ConversationID] = '" & Replace(Anid, "'", "''") & "'")

        ' Si le contact existe
        If mContact Is Nothing = False Then

            GetContactFromId = mContact
        Else
            mContact = Nothing
        End If
    End Function
    ''' <summary>
    ''' Dials a number for the current context: a number selected in the current item's text wins,
    ''' otherwise the mobile number of AnEmail's contact from the folder or the cache.
    ''' </summary>
    Public Sub Click2Call(AnEmail As String)
        Dim MyPhoneNumber As String
        Dim MyMailItem As Outlook.MailItem


        MyPhoneNumber = Utils.GetSelectText()
        If MyPhoneNumber <> "" Then
            MyPhoneNumber = Utils.CleanPhoneNumber(MyPhoneNumber)
            StartCall(MyPhoneNumber)
            Exit Sub
        End If

        ' récupère le corps du message ouvert
        On Error Resume Next
        ' The current item is fetched only as a guard: when the assignment to a MailItem raises,
        ' for instance because a contact is open, nothing is dialled.
        MyMailItem = Utils.GetCurrentItem()
        If Err.Number <> 0 Then
            Exit Sub
        End If
        On Error GoTo 0

        ' False asks for the mobile number when the contact is found in the folder.
        MyPhoneNumber = Utils.GetContactPhoneFromEmail(AnEmail, False)

        If MyPhoneNumber <> "" Then
            MyPhoneNumber = Utils.CleanPhoneNumber(MyPhoneNumber)
            StartCall(MyPhoneNumber)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Runs the configured call program with a dial action whose parameter is the configured
    ''' prefix, '+33' and the last nine digits. Example with an empty prefix: '01 23 45 67 89' gives
    ''' --params="+33123456789". The panel's status label is updated before launching.
    ''' </summary>
    Public Function StartCall(ByVal aPhoneNumber As String) As Boolean
        ThisAddIn.CustomPanel.ToolStripStatusLabel1.Text = "Appel Sip --->"

        aPhoneNumber = CleanPhoneNumber(aPhoneNumber)
        Dim myParams As String = "--action=dial --name=callto --params=""" & Utils.Get_SIP_PREFIXE() & "+33" & Right(aPhoneNumber, 9) & """"

        StartCall = ShellExecuteMitarix(Utils.Get_Sip_ExePathCall(), myParams)
    End Function


    ''' <summary>
    ''' Restarts the configured program: runs it with ' /exit', waits 2.5 seconds for it to quit,
    ''' then starts it again minimised without taking focus. Does nothing when no path is
    ''' configured.
    ''' </summary>
    Public Sub StartSip()
        If Utils.Get_Sip_ExePath() = "" Then Exit Sub
        On Error Resume Next
        ShellExecuteMitarix(Utils.Get_Sip_ExePath(), " /exit")
        System.Threading.Thread.Sleep(2500)
        Shell(Utils.Get_Sip_ExePath, AppWinStyle.MinimizedNoFocus)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Resolves a path such as '\\Store\Inbox\Sub', the form Outlook's FolderPath uses: the leading
    ''' '\\' is dropped, the first part names a top-level folder of the session and each later part
    ''' a subfolder. Any COM error, such as an unknown name, ends at Error_Handler with Nothing.
    ''' </summary>
    Public Function GetFolder(ByVal FolderPath As String) As Outlook.Folder
        On Error GoTo Error_Handler
        Dim FoldersArray As Object
        Dim Fldr As Outlook.Folder
        Dim i As Integer
        Dim objApp As Outlook.Application

        If Left(FolderPath, 2) = "\\" Then
            FolderPath = Right(FolderPath, Len(FolderPath) - 2)
        End If

        'Convert folderpath to array
        FoldersArray = Split(FolderPath, "\")
        objApp = getOutlook()

        Fldr = objApp.Session.Folders(FoldersArray(0))
        If Not Fldr Is Nothing Then
            For i = 1 To UBound(FoldersArray, 1)
                Dim SubFolders As Outlook.Folders = Fldr.Folders
                Fldr = SubFolders(FoldersArray(i))
                If Fldr Is Nothing Then
                    GetFolder = Nothing
                End If
            Next
        End If
        'Return the MAPIFolder
        GetFolder = Fldr
        Exit Function

Error_Handler:
        GetFolder = Nothing
        Exit Function

    End Function

    '* Retourne une collection en fonction d'une recherche par email
    '*/
    Private Function GetContactPhoneFromEmailMemory(ByVal EmailContact As String, ByVal EditIt As Boolean) As String
        ' The result is filled in through KeyExist's ByRef argument, so the first collection
        ' holding the address decides: business, business 2, home, home 2, then mobile.
        GetContactPhoneFromEmailMemory = ""
        ' The first lookup loads the whole cache when collPhoneBusiness does not exist yet.
        If collPhoneBusiness Is Nothing Then LoadContactsPhoneNumber()
        If KeyExist(collPhoneBusiness, EmailContact, GetContactPhoneFromEmailMemory) Then
            Exit Function
        End If
        If KeyExist(collPhoneBusiness2, EmailContact, GetContactPhoneFromEmailMemory) Then
            Exit Function
        End If
        If KeyExist(collPhoneHome, EmailContact, GetContactPhoneFromEmailMemory) Then
            Exit Function
        End If
        If KeyExist(collPhoneHome2, EmailContact, GetContactPhoneFromEmailMemory) Then
            Exit Function
        End If
        If KeyExist(collPhoneMobile, EmailContact, GetContactPhoneFromEmailMemory) Then
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Finds the contact for a cleaned number, first in the exported database INI where each number
    ''' maps to a name, then in collContactsNameByPhone. The contact with that full name gets a
    ''' separator and an outgoing-call line with the current time appended to its notes and is
    ''' opened. With no name or no matching contact, the user is offered to create one with the
    ''' number.
    ''' </summary>
    Public Sub EditContactNotesFromTel(ByVal aTel As String)
        ' Loading the cache first lets the collContactsNameByPhone fallback work even before any
        ' explicit load.
        If collPhoneBusiness Is Nothing Then LoadContactsPhoneNumber()

        Dim mItems As Outlook.Items
        Dim mContact As Outlook.ContactItem

        Dim myContactName As String
        myContactName = ReadIniFile(Get_iniDatabase, "DATABASE", aTel, "")

        If myContactName = "" Then
            If KeyExist(collContactsNameByPhone, aTel, myContactName) = False Then
                GoTo ContactNotFound
            End If
            ' Cached values are 'FullName#phone#email#company', so part 0 is the name.
            myContactName = Split(myContactName, "#")(0)
        End If

        On Error Resume Next
        mItems = PstFolderContact.Items
        mContact = mItems.Find("[FullName] = '" & Replace(myContactName, "'", "''") & "'")

        ' Si le contact existe
        If mContact Is Nothing = False Then
            ' Body is changed in memory and the item displayed without Save here, so the note
            ' reaches the store only if the opened contact is saved.
            mContact.Body = mContact.Body & vbCrLf & Utils.GetSeparator & vbCrLf & "=> Appel sortant (" & Now() & ")"
            mContact.Display()
            If Err.Number <> 0 Then
                MsgBox(Err.Description, vbExclamation)
            End If
            Exit Sub
        End If

ContactNotFound:
        If MsgBox("Contact non trouvé, le créer ?", vbQuestion + vbYesNo) = vbNo Then
            Exit Sub
        End If
        CreerContact("", aTel)
    End Sub
    ''' <summary>
    ''' Same note-appending step for a contact found by exact full name; nothing happens when no
    ''' contact matches.
    ''' </summary>
    Public Sub EditContactNotesFromName(ByVal ContactName As String)
        On Error Resume Next

        Dim mItems As Outlook.Items
        Dim mContact As Outlook.ContactItem

        mItems = PstFolderContact.Items
        mContact = mItems.Find("[FullName] = '" & Replace(ContactName, "'", "''") & "'")

        ' Si le contact existe
        If mContact Is Nothing = False Then
            On Error Resume Next
            mContact.Body = mContact.Body & vbCrLf & Utils.GetSeparator & vbCrLf & "=> Appel sortant (" & Now() & ")"
            mContact.Display()
            Exit Sub
        End If
    End Sub

    '*  Charge les contacts contenant
    '*/
    Public Function LoadContactsPhoneNumber(Optional ForceUpdate As Boolean = False)
        ' Rebuilds the contact caches from the contacts folder: for each contact, every non-empty
        ' number is cleaned and stored keyed by email, by phone and in the keyless full list,
        ' while the wait form shows progress. Errors not trapped inline jump to error_handler.
        On Error GoTo error_handler

        Dim objNS As Outlook.NameSpace
        Dim objContact As Outlook.ContactItem
        Dim myNewFolder2 As Outlook.Folder
        Dim ctITEM As Long


        ' getOutlook returns Nothing when the application is unset, which raises here and goes to
        ' error_handler.
        objNS = getOutlook.Session
        ' When the setting resolves to an empty string the user picks the folder and its path is
        ' saved, so later runs skip the prompt; cancelling ends the load with the caches
        ' untouched.
        If Utils.Get_Path_PST_Contacts = "" Then
            MsgBox("Selectionnez le répertoire contenant vos contacts", vbInformation)
            PstFolderContact = objNS.PickFolder
            If PstFolderContact Is Nothing = False Then
                PrintIniFile(Utils.GetIniFile, "OPTIONS", "TextBoxPathPstContacts", PstFolderContact.FolderPath)
            Else
                Exit Function
            End If
        End If

        ' A folder already resolved by an earlier call is reused as is.
        If PstFolderContact Is Nothing Then PstFolderContact = GetFolder(Utils.Get_Path_PST_Contacts)

        myNewFolder2 = PstFolderContact

        ' A new form replaces whatever the shared myFormWait held.
        myFormWait = New FormWait

        ' These four caches start empty on each load; the five per-kind email collections are
        ' created by AddInCOll when first added to.
        collContacts = New Collection
        collContactsPhone = New Collection
        collContactsNameByPhone = New Collection
        collContactsFull = New Collection

        ' The maximum counts every item, contacts or not.
        myFormWait.ProgressBar1.Maximum = myNewFolder2.Items.Count

        For Each ctObj As Object In myNewFolder2.Items

            ' The class check runs before the cast to ContactItem, so distribution lists and other
            ' items are skipped.
            If ctObj.Class = OlObjectClass.olContact Then

                '/* Display progress bar */
                On Error Resume Next
                ' The form updates when the contact counter is not a multiple of ten, so nine
                ' contacts in ten refresh it.
                If ctITEM Mod 10 <> 0 Then
                    myFormWait.Visible = True
                    myFormWait.ProgressBar1.Value = ctITEM
                    myFormWait.Label1.Text = "Mise en cache des contacts (" & ctITEM & "/" & myNewFolder2.Items.Count & ")"
                    myFormWait.Refresh()
                    myFormWait.BringToFront()
                End If

                ctITEM += 1
                On Error GoTo 0
                '/* Assign item once known to be a contact */
                objContact = ctObj

                '/* Initialize variables for email address, business phone and mobile phone */
                Dim BusinessEmail As String
                Dim Phone As String

                '/* Error handling */
                On Error Resume Next
                BusinessEmail = objContact.Email1Address

                '/* If fails may be a folder; end application and display message */
                If Err.Number <> 0 Then
                    MsgBox("Chargement des contacts : Erreur" & vbCrLf & Err.Description, vbExclamation)
                    HideWaitForm()
                    Exit Function
                End If

                ' collContacts maps full name to the cleaned business number; a contact without
                ' one stores '00', the cleaned form of an empty string.
                If objContact.FullName <> "" Then
                    Utils.AddInCOll(collContacts, objContact.FullName, CleanPhoneNumber(objContact.BusinessTelephoneNumber))
                End If
                On Error GoTo 0

                '/* If Contact has a Business Phone value ... */
                If objContact.BusinessTelephoneNumber <> "" Then
                    Phone = CleanPhoneNumber(objContact.BusinessTelephoneNumber)

                    '/* Write the contact name as key of the contacts phones collection along with their phone value */
                    AddInCOll(collPhoneBusiness, BusinessEmail, Phone)

                    AddInCOll(collContactsNameByPhone, Phone, objContact.FullName & "#" & Phone & "#" & BusinessEmail & "#" & objContact.CompanyName)

                    ' posible erreur ici
                    AddInCOll(collContactsPhone, Phone, objContact.FullName & "#" & Phone)

                    collContactsFull.Add(objContact.FullName & "#" & Phone & "#" & BusinessEmail & "#" & objContact.ConversationID)
                Else
                    ' This branch gives collContactsFull at least one line per contact, with '0'
                    ' as the phone.
                    collContactsFull.Add(objContact.FullName & "#0#" & BusinessEmail & "#" & objContact.ConversationID)
                End If
                If objContact.Business2TelephoneNumber <> "" Then
                    Phone = CleanPhoneNumber(objContact.Business2TelephoneNumber)
                    AddInCOll(collPhoneBusiness2, BusinessEmail, Phone)

                    AddInCOll(collContactsNameByPhone, Phone, objContact.FullName & "#" & Phone & "#" & BusinessEmail & "#" & objContact.CompanyName)

                    ' posible erreur ici
                    AddInCOll(collContactsPhone, Phone, objContact.FullName & "#" & Phone)

                    collContactsFull.Add(objContact.FullName & "#" & Phone & "#" & BusinessEmail & "#" & objContact.ConversationID)
                End If
                If objContact.HomeTelephoneNumber <> "" Then
                    Phone = CleanPhoneNumber(objContact.HomeTelephoneNumber)
                    AddInCOll(collPhoneHome, BusinessEmail, Phone)

                    AddInCOll(collContactsNameByPhone, Phone, objContact.FullName & "#" & Phone & "#" & BusinessEmail & "#" & objContact.CompanyName)

                    ' posible erreur ici
                    AddInCOll(collContactsPhone, Phone, objContact.FullName & "#" & Phone)

                    collContactsFull.Add(objContact.FullName & "#" & Phone & "#" & BusinessEmail & "#" & objContact.ConversationID)
                End If
                If objContact.Home2TelephoneNumber <> "" Then
                    Phone = CleanPhoneNumber(objContact.Home2TelephoneNumber)
                    AddInCOll(collPhoneHome2, BusinessEmail, Phone)

                    AddInCOll(collContactsNameByPhone, Phone, objContact.FullName & "#" & Phone & "#" & BusinessEmail & "#" & objContact.CompanyName)

                    ' posible erreur ici
                    AddInCOll(collContactsPhone, Phone, objContact.FullName & "#" & Phone)

                    collContactsFull.Add(objContact.FullName & "#" & Phone & "#" & BusinessEmail & "#" & objContact.ConversationID)
                End If
                If objContact.MobileTelephoneNumber <> "" Then
                    Phone = CleanPhoneNumber(objContact.MobileTelephoneNumber)
                    AddInCOll(collPhoneMobile, BusinessEmail, Phone)

                    AddInCOll(collContactsNameByPhone, Phone, objContact.FullName & "#" & Phone & "#" & BusinessEmail & "#" & objContact.CompanyName)

                    ' posible erreur ici
                    AddInCOll(collContactsPhone, Phone, objContact.FullName & "#" & Phone)

                    collContactsFull.Add(objContact.FullName & "#" & Phone & "#" & BusinessEmail & "#" & objContact.ConversationID)
                End If

                ' The second address is added as another key to the per-kind collections and to
                ' collContactsFull, but not to the phone-keyed caches, which already hold these
                ' numbers.
                BusinessEmail = objContact.Email2Address
                If BusinessEmail <> "" Then
                    If objContact.BusinessTelephoneNumber <> "" Then
                        Phone = CleanPhoneNumber(objContact.BusinessTelephoneNumber)
                        AddInCOll(collPhoneBusiness, BusinessEmail, Phone)
                        collContactsFull.Add(objContact.FullName & "#" & Phone & "#" & objContact.Email2Address & "#" & objContact.ConversationID)
                    End If

                    If objContact.Business2TelephoneNumber <> "" Then
                        Phone = CleanPhoneNumber(objContact.Business2TelephoneNumber)
                        AddInCOll(collPhoneBusiness2, BusinessEmail, Phone)
                        collContactsFull.Add(objContact.FullName & "#" & Phone & "#" & objContact.Email2Address & "#" & objContact.ConversationID)
                    End If

                    If objContact.HomeTelephoneNumber <> "" Then
                        Phone = CleanPhoneNumber(objContact.HomeTelephoneNumber)
                        AddInCOll(collPhoneHome, BusinessEmail, Phone)
                        collContactsFull.Add(objContact.FullName & "#" & Phone & "#" & objContact.Email2Address & "#" & objContact.ConversationID)
                    End If

                    If objContact.Home2TelephoneNumber <> "" Then
                        Phone = CleanPhoneNumber(objContact.Home2TelephoneNumber)
                        AddInCOll(collPhoneHome2, BusinessEmail, Phone)
                        collContactsFull.Add(objContact.FullName & "#" & Phone & "#" & objContact.Email2Address & "#" & objContact.ConversationID)
                    End If

                    If objContact.MobileTelephoneNumber <> "" Then
                        Phone = CleanPhoneNumber(objContact.MobileTelephoneNumber)
                        AddInCOll(collPhoneMobile, BusinessEmail, Phone)
                        collContactsFull.Add(objContact.FullName & "#" & Phone & "#" & objContact.Email2Address & "#" & objContact.ConversationID)
                    End If

                End If

            End If
        Next

        ' The shared form is shown with a final label and then closed by HideWaitForm, which also
        ' clears myFormWait.
        ShowWaitForm("Mise en cache des contacts")

        HideWaitForm()
Exit_Function:
        Exit Function

' Untrapped errors report their number and text; caches keep whatever was filled before the error.
error_handler:
        MsgBox("error=" & Err.Number & " " & Err.Description)
        Resume Exit_Function

    End Function


    ''' <summary>
    ''' Underscore line placed before each note appended to a contact's body.
    ''' </summary>
    Function GetSeparator() As String
        Return "____________________________________________________________"
    End Function

    ''' <summary>
    ''' Builds a new mail from the template named by LastMsgModele1 and, when the current item is a
    ''' mail, addresses it to that mail's sender before showing it.
    ''' </summary>
    Public Sub SendModele()
        Dim newMail As MailItem
        Dim objMail As MailItem
        Dim myTemplate As String

        myTemplate = Utils.Get_PATH_ModelesMsg() & LastMsgModele1 & ".oft"
        On Error Resume Next
        newMail = DirectCast(Utils.getOutlook.CreateItemFromTemplate(myTemplate), Outlook.MailItem)
        ' A template that cannot be loaded is reported and nothing is shown.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, vbExclamation)
            Exit Sub
        End If
        objMail = Utils.GetCurrentItem

        ' Any error since the template loaded, including a current item that cannot be assigned to
        ' a MailItem, skips the display.
        If Err.Number = 0 Then
            If objMail Is Nothing = False Then
                If objMail.Class = OlObjectClass.olMail Then
                    newMail.To = objMail.SenderEmailAddress
                End If
            End If

            Utils.HideWaitForm()

            'Display the new mail form with the template contents
            newMail.Display()

        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Tells the user how to save the template back in .oft format, then opens the file named by
    ''' LastMsgModele2 with its associated program; nothing happens when no template is chosen.
    ''' </summary>
    Public Sub EditModeleMsg()
        Dim FileName As String
        If LastMsgModele2 = Nothing Then Exit Sub
        If LastMsgModele2 = "" Then Exit Sub
        FileName = Utils.Get_PATH_ModelesMsg() & LastMsgModele2 & ".oft"
        MsgBox("Utiliser le menu Enregistrez-sous et sélectionnez 'Modele Outlook .oft'", vbInformation)
        ShellExecuteMitarix(FileName)
    End Sub

    ''' <summary>
    ''' Returns mOutlook unchanged and never creates an application. When it is Nothing the fact is
    ''' logged, and if an error is then pending a message box is shown at most once per process.
    ''' </summary>
    Public Function getOutlook() As Outlook.Application
        Static MessageOneDay As Boolean

        On Error Resume Next
        If mOutlook Is Nothing Then
            Utils.AddDebugMessage("mOutlook Is Nothing")

            If Err.Number <> 0 And MessageOneDay = False Then
                MessageOneDay = True

                MsgBox(Err.Description & vbCrLf & "=> getOutlook Sub", MsgBoxStyle.Critical)
            End If

        End If

        getOutlook = mOutlook
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Files each selected mail into a subfolder of PstFolderCRM named after the sender's company,
    ''' taken from the contacts or else from the domain after '@', creating the subfolder when
    ''' missing. Each mail is copied, the copy moved, and the original deleted only when the move
    ''' succeeded; non-mail items are skipped.
    ''' </summary>
    Public Sub ClasserEmail()
        Dim Selections As Object
        Dim mMail As Outlook.MailItem
        Dim MailFolder As Outlook.Folder
        Dim mEmail As String
        Dim obj As Object


        Utils.ShowWaitForm("Classement des éléments...")
        ' SetPstContact is tried once when the CRM folder is not yet resolved.
        If PstFolderCRM Is Nothing Then
            Utils.SetPstContact()
            If PstFolderCRM Is Nothing Then
                MsgBox("Impossible de classe l'email (pas de dossier de mails).", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        On Error Resume Next
        myFormWait.ProgressBar1.Maximum = getOutlook.ActiveExplorer.Selection.Count
        If Err.Number <> 0 Then
            MsgBox("Erreur, impossible de récupérer la selection !" & vbCrLf & Err.Description, MsgBoxStyle.Exclamation)
            myFormWait.Visible = False
            Exit Sub
        End If
        Dim ClassCurrentIndex As Long
        Dim ClassLastItem As Long

        ClassLastItem = getOutlook.ActiveExplorer.Selection.Count
        myFormWait.ProgressBar1.Maximum = ClassLastItem

        Selections = getOutlook.ActiveExplorer.Selection
        On Error GoTo 0

        ' The For bound is read once at the start; items come from the Selections object captured
        ' above.
        For ClassCurrentIndex = 1 To getOutlook.ActiveExplorer.Selection.Count
            myFormWait.ProgressBar1.Value = ClassCurrentIndex

            On Error Resume Next
            obj = Selections.Item(ClassCurrentIndex)
            ' Assigning a non-mail item to mMail raises, which sends the loop to the next item.
            mMail = obj
            If Err.Number <> 0 Then
                GoTo ContinueForEach
            End If

            On Error GoTo 0


            If mMail.Class = OlObjectClass.olMail Then
                ' Si l'email de l'expediteur est incompréhensible

                If InStr(mMail.SenderEmailAddress, "@", vbTextCompare) = 0 Then
                    MsgBox("Impossible de ranger cet email, pas d'adresse email :" & mMail.SenderEmailAddress, MsgBoxStyle.Critical)
                    GoTo ContinueForEach
                End If

                mEmail = mMail.SenderEmailAddress
                Dim Societe = GetContactSocietyFromEmail(mEmail)
                ' Without a contact, the text after the first '@' names the folder.
                If Societe = "" Then Societe = Split(mEmail, "@", , vbTextCompare)(1)

                ShowWaitForm("Classement en cours... " & ClassCurrentIndex & "/" & ClassLastItem)

                'Set up folder for the company, create if it doesn't exist
                On Error Resume Next
                ' Folders(name) raises when the subfolder is missing; the error path adds it,
                ' clearing Err first so the check below sees only the outcome of Add.
                MailFolder = PstFolderCRM.Folders(Societe)
                If Err.Number <> 0 Then
                    Err.Clear()
                    MailFolder = PstFolderCRM.Folders.Add(Societe)
                End If

                If Err.Number = 0 Then
                    Dim newMail As Outlook.MailItem

                    ' The copy is moved so the original stays until the move is known to have
                    ' worked.
                    newMail = CType(mMail.Copy(), Outlook.MailItem)
                    If newMail Is Nothing Then
                        myFormWait.Hide()
                        MsgBox("Erreur de déplacement :" & Err.Description & vbCrLf & "Redémarrez Outlook.", MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                    newMail.Move(MailFolder)

                    If Err.Number = 0 Then
                        mMail.Delete()
                        If Err.Number <> 0 Then
                            HideWaitForm()
                            MsgBox(Err.Description, vbExclamation, "valbeVex")
                        End If
                    End If
                Else
                    HideWaitForm()
                    MsgBox(Err.Description, vbExclamation, "valbeVex")
                End If
                On Error GoTo 0
            End If

ContinueForEach:

        Next


        HideWaitForm()
    End Sub

    ''' <summary>
    ''' Downloads version.txt from the configured update address, takes the text between
    ''' &lt;version&gt; and &lt;/version&gt; and compares it as text with LOCALVERSION. On any
    ''' difference the user may open setup.zip through the shell; errors are not raised to the
    ''' caller.
    ''' </summary>
    Public Function CheckForNewVersion() As String
        On Error Resume Next

        Dim myClient As New WebClient
        Dim pagehtml As Byte()
        Dim adresse As New Uri(Get_Update_URL() & "version.txt")
        Dim html As String

        pagehtml = myClient.DownloadData(adresse)
        html = System.Text.Encoding.ASCII.GetString(pagehtml)


        Dim aasplit() As String

        aasplit = Split(html, "<version>")
        html = aasplit(1)

        aasplit = Split(html, "</version>")
        html = aasplit(0)

        If html <> Utils.LOCALVERSION Then
            If MsgBox("Version : " & html & " disponible, désirez-vous mettre à jour ?" & vbCrLf & "Installez la mise à jour et RELANCEZ outlook svp.", vbQuestion + vbYesNo) = vbNo Then
                Exit Function
            End If

            Dim updateURL = Get_Update_URL() & "setup.zip"
            ShellExecuteMitarix(updateURL, "")
            MsgBox("Quittez Outlook et lancer le programme d'installation.", vbInformation)
            On Error GoTo 0
        Else
            MsgBox("Vous avez la dernière version disponible.", MsgBoxStyle.Information)
        End If
    End Function

    ''' <summary>
    ''' Opens a new explorer on the Inbox and runs an Instant Search over all folders for mail from,
    ''' to or copied to one address: the first email of a selected contact or the sender of a
    ''' selected mail. Exactly one item must be selected and the default store must have search
    ''' indexing.
    ''' </summary>
    Public Sub StartSearch()
        Dim objSelection As Object
        Dim objExplorer As Explorer
        Dim objStore As Store
        Dim strSearchString As String

        With getOutlook.Session.DefaultStore
            If .IsInstantSearchEnabled Then
                With getOutlook
                    If .ActiveExplorer.Selection.Count <> 1 Then
                        MsgBox("Command works only for one selected item", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    objSelection = .ActiveExplorer.Selection.Item(1)
                    objExplorer = .Explorers.Add(.Session.GetDefaultFolder(OlDefaultFolders.olFolderInbox), OlFolderDisplayMode.olFolderDisplayNormal)
                End With
                With objSelection
                    If .Class = OlObjectClass.olContact Then
                        strSearchString = "from:(""" & .Email1Address & """) OR " _
                                          & " to:(""" & .Email1Address & """) OR " _
                                          & "cc:(""" & .Email1Address & """)"
                    ElseIf .Class = OlObjectClass.olMail Then
                        strSearchString = " from:(""" & .SenderEmailAddress & """) OR " _
                                          & "to:(""" & .SenderEmailAddress & """) OR " _
                                          & "cc:(""" & .SenderEmailAddress & """)"
                    Else
                        MsgBox("Command can't be run from here", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End With
            Else
                MsgBox("Search Indexing is not enabled for this mailbox." & vbCrLf & vbCrLf _
                        & "If you are using an Exchange account, make sure that Cached Exchange Mode is enabled", MsgBoxStyle.Exclamation,
                       "Search Indexing not enabled")
                Exit Sub
            End If
            ' The explorer is displayed only after the search has been set, so it opens on the
            ' results.
            objExplorer.Search(strSearchString, OlSearchScope.olSearchScopeAllFolders)
            objExplorer.Display()
        End With
    End Sub

    ''' <summary>
    ''' Adds a second explorer on the Inbox with the folder list, shortcut bar, preview and
    ''' navigation panes turned off.
    ''' </summary>
    Public Sub Mitarix()
        Dim objExplorer As Explorer

        objExplorer = getOutlook.Explorers.Add(getOutlook.Session.GetDefaultFolder(OlDefaultFolders.olFolderInbox), OlFolderDisplayMode.olFolderDisplayNormal)
        objExplorer.ShowPane(OlPane.olFolderList, False)
        objExplorer.ShowPane(OlPane.olOutlookBar, False)
        objExplorer.ShowPane(OlPane.olPreview, False)
        objExplorer.ShowPane(OlPane.olNavigationPane, False)
    End Sub


    Public Sub SetListingDefaultFolder(ByVal aDefaultFolder As String)
        ' aDefaultFolder must be an OlDefaultFolders member name such as 'olFolderInbox';
        ' Enum.Parse is case-sensitive and throws for an unknown name.
        getOutlook.ActiveExplorer.CurrentFolder = getOutlook.Session.GetDefaultFolder([Enum].Parse(GetType(OlDefaultFolders), aDefaultFolder))
    End Sub

    Public Sub GoToContacts()
        ' Displays Outlook's default contacts folder, which may differ from PstFolderContact.
        getOutlook.Session.GetDefaultFolder(OlDefaultFolders.olFolderContacts).Display()
    End Sub

    ''' <summary>
    ''' Each getter below reads one OPTIONS entry from GetIniFile on every call and falls back to
    ''' its default; folder defaults sit under DirExe and end in '\', so callers can append file
    ''' names directly.
    ''' </summary>
    Public Function Get_Path_PJ() As String
        Get_Path_PJ = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxPathPj", DirExe() & "pj\")
    End Function
    Public Function Get_Path_Notes() As String
        Get_Path_Notes = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxPathNotes", DirExe() & "notes\")
    End Function

    Public Function Get_SMS_PATH() As String
        Get_SMS_PATH = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxPathSms", DirExe() & "sms\")
    End Function
    Public Function Get_SMS_NAME() As String
        Get_SMS_NAME = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxSmsName", "ValbeVex CRM")
    End Function

    Public Function Get_SMS_PASS() As String
        Get_SMS_PASS = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxSmsPass", "")
    End Function
    Public Function Get_Excel_PASS() As String
        Get_Excel_PASS = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxExcelPassword", "")
    End Function

    Public Function GET_SMS_FILE_Modeles() As String
        GET_SMS_FILE_Modeles = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxSmsModele", "")
    End Function

    Public Function GET_FileJournal_actions() As String
        GET_FileJournal_actions = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxFileActionJournalAppels", "")
    End Function

    Public Function Get_SMS_URL() As String
        Get_SMS_URL = ReadIniFile(GetIniFile, "OPTIONS", "SMS_URL", "https://api.ecampaign.prosoluce.fr/")
    End Function

    ''' <summary>
    ''' Both 'version.txt' and 'setup.zip' are appended to this value, so it must end in '/'.
    ''' </summary>
    Public Function Get_Update_URL() As String
        Get_Update_URL = ReadIniFile(GetIniFile, "OPTIONS", "UPDATE_URL", "https://updates.example/download/crm/")
    End Function

    Public Function Get_Vendor_URL() As String
        Get_Vendor_URL = ReadIniFile(GetIniFile, "OPTIONS", "VENDOR_URL", "https://crm-vendor.example/")
    End Function

    Public Function Get_SMS_USER() As String
        Get_SMS_USER = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxSmsUser", "")
    End Function
    Public Function Get_Path_Societe() As String
        Get_Path_Societe = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxPathSociete", DirExe() & "societes\")
    End Function
    Public Function Get_Path_Avatar() As String
        Get_Path_Avatar = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxAvatarPath", DirExe() & "avatars\")
    End Function

    ''' <summary>
    ''' The default argument is built before ReadIniFile runs, so this asks Outlook for the default
    ''' contacts folder path even when the setting is stored; it needs Outlook to be available.
    ''' </summary>
    Public Function Get_Path_PST_Contacts() As String
        Get_Path_PST_Contacts = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxPathPstContacts", getOutlook.Session.GetDefaultFolder(OlDefaultFolders.olFolderContacts).FolderPath)
    End Function

    Public Function Get_Path_LOGTEL() As String
        Get_Path_LOGTEL = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxTelLog", DirExe() & "tel\")
    End Function

    ''' <summary>
    ''' Sits in the call-log folder; PrintDatabaseTel writes it and EditContactNotesFromTel reads
    ''' numbers from it.
    ''' </summary>
    Public Function Get_iniDatabase() As String
        Get_iniDatabase = Get_Path_LOGTEL() & "database.ini"
    End Function

    ''' <summary>
    ''' Default is the Inbox path plus '\CRM', and like the contacts getter it asks Outlook for that
    ''' path on every call.
    ''' </summary>
    Public Function Get_Path_PST_CRM() As String
        Get_Path_PST_CRM = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxPathPstCrm", getOutlook.Session.GetDefaultFolder(OlDefaultFolders.olFolderInbox).FolderPath & "\CRM")
    End Function

    Public Function Get_SMS_Nbre() As String
        Get_SMS_Nbre = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxNbreSms", "0")
    End Function

    Public Function Get_SIP_PREFIXE() As String
        Get_SIP_PREFIXE = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxPrefixe", "")
    End Function

    Public Function Get_Sip_ExePath() As String
        Get_Sip_ExePath = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxSipExe", "")
    End Function
    Public Function Get_Sip_ExePathCall() As String
        Get_Sip_ExePathCall = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxSipExeCall", "")
    End Function
    ''' <summary>
    ''' Folder part of the program path, ending in '\'; the contact exports write their files into
    ''' the same folder.
    ''' </summary>
    Public Function Get_Sip_Path() As String
        Get_Sip_Path = InfosNomFichier(ReadIniFile(GetIniFile, "OPTIONS", "TextBoxSipExe", ""), TypeInfoFichier.InfoFichier_Chemin)
    End Function

    Public Function Get_PATH_ModelesMsg() As String
        Get_PATH_ModelesMsg = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxPathModelesMsg", DirExe() & "modeles\")
    End Function

    Public Function Get_PATH_Scan() As String
        Get_PATH_Scan = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxScan", "")
    End Function

    ''' <summary>
    ''' The stored text is converted to Boolean on return, so the entry must read 'True', 'False' or
    ''' a number; other text raises InvalidCastException.
    ''' </summary>
    Public Function Get_START_Startup_Cache() As Boolean
        Get_START_Startup_Cache = ReadIniFile(GetIniFile, "OPTIONS", "CheckBoxLoadContactsOnStartup", "True")
    End Function

    ''' <summary>
    ''' Read on every AddDebugMessage call, so each debug message first loads the INI file.
    ''' </summary>
    Public Function IsInDebug() As Boolean
        IsInDebug = ReadIniFile(GetIniFile, "OPTIONS", "CheckBoxDebug", "False")
    End Function

    Public Function SipDaemonProcess() As Boolean
        SipDaemonProcess = ReadIniFile(GetIniFile, "OPTIONS", "CheckBoxCheckSip", "False")
    End Function

    Public Function SipStart() As Boolean
        ' The setting is read twice, once for the log line and once for the result.
        Utils.AddDebugMessage("SipStart=" & Utils.ReadIniFile(Utils.GetIniFile, "OPTIONS", "CheckBoxStartSip", "False"))
        SipStart = ReadIniFile(GetIniFile, "OPTIONS", "CheckBoxStartSip", "False")
        If SipStart = True Then
            Utils.AddDebugMessage("SipStart=True")
        Else
            Utils.AddDebugMessage("SipStart=False")
        End If
    End Function

    Public Function GetSip_Client() As Boolean
        GetSip_Client = ReadIniFile(GetIniFile, "OPTIONS", "CheckBoxSipClient", "True")
    End Function

    Public Function OpenContactFiche() As Boolean
        OpenContactFiche = ReadIniFile(GetIniFile, "OPTIONS", "CheckBoxOpenContact", "True")
    End Function

    Public Function Get_CRM_URL_CHECKED() As Boolean
        Get_CRM_URL_CHECKED = ReadIniFile(GetIniFile, "OPTIONS", "CheckBoxCrm", "False")
    End Function
    Public Function Get_CRM_URL_LINK() As String
        Get_CRM_URL_LINK = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxCrmLink", "https: //www.google.com/search?client=FenveDex&q=%number%")
    End Function
    ''' <summary>
    ''' Licence values come from licence.ini, not the main settings file.
    ''' </summary>
    Public Function Get_Licence_Name() As String
        Get_Licence_Name = ReadIniFile(GetIniFileLicence, "LICENCE", "LICENCE_NAME", "")
    End Function
    Public Function Get_Licence_Install() As String
        ' With no stored value each call returns the current timestamp, so the default changes
        ' between calls.
        Get_Licence_Install = ReadIniFile(GetIniFileLicence, "LICENCE", "LICENCE_INSTALL", GetDateInfo())
    End Function
    Public Function Get_Licence_KEY() As String
        ' The default is non-numeric, so with no stored key Stringtolong gives 0 and IsRegistered
        ' reports an unregistered copy.
        Get_Licence_KEY = ReadIniFile(GetIniFileLicence, "LICENCE", "LICENCE_KEY", "**Non Enregistré **")
    End Function

    Public Function Get_Plugin_G_CheckBox() As Boolean
        Get_Plugin_G_CheckBox = ReadIniFile(GetIniFile, "OPTIONS", "CheckBoxPluginG", "False")
    End Function
    Public Function Get_DarkMode() As Boolean
        Get_DarkMode = ReadIniFile(GetIniFile, "OPTIONS", "CheckBoxDarkMode", "False")
    End Function

    ''' <summary>
    ''' aForm is untyped and late-bound, so any object with a BackColor works; nothing changes when
    ''' dark mode is off.
    ''' </summary>
    Public Function SetColorForm(ByRef aForm)
        If Get_DarkMode() = True Then
            aForm.BackColor = GetDarkFormColor()
        End If
    End Function


    Public Function GetDarkFormColor() As Color
        Return Color.FromArgb(102, 102, 102)
    End Function

    Public Function GetDarkControlColor() As Color
        Return Color.FromArgb(210, 210, 210)
    End Function

    Public Function Get_Plugin_G_Path() As String
        Get_Plugin_G_Path = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxPluginGPath", "")
    End Function
    Public Function Get_Plugin_G_CheckBoxNotif() As Boolean
        Get_Plugin_G_CheckBoxNotif = ReadIniFile(GetIniFile, "OPTIONS", "CheckBoxPluginGNotif", "False")
    End Function
    Public Function Get_NoConfirmOnSave() As Boolean
        Get_NoConfirmOnSave = ReadIniFile(GetIniFile, "OPTIONS", "CheckBoxNoconfirm", "False")
    End Function
    Public Function Get_Plugin_G_Notif() As String
        Get_Plugin_G_Notif = ReadIniFile(GetIniFile, "OPTIONS", "TextBoxNotifG", "")
    End Function
    ''' <summary>
    ''' Returns the physical address of the second interface in GetAllNetworkInterfaces order as
    ''' uppercase hex without separators; with fewer than two interfaces the index raises.
    ''' </summary>
    Function GetMacAddress()
        Dim myInterfaces As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
        Return myInterfaces(1).GetPhysicalAddress().ToString()
    End Function
    '//  modBddIni
    Public Function PrintDatabaseTel() As String
        ' Writes collContactsPhone as a one-section INI file mapping each number to a name;
        ' nothing is done before the cache is loaded.
        If collContactsPhone Is Nothing = True Then Exit Function

        Utils.AddDebugMessage("PrintDatabaseTel")
        ' The export time is recorded in the main settings file before writing.
        PrintIniFile(Utils.GetIniFile, "EXPORT", "DATABASE", Now)
        '/* Error handling */
        On Error Resume Next

        Dim myFormWait2 As FormWait
        myFormWait2 = New FormWait
        myFormWait2.ProgressBar1.Maximum = collContactsPhone.Count

        Dim myIniFile As String = Utils.Get_iniDatabase
        On Error Resume Next
        Dim myWriter As StreamWriter
        ' False overwrites the previous database and OpenTextFileWriter writes UTF-8; an open
        ' failure leaves myWriter Nothing under Resume Next, which ends the export below.
        myWriter = My.Computer.FileSystem.OpenTextFileWriter(myIniFile, False)

        Dim myct As Long

        If myWriter Is Nothing Then Exit Function

        ' The [DATABASE] header lets EditContactNotesFromTel read a number with ReadIniFile on
        ' Get_iniDatabase, section DATABASE, key equal to the number.
        myWriter.WriteLine("[DATABASE]")
        For Each ctItem In collContactsPhone
            ' ShowWaitForm is called per contact to refresh the shared form's label with the
            ' running count.
            ShowWaitForm("Création de la base de données des contacts " & myct & "/" & collContactsPhone.Count)
            '/* Set progress bar value to object counter */
            myFormWait2.ProgressBar1.Value = myct
            myct = myct + 1

            ' Each 'FullName#phone' value becomes 'phone=FullName': 'Name#0123456789' is written
            ' as '0123456789=Name'.
            Dim aLine As String = Split(ctItem, "#")(1) & "=" & Split(ctItem, "#")(0)
            myWriter.WriteLine(aLine)
        Next

        myWriter.Close()


        Utils.HideWaitForm()

        Utils.AddDebugMessage("/PrintDatabaseTel")
        Return collContactsPhone.Count & " contacts exportés dans " & Utils.Get_iniDatabase
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Writes contact.xml beside the configured program: one &lt;contact&gt; element per cached
    ''' number with the number and the XML-escaped name, presence and directory set to 0. Returns a
    ''' summary text, or Nothing when no program is configured or the file cannot be opened.
    ''' </summary>
    Public Function PrintContact4Sip() As String
        Utils.AddDebugMessage("PrintContact4Sip")
        If Utils.Get_Sip_ExePath = "" Then
            Utils.AddDebugMessage("PrintContact4Sip Get_Sip_ExePath() = Null")
            Exit Function
        End If

        Dim myFile As String = InfosNomFichier(Utils.Get_Sip_ExePath, TypeInfoFichier.InfoFichier_Chemin) & "contact.xml"
        On Error Resume Next

        Dim myWriter As StreamWriter
        myWriter = My.Computer.FileSystem.OpenTextFileWriter(myFile, False)
        If myWriter Is Nothing Then
            Exit Function
        End If

        myWriter.WriteLine("<contacts>")


        For Each ctItem In collContactsPhone
            ' SecurityElement.Escape turns &, <, >, quotes and apostrophes in the name into
            ' entities; numbers need no escaping as CleanPhoneNumber leaves only digits.
            Dim aLine As String = "<contact number=" & """" & Split(ctItem, "#")(1) & """" & "  name=" & """" & System.Security.SecurityElement.Escape(Split(ctItem, "#")(0)) & """" & "  presence=""0"" directory=""0"">"
            myWriter.WriteLine(aLine)
            myWriter.WriteLine("</contact>")
        Next

        myWriter.WriteLine("</contacts>")
        myWriter.Close()

        PrintContact4Sip = collContactsPhone.Count & " contacts exportés dans " & myFile

        Utils.AddDebugMessage("/PrintContact4Sip")
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Writes a semicolon-separated contact.csv beside the configured program: a header, then for
    ''' each cached number the name cut to 50 characters with ';' removed, '+33' plus the last nine
    ''' digits, and three empty columns. Example: 'Name#0123456789' gives 'Name;+33123456789;;;'.
    ''' </summary>
    Public Function PrintContact4Nfon() As String
        If collContactsPhone Is Nothing Then Exit Function
        Dim myFile As String = InfosNomFichier(Utils.Get_Sip_ExePath, TypeInfoFichier.InfoFichier_Chemin) & "contact.csv"

        Dim myWriter As StreamWriter
        myWriter = My.Computer.FileSystem.OpenTextFileWriter(myFile, False)

        myWriter.WriteLine("displayName" & ";" & "destination" & ";" & "visibleFor" & ";" & "vpnTargetNumber" & ";" & "vpnProvider")
        Dim V As String
        For Each ctItem In collContactsPhone
            ' Cutting to 50 before removing ';' can leave fewer than 50 characters.
            V = Replace(Left(Split(ctItem, "#")(0), 50), ";", "")
            V = V & ";" & "+33" & Right(Split(ctItem, "#")(1), 9) & ";;;"
            myWriter.WriteLine(V)
        Next

        myWriter.Close()

        PrintContact4Nfon = collContactsPhone.Count & " contacts exportés dans " & myFile
    End Function

    ''' <summary>
    ''' Returns the address of the selected item in an explorer: a mail's sender, replaced by the
    ''' primary SMTP address when the sender is an Exchange user, or a contact's first email. Each
    ''' step is logged through AddDebugMessage.
    ''' </summary>
    Public Function GetSelectedEmail() As String
        Dim mMail As MailItem
        Dim mContact As ContactItem
        Dim olObj As Object

        Dim utilApp As Outlook.Application
        utilApp = getOutlook()

        On Error Resume Next
        Utils.AddDebugMessage("GetSelectedEmail")

        Select Case TypeName(utilApp.ActiveWindow)
            Case "Explorer", "ExplorerClass"
                Utils.AddDebugMessage("Case explorer | ExplorerClass")
                If utilApp.ActiveExplorer.Selection IsNot Nothing Then

                    Utils.AddDebugMessage("Object found")
                    olObj = utilApp.ActiveExplorer.Selection.Item(1)
                    If olObj Is Nothing Then
                        Utils.AddDebugMessage("Object found > no selection")
                        Exit Function
                    End If

                    If olObj.Class = OlObjectClass.olMail Then
                        Utils.AddDebugMessage("Object found > email")
                        mMail = olObj
                        GetSelectedEmail = mMail.SenderEmailAddress
                        Utils.AddDebugMessage("Object found > email=" & GetSelectedEmail)
                        If Not mMail.Sender Is Nothing Then
                            ' Exchange senders carry an internal directory address, so the
                            ' ExchangeUser's PrimarySmtpAddress replaces it.
                            If mMail.Sender.AddressEntryUserType = OlAddressEntryUserType.olExchangeUserAddressEntry Or mMail.Sender.AddressEntryUserType = OlAddressEntryUserType.olExchangeRemoteUserAddressEntry Then
                                Dim exchUser As ExchangeUser

                                exchUser = mMail.Sender.GetExchangeUser()

                                GetSelectedEmail = exchUser.PrimarySmtpAddress
                            End If

                        End If
                    ElseIf olObj.Class = OlObjectClass.olContact Then
                        mContact = olObj
                        GetSelectedEmail = mContact.Email1Address
                    End If
                End If
            Case "Inspector"
                GetSelectedEmail = utilApp.ActiveInspector.CurrentItem
                Utils.AddDebugMessage("Inspector")
            Case Else

                Utils.AddDebugMessage("Object : " & TypeName(utilApp.ActiveWindow))
        End Select

        utilApp = Nothing
    End Function

    ''' <summary>
    ''' Returns the selected mail in an explorer, or the open item in an inspector when it is a
    ''' mail; a selected contact or other item gives Nothing.
    ''' </summary>
    Public Function GetSelectedEmailObj() As MailItem
        Dim mMail As MailItem
        Dim mContact As ContactItem
        Dim olObj As Object
        Dim utilApp As Outlook.Application
        utilApp = getOutlook()

        On Error Resume Next
        Select Case TypeName(utilApp.ActiveWindow)
            Case "Explorer", "ExplorerClass"
                If utilApp.ActiveExplorer.Selection IsNot Nothing Then
                    olObj = utilApp.ActiveExplorer.Selection.Item(1)
                    If olObj Is Nothing Then
                        Exit Function
                    End If

                    If olObj.Class = OlObjectClass.olMail Then
                        mMail = olObj
                        GetSelectedEmailObj = mMail
                        If Not mMail.Sender Is Nothing Then
                            If mMail.Sender.AddressEntryUserType = OlAddressEntryUserType.olExchangeUserAddressEntry Or mMail.Sender.AddressEntryUserType = OlAddressEntryUserType.olExchangeRemoteUserAddressEntry Then
                                Dim exchUser As ExchangeUser

                                exchUser = mMail.Sender.GetExchangeUser()

                            End If
                        End If
                    ElseIf olObj.Class = OlObjectClass.olContact Then
                        mContact = olObj

                    End If
                End If
            Case "Inspector"
                GetSelectedEmailObj = utilApp.ActiveInspector.CurrentItem
            Case Else
                Debug.Print(TypeName(utilApp.ActiveWindow))
        End Select

        utilApp = Nothing
    End Function

    ''' <summary>
    ''' Late-bound form of the Exchange lookup: calls GetExchangeUser on entry by reflection, reads
    ''' PrimarySmtpAddress, and releases the COM object in Finally even when the read throws. Empty
    ''' string for a Nothing entry or when no Exchange user comes back.
    ''' </summary>
    Private Function GetSMTPAddressViaOutlookObjectModel(entry As Object) As String

        Dim address As String
        If IsNothing(entry) = False Then
            Dim exchUser As Object = entry.GetType.InvokeMember("GetExchangeUser", Reflection.BindingFlags.InvokeMethod, Nothing, entry, New Object() {})

            If exchUser IsNot Nothing Then
                Try
                    address = exchUser.GetType.InvokeMember("PrimarySmtpAddress", Reflection.BindingFlags.GetProperty, Nothing, exchUser, New Object() {}).ToString()
                Finally
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(exchUser)
                End Try
            Else
                address = String.Empty
            End If
        Else
            address = String.Empty
        End If

        Return address
    End Function

    ''' <summary>
    ''' Finds a contact by first email address, then by second; Nothing when neither matches. COM
    ''' errors are shown in a message box.
    ''' </summary>
    Public Function GetContactObjectByEmail(ContactEmail As String) As Outlook.ContactItem
        If PstFolderContact Is Nothing Then Exit Function

        On Error Resume Next
        Dim mItems As Outlook.Items
        Dim mContact As Outlook.ContactItem

        mItems = PstFolderContact.Items
        mContact = mItems.Find("[Email1Address] = '" & Replace(ContactEmail, "'", "''") & "'")

        If mContact Is Nothing = False Then
            GetContactObjectByEmail = mContact
        Else
            mContact = mItems.Find("[Email2Address] = '" & Replace(ContactEmail, "'", "''") & "'")
            If mContact Is Nothing = False Then
                GetContactObjectByEmail = mContact
            End If
        End If

        If Err.Number <> 0 Then
            MsgBox(Err.Description, vbExclamation)
        End If
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Normalises the number and formats it as five space-separated pairs, because Find compares
    ''' the stored text exactly: only numbers stored like '01 23 45 67 89' match. Business, business
    ''' 2, home and home 2 are tried in turn.
    ''' </summary>
    Public Function GetContactObjectByPhone(aPhone As String) As Outlook.ContactItem
        aPhone = Utils.FormatTelNumber(Utils.CleanPhoneNumber(aPhone))
        If PstFolderContact Is Nothing Then Exit Function
        On Error Resume Next
        Dim mItems As Outlook.Items
        Dim mContact As Outlook.ContactItem

        mItems = PstFolderContact.Items
        mContact = mItems.Find("[BusinessTelephoneNumber] = '" & aPhone & "'")

        If mContact Is Nothing = False Then
            GetContactObjectByPhone = mContact
        Else
            mContact = mItems.Find("[Business2TelephoneNumber] = '" & aPhone & "'")
            If mContact Is Nothing = False Then
                GetContactObjectByPhone = mContact
            Else
                mContact = mItems.Find("[HomeTelephoneNumber] = '" & aPhone & "'")
                If mContact Is Nothing = False Then
                    GetContactObjectByPhone = mContact
                Else
                    mContact = mItems.Find("[Home2TelephoneNumber] = '" & aPhone & "'")
                    If mContact Is Nothing = False Then
                        GetContactObjectByPhone = mContact
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Exact full-name match; Nothing when absent or the folder is unset.
    ''' </summary>
    Public Function GetContactObjectByName(ContactName As String) As Outlook.ContactItem
        If PstFolderContact Is Nothing Then Exit Function
        On Error Resume Next
        Dim mItems As Outlook.Items
        Dim mContact As Outlook.ContactItem

        mItems = PstFolderContact.Items
        mContact = mItems.Find("[FullName] = '" & Replace(ContactName, "'", "''") & "'")

        If mContact Is Nothing = False Then
            GetContactObjectByName = mContact
        End If
    End Function

    '*  Charge l'objet PstFolderCrm    '*/
    Public Sub SetPstContact()
        ' Static flags limit each failure message and options dialog to the first failure per
        ' process; later calls retry the lookup silently.
        Static ContactFolderMessageShown As Boolean
        Static CrmFolderMessageShown As Boolean

        If Utils.PstFolderContact Is Nothing Then
            Utils.AddDebugMessage("SetPstContact => PstFolderContact Is Nothing")
            ' GetFolder returns Nothing for a wrong path instead of raising.
            Utils.PstFolderContact = Utils.GetFolder(Utils.Get_Path_PST_Contacts)

            If Utils.PstFolderContact Is Nothing And ContactFolderMessageShown = False Then
                Utils.AddDebugMessage("SetPstContact => PstFolderContact Is Nothing /!\")
            End If

            If Utils.PstFolderContact Is Nothing And ContactFolderMessageShown = False Then
                ContactFolderMessageShown = True
                MsgBox("Impossible de charger le répertoire des contacts !" & vbCrLf & Utils.Get_Path_PST_Contacts, vbCritical + MsgBoxStyle.SystemModal)

                ' The options form opens modally so the path can be corrected; the folder is not
                ' looked up again in this call.
                Dim myFormOptions As FormMain = New FormMain
                myFormOptions.ShowDialog()
            End If
        End If

        ' The CRM folder is handled independently, so a missing contacts folder does not prevent
        ' its lookup.
        If Utils.PstFolderCRM Is Nothing Then
            Utils.PstFolderCRM = Utils.GetFolder(Utils.Get_Path_PST_CRM)

            If Utils.PstFolderCRM Is Nothing Then
                Utils.AddDebugMessage("SetPstContact => PstFolderCRM Is Nothing /!\")
            End If

            If Utils.PstFolderCRM Is Nothing And CrmFolderMessageShown = False Then
                CrmFolderMessageShown = True
                MsgBox("Impossible de charger le répertoire du CRM !" & vbCrLf & Utils.Get_Path_PST_CRM, vbCritical + MsgBoxStyle.SystemModal)

                Dim myFormOptions As FormMain = New FormMain
                myFormOptions.ShowDialog()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens a new contact form, left unsaved, prefilled with the email and business phone; when
    ''' the email has an '@' the part after it goes into Companies.
    ''' </summary>
    Public Sub CreerContact(Optional ByVal EmailContact As String = "", Optional ByVal TelContact As String = "")

        On Error Resume Next
        Dim newContact As Outlook.ContactItem
        newContact = PstFolderContact.Items.Add(OlItemType.olContactItem)     'Create a new contact
        newContact.Email1Address = EmailContact
        If InStr(EmailContact, "@") > 0 Then newContact.Companies = Split(EmailContact, "@", , vbTextCompare)(1)
        newContact.BusinessTelephoneNumber = TelContact
        newContact.Display()
        If Err.Number <> 0 Then
            MsgBox(Err.Description, vbExclamation)
            Exit Sub

        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Creates and saves a contact with name and business phone without showing it.
    ''' </summary>
    Public Sub CreerContact2(ByVal NomContact As String, ByVal TelContact As String)

        On Error Resume Next
        Dim newContact As Outlook.ContactItem
        newContact = PstFolderContact.Items.Add(OlItemType.olContactItem)     'Create a new contact
        newContact.FullName = NomContact
        newContact.BusinessTelephoneNumber = TelContact
        newContact.Save()
        If Err.Number <> 0 Then
            MsgBox(Err.Description, vbExclamation)
            Exit Sub
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Registered when the stored key, read as a number, is positive and equal to the numeric value
    ''' of the XOR-encoded licence name. Both sides go through Val, so only their leading digits
    ''' count.
    ''' </summary>
    Public Function IsRegistered() As Boolean
        Dim mname As String
        Dim mlicence As String
        Dim mcherchecode As String


        mname = Get_Licence_Name()
        mlicence = Get_Licence_KEY()

        mcherchecode = Encode(mname)

        If Stringtolong(mlicence) > 0 Then
            If Stringtolong(mlicence) = Stringtolong(mcherchecode) Then
                IsRegistered = True
            End If
        End If

        Utils.AddDebugMessage("IsRegistered=" & IsRegistered)
    End Function


    ''' <summary>
    ''' Unregistered copies: the first check stores the current time as CHECK_DATE and warns; from
    ''' seven days later LicenceCritical is set. Registered copies: the online check runs at most
    ''' every seven days, its time kept under LICENCE_VALIDE, and a failed check sets
    ''' LicenceCritical.
    ''' </summary>
    Public Sub LicenceVerif()
        Dim mbddDate As DateTime


        If IsRegistered() = False Then
            If Utils.ReadIniFile(Utils.GetIniFile, "LICENCE", "CHECK_DATE", "") = "" Then
                ' Now is stored as culture-formatted text, and Convert.ToDateTime below parses it
                ' back with the current culture.
                Utils.PrintIniFile(Utils.GetIniFile, "LICENCE", "CHECK_DATE", Now)
                MsgBox("Pensez à rentrer votre clef de licence dans les options." & vbCrLf & "Le logiciel cessera de fonctionner dans 7 jours", vbCritical + vbQuestion + MsgBoxStyle.SystemModal)
            End If

            ' The fixed default date lies far in the past, so a missing entry counts as overdue.
            mbddDate = Convert.ToDateTime(Utils.ReadIniFile(Utils.GetIniFile, "LICENCE", "CHECK_DATE", "04/01/1976"))


            If DateDiff(DateInterval.Day, mbddDate, Now) >= 7 Then
                LicenceCritical = True
                MsgBox("Ah mince il y a un problème de licence." & vbCrLf & "Le CRM s'est automatiquement désactivé.", vbCritical + MsgBoxStyle.SystemModal, "ValbeVex CRM")
            End If

        Else
            mbddDate = Convert.ToDateTime(Utils.ReadIniFile(Utils.GetIniFile, "LICENCE_VALIDE", "CHECK_DATE", "04/01/1976"))


            ' The check time is saved before querying, so a failed or offline check is not retried
            ' until seven days later.
            If DateDiff(DateInterval.Day, mbddDate, Now) >= 7 Then
                Utils.PrintIniFile(Utils.GetIniFile, "LICENCE_VALIDE", "CHECK_DATE", Now)
                If CheckLicence() = False Then
                    LicenceCritical = True
                    MsgBox("Ah mince il y a un problème de licence." & vbCrLf & "Le CRM s'est automatiquement désactivé.", vbCritical + MsgBoxStyle.SystemModal, "ValbeVex CRM")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queries the licence service with the licence name, spaces turned into '_', and returns False
    ''' only when the text between &lt;status&gt; and &lt;/status&gt; is exactly '0'. Network and
    ''' parse errors are caught and leave True.
    ''' </summary>
    Function CheckLicence() As Boolean
        Try
            Dim download As New WebClient
            Dim pagehtml As Byte()
            Dim adresse As Uri
            Dim html As String

            Dim oResults As Long = 0

            CheckLicence = True
            Dim aasplit() As String
            Dim asplitStatus() As String
            Dim asplitSms() As String

            adresse = New Uri("https://licence.example/index.php/crm-licence/?licencename=" & Replace(Get_Licence_Name, " ", "_"))
            pagehtml = download.DownloadData(adresse)
            html = System.Text.Encoding.ASCII.GetString(pagehtml)

            aasplit = Split(html, "<licence_name>")
            html = aasplit(1)

            aasplit = Split(html, "</licence_name>")

            asplitStatus = Split(html, "<status>")
            html = asplitStatus(1)

            asplitStatus = Split(html, "</status>")

            ' The <sms> tag is parsed before the status test, so a response without it throws
            ' first and leaves the result True.
            asplitSms = Split(html, "<sms>")
            html = asplitSms(1)

            asplitSms = Split(html, "</sms>")
            If asplitStatus(0).ToString = "0" Then CheckLicence = False

        Catch ex As System.Exception

        End Try

    End Function

    ''' <summary>
    ''' Dns.GetHostName can differ from Environment.MachineName, used by GetPcName, in letter case
    ''' or length.
    ''' </summary>
    Public Function GetComputerName() As String
        Return System.Net.Dns.GetHostName()
    End Function

    '<Tel>

    Public Function FormatTelNumber(ByVal aTel As String) As String
        On Error Resume Next
        ' Cleaning first yields ten digits starting with '0', which are cut into five pairs: '+33
        ' 1 23 45 67 89' gives '01 23 45 67 89', the form GetContactObjectByPhone searches for.
        aTel = Utils.CleanPhoneNumber(aTel)
        Dim mFormated As String = Mid(aTel, 1, 2) & " " & Mid(aTel, 3, 2) & " " & Mid(aTel, 5, 2) & " " & Mid(aTel, 7, 2) & " " & Mid(aTel, 9, 2)
        FormatTelNumber = mFormated
        On Error GoTo 0
    End Function

    '</Tel>

    Public Function DownloadFile(ByVal Url As String, ByVal SaveAs As String)
        Dim user As String = ""
        Dim password As String = ""

        ' Shows the wait form, downloads Url to SaveAs with WebClient, then hides the form; a
        ' failure is reported in a message box and nothing is returned.
        ShowWaitForm("Téléchargement en cours...")
        On Error Resume Next

        Dim client As New WebClient
        ' Empty credentials are set explicitly instead of leaving the default ones.
        client.Credentials = New NetworkCredential(user, password)
        client.DownloadFile(Url, SaveAs)

        ' The form is only hidden, so myFormWait keeps the instance for the next ShowWaitForm.
        myFormWait.Visible = False
        If Err.Number <> 0 Then
            MsgBox("Erreur de téléchargement " & Err.Description, vbExclamation)
        End If
        On Error GoTo 0
    End Function

    Sub CTqui(ByVal aPhoneNumber As String)
        ' Opens a reverse phone directory search for aPhoneNumber through the shell, which hands
        ' the address to the default browser.
        ShellExecuteMitarix("https://www.pagesjaunes.fr/annuaireinverse/recherche?quoiqui=" & aPhoneNumber & "&univers=annuaireinverse&idOu=", "")
    End Sub

    ''' <summary>
    ''' Imports contacts from each .csv directly inside the configured folder: the first line is
    ''' read as headings, every later line becomes a saved contact in the company '!Prospect', and
    ''' the file is renamed to '.OK' so the next run skips it. After a file that created a contact,
    ''' a notification mail with the last contact's notes goes to the configured address.
    ''' </summary>
    Public Function ProcessGPlugin()
        If Utils.Get_Plugin_G_CheckBox() = False Then
            Utils.AddDebugMessage("ProcessGPlugin > Disabled")
            Exit Function
        End If
        If Get_Plugin_G_Path() = "" Then
            Utils.AddDebugMessage("ProcessGPlugin > enabled but no Path")
            Exit Function
        End If

        ' SetPstContact resolves PstFolderContact, which every new contact is added to.
        Utils.SetPstContact()
        Utils.AddDebugMessage("SetPstContact()")

        Dim aList As List(Of String) = GetallFiles(Utils.Get_Plugin_G_Path, "*.csv")
        Dim aLigne As String

        Dim aISHeadingLine As Boolean = False
        Dim aHeadingString() As String
        Dim i As Integer
        Dim Contact As Outlook.ContactItem

        Utils.AddDebugMessage("ProcessGPlugin > fichier a traiter :" & aList.Count)
        If aList.Count = 0 Then
            Exit Function
        End If

        For i = 0 To aList.Count - 1

            On Error Resume Next
            Contact = Nothing

            Dim myReader As New IO.StreamReader(aList(i))
            ' ReadLine returns Nothing at the end of file and appending "" turns it into '', which
            ' ends the loop; an empty line inside the file stops reading in the same way.
            aLigne = myReader.ReadLine & ""
            If Err.Number <> 0 Then
                Utils.AddDebugMessage("ProcessGPlugin > fichier en erreur :" & aList(i) & " ->" & Err.Description)
                MsgBox("Plugin G > Erreur de lecture de :  " & aList(i), vbCritical, "Erreur lors de l'ouverture du fichier.")
            End If

            On Error GoTo 0

            Do While aLigne <> ""
                ' Quotes are removed and fields split on ';'; the fixed indexes below pick the
                ' columns.
                aLigne = Replace(aLigne, Chr(34), "")
                Dim aSplit() As String = Split(aLigne, ";")

                If aISHeadingLine = False Then
                    aISHeadingLine = True

                    ' Headings are taken from the first file processed and reused for later files,
                    ' whose own first line is skipped.
                    If IsNothing(aHeadingString) = True Then
                        aHeadingString = aSplit
                    End If
                Else
                    On Error Resume Next
                    Contact = PstFolderContact.Items.Add(OlItemType.olContactItem)     'Create a new contact
                    ' Column mapping: 13 email, 9 first name, 10 last name, 16 to 19 home address,
                    ' street, city and postal code, 14 phone; a short line raises on a missing
                    ' index and Resume Next leaves that field empty.
                    Contact.Email1Address = aSplit(13)
                    Contact.FirstName = aSplit(9)
                    Contact.LastName = aSplit(10)
                    Contact.HomeAddress = aSplit(16)
                    Contact.HomeAddressStreet = aSplit(17)
                    Contact.HomeAddressCity = aSplit(18)
                    Contact.HomeAddressPostalCode = aSplit(19)
                    Contact.CompanyName = "!Prospect"
                    Contact.BusinessTelephoneNumber = FormatTelNumber(CleanPhoneNumber(aSplit(14)))

                    ' Every heading is written as 'heading=value' into the notes, so the whole
                    ' source line is kept with the contact.
                    For ht As Long = 0 To aHeadingString.Length - 1
                        Contact.Body = Contact.Body & vbCrLf & aHeadingString(ht) & "=" & aSplit(ht)
                    Next
                    Contact.Save()
                    On Error GoTo 0


                End If

                aLigne = myReader.ReadLine & ""
            Loop
            myReader.Close()

            ' The new name is the file name without extension plus '.OK': 'leads.csv' becomes
            ' 'leads.OK', no longer matched by '*.csv'.
            My.Computer.FileSystem.RenameFile(aList(i), InfosNomFichier(aList(i), TypeInfoFichier.InfoFichier_Nom) & ".OK")

            ' Reset so the next file's first line is read as a heading line again.
            aISHeadingLine = False
            ' A file with no contact line sends no notification.
            If Contact Is Nothing Then Continue For

            Dim omail As Outlook.MailItem = getOutlook.CreateItem(OlItemType.olMailItem)

            ' Contact is the last one created from this file; only its name and notes appear in
            ' the mail.
            omail.Subject = "[FenveDex] Import automatique effectué de " & Contact.FirstName & " " & Contact.LastName
            omail.BodyFormat = OlBodyFormat.olFormatHTML
            omail.To = Utils.Get_Plugin_G_Notif()
            omail.Body = "Bonjour, " & vbCrLf & "Vous avez un contact a traiter :" & vbCrLf & Contact.Body & vbCrLf & vbCrLf & "Merci."

            omail.Send()
        Next

        Utils.AddDebugMessage("/ProcessGPlugin")
    End Function

    ''' <summary>
    ''' Replies to newMail and sends the reply at once. Opening a request quotes the helpdesk.ini
    ''' counter as the reference, stores counter + 1 and tags the subject as open; closing keeps the
    ''' subject up to the first '|&gt;' and tags it as closed. The HTML message goes before the
    ''' quoted original; True is returned when no error was trapped.
    ''' </summary>
    Public Function HelpDeskSendResponse(ByRef newMail As Outlook.MailItem, ModeleMail As String, AddOnSujet As String, TrueForOpenFalseForClose As Boolean)
        ' envoi immediatement
        On Error Resume Next

        Dim repMessage As Outlook.MailItem
        repMessage = newMail.Reply()

        Dim Msg As String
        Dim LastBatch As String

        If TrueForOpenFalseForClose = True Then


            ' Example: a stored counter 5 gives reference #5 in the reply and 6 written back; a
            ' missing file or key starts at 0.
            LastBatch = ReadIniFile(Utils.Get_PATH_ModelesMsg() & "helpdesk.ini", "Num_Ticket", "Num_Ticket", "0")

            Msg = "Bonjour," _
        & "<br>" _
        & "Votre demande a bien été enregistrée sous la référence #" & LastBatch & "." _
        & "<br>" _
        & "Elle sera traitée dans les plus brefs délais." _
        & "<br>" _
        & "<br>" _
        & "Bonne journée," _
        & "<br>" _
        & " -- Le service Client ValbeVex --"


            ' Stringtolong turns a non-numeric stored value into 0, so the counter restarts at 1.
            PrintIniFile(Utils.Get_PATH_ModelesMsg() & "helpdesk.ini", "Num_Ticket", "Num_Ticket", Stringtolong(LastBatch) + 1)

            repMessage.Subject = "[ValbeVex #" & LastBatch & "] " & repMessage.Subject & " |> Ouvert"
        Else
            Msg = "Bonjour," _
                    & "<br>" _
                    & "Votre demande a été cloturée." _
                    & "<br>" _
                    & "<br>" _
                    & "Bonne journée," _
                    & "<br>" _
                    & " -- Le service Client ValbeVex --"

            ' Example: 'RE: [X #5] Help |> Ouvert' keeps 'RE: [X #5] Help ' and ends with ' |>
            ' Clos'.
            repMessage.Subject = Split(repMessage.Subject, "|>", , vbTextCompare)(0) & " |> Clos"
        End If


        ' Prepending keeps the quoted original mail below the new text.
        repMessage.HTMLBody = Msg & "<br>" & vbCrLf & repMessage.HTMLBody

        repMessage.Send()
        HelpDeskSendResponse = Err.Number = 0
        On Error GoTo 0

    End Function

    Public Function HelpDeskCreateTask(ByRef newMail As Outlook.MailItem)
        ' Senders listed in the EXCLUDE section of helpdesk.ini get no task.
        If ReadIniFile(Utils.Get_PATH_ModelesMsg() & "helpdesk.ini", "EXCLUDE", newMail.SenderEmailAddress, "") <> "" Then
            Exit Function
        End If

        Dim taskItem As Outlook.TaskItem
        ' Il faut également les destinataires

        taskItem = mOutlook.CreateItem(Outlook.OlItemType.olTaskItem)
        Dim strBody As String
        strBody = ""

        ' The body lists every recipient address, one per line, followed by the mail text.
        For Each R In newMail.Recipients
            If strBody = "" Then
                strBody = R.Address
            Else
                strBody = strBody & vbCrLf & R.Address
            End If
        Next

        strBody = strBody & vbCrLf & newMail.Body

        With taskItem

            .Subject = newMail.Subject
            .StartDate = newMail.ReceivedTime
            ' Due in three days; the reminder fires at midnight two days from today, since Today
            ' has no time part.
            .DueDate = Today.AddDays(3)
            .ReminderSet = True
            .ReminderTime = Today.AddDays(2)

            .Body = strBody
            .Categories = "HotLine"

            Dim mSociete As String = GetContactSocietyFromEmail(newMail.SenderEmailAddress)
            ' Without a known company, the sender's domain after '@' is used; an address without
            ' '@' leaves Companies empty.
            If mSociete = "" Then
                If InStr(newMail.SenderEmailAddress, "@") > 0 Then
                    mSociete = Split(newMail.SenderEmailAddress, "@")(1)
                End If
            End If
            .Companies = mSociete
            .Save()
        End With

        taskItem = Nothing
        HelpDeskCreateTask = Err.Number = 0
        On Error Resume Next
    End Function

    ''' <summary>
    ''' Writes a .reg file in the notes folder that sets this add-in's value to 1 under Outlook's
    ''' Resiliency AddinList policy key, then opens it through the shell so the registry editor can
    ''' import it once the user confirms.
    ''' </summary>
    Public Sub ForcePlugin()
        Dim myFile As String = Utils.Get_Path_Notes() & "activerFenveDex.reg"
        On Error Resume Next

        Dim myWriter As StreamWriter
        myWriter = My.Computer.FileSystem.OpenTextFileWriter(myFile, False)
        If myWriter Is Nothing Then
            MsgBox("Erreur dans la création de " & myFile, vbInformation)
            Exit Sub
        End If

        ' The first line is the header the registry editor requires for version 5 .reg files.
        myWriter.WriteLine("Windows Registry Editor Version 5.00")
        myWriter.WriteLine("[HKEY_CURRENT_USER\SOFTWARE\Policies\Microsoft\Office\16.0\Outlook\Resiliency\AddinList]")
        myWriter.WriteLine("FenveDex=1")
        myWriter.Close()

        ShellExecuteMitarix(myFile, "")

        On Error GoTo 0
    End Sub
End Module
