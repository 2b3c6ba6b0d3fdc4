Imports Microsoft.Office.Interop.Outlook

''' <summary>Start-up and shutdown of the add-in in the Outlook stand-in host.</summary>
Public Class HostTests
    Implements IDisposable
    Private ReadOnly Box As New Sandbox()

    Private Function StartHost() As OutlookHost
        ' The mailbox lives under the sandbox root, and the add-in is loaded from the assembly
        ' that holds ThisAddIn, the one built with these tests.
        Return OutlookHost.Start(Path.Combine(Box.Root, "mailbox"), GetType(ThisAddIn).Assembly.Location)
    End Function

    <Fact>
    Public Sub FirstStartWarnsAsksForOptionsShowsTheRibbonAndCachesContacts()
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05")
        Dim host As OutlookHost
        Using answers As New Dialogs()
            ' A first start opens the options window; the Dialogs timer closes it and records it
            ' as "[FormMain]".
            answers.Close.Add("FormMain")
            host = StartHost()
            Assert.Contains(answers.Messages, Function(m) m.StartsWith("Pensez à rentrer votre clef de licence"))
            Assert.Contains(answers.Messages, Function(m) m.StartsWith("Premier lancement"))
            Assert.Contains("[FormMain]", answers.Messages)
        End Using
        ' The first start writes both values into the ini file, so the next test can simulate a
        ' later start by setting them beforehand.
        Assert.NotEqual("", Utils.ReadIniFile(Utils.GetIniFile(), "OPTIONS", "FIRST_SHELL", ""))
        Assert.NotEqual("", Utils.ReadIniFile(Utils.GetIniFile(), "LICENCE", "CHECK_DATE", ""))
        ' Unregistered: Options stays enabled, the licensed commands are not; no task pane, no timer.
        Assert.True(host.RibbonControl("ButtonOptions").Enabled)
        Assert.False(host.RibbonControl("ButtonRanger").Enabled)
        Assert.Equal("Options", host.RibbonControl("ButtonOptions").Text)
        ' Without a licence, the host window's right-hand pane area gets no control.
        Assert.Equal(0, host.Window.PaneArea.Controls.Count)
        Assert.Null(ThisAddIn._timer)
        ' The stored phone "01 02 03 04 05" is cached under its digits only.
        Assert.True(Utils.collContactsNameByPhone.Contains("0102030405"))
    End Sub

    <Fact>
    Public Sub ALaterStartAsksNothingAndClosingRunsTheShutdown()
        Box.SetOption("FIRST_SHELL", Now)
        Utils.PrintIniFile(Utils.GetIniFile(), "LICENCE", "CHECK_DATE", Now)
        ' Resetting mFormDebug rules out a debug window left over from another test.
        Utils.mFormDebug = Nothing
        Using answers As New Dialogs()
            Dim host = StartHost()
            ' An SMS window is set by hand so the test can check that the shutdown run on closing
            ' clears it.
            Utils.myFormSms = New FormSms()
            host.Window.Close()
            Assert.Empty(answers.Messages)
        End Using
        Assert.Null(Utils.myFormSms)
    End Sub

    <Fact>
    Public Sub WithDebugEachMessageGoesToTheDebugFileAndWindow()
        Box.SetOption("FIRST_SHELL", Now)
        Box.SetOption("CheckBoxDebug", "True")
        Utils.AddDebugMessage("bonjour")
        ' The debug file sits under config/valbevex in the sandbox root.
        Dim log = File.ReadAllText(Path.Combine(Box.Root, "config", "valbevex", "!debug.txt"))
        Assert.Contains("bonjour", log)
        Assert.Contains("bonjour", Utils.mFormDebug.TextBoxDebug.Text)
    End Sub

    <Fact>
    Public Sub AContactIsFoundByItsEmailThroughItemsFind()
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05")
        Box.AddContact("Léa O'Neil", "lea@oneil.fr", "O'Neil", "")
        ' Lookups by email search the folder held in PstFolderContact, so it is set first; the
        ' apostrophe in the second contact checks that the Find filter copes with quotes, and the
        ' upper-case address checks that case is ignored.
        Utils.PstFolderContact = Box.Outlook.Session.GetDefaultFolder(OlDefaultFolders.olFolderContacts)
        Assert.Equal("Jean Dupont", Utils.GetContactObjectByEmail("JEAN@acme.fr").FullName)
        Assert.Equal("O'Neil", Utils.GetContactSocietyFromEmail("lea@oneil.fr"))
        Assert.Null(Utils.GetContactObjectByEmail("nobody@acme.fr"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
