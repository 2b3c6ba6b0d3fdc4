''' <summary>
''' Checks the Utils helpers, each test in its own sandbox: settings written to and read from an ini
''' file, the defaults given for a missing file, section or key, phone numbers cleaned and
''' formatted, the default folders built on DirExe, and a file copy over a longer file. Every file a
''' test writes lies under Box.Root, which Dispose deletes.
''' </summary>
Public Class UtilsTests
    Implements IDisposable
    Private ReadOnly Box As New Sandbox()

    <Fact>
    Public Sub SettingsWrittenAreReadBackAndTheRestOfTheFileStays()
        Dim ini = Path.Combine(Box.Root, "settings.ini")
        Utils.PrintIniFile(ini, "OPTIONS", "TextBoxPathPj", "pj-1")
        Utils.PrintIniFile(ini, "LICENCE", "CHECK_DATE", "01/12/2026")
        ' The same section and key in lower case replace the earlier value rather than adding one,
        ' so both are matched without regard to case; the count at the end checks that only one
        ' such line remains.
        Utils.PrintIniFile(ini, "options", "textboxpathpj", "pj-2")
        Utils.PrintIniFile(ini, "OPTIONS", "TextBoxScan", "scan")

        Assert.Equal("pj-2", Utils.ReadIniFile(ini, "OPTIONS", "TextBoxPathPj", "default"))
        Assert.Equal("01/12/2026", Utils.ReadIniFile(ini, "LICENCE", "CHECK_DATE", ""))
        Assert.Equal("scan", Utils.ReadIniFile(ini, "OPTIONS", "TextBoxScan", ""))
        Assert.Equal(1, File.ReadAllLines(ini).Count(Function(l) l.StartsWith("TextBoxPathPj", StringComparison.OrdinalIgnoreCase)))
    End Sub

    <Fact>
    Public Sub AnAbsentKeyOrFileGivesTheDefault()
        Dim ini = Path.Combine(Box.Root, "settings.ini")
        ' The file does not exist yet here, so the default comes back before anything is written.
        Assert.Equal("350", Utils.ReadIniFile(ini, "INTERFACE", "PANEL_WIDTH", "350"))
        Utils.PrintIniFile(ini, "INTERFACE", "OTHER", "1")
        Assert.Equal("350", Utils.ReadIniFile(ini, "INTERFACE", "PANEL_WIDTH", "350"))
        ' The file now exists, but the NBRE section does not, and that too gives the default.
        Assert.Equal("0", Utils.ReadIniFile(ini, "NBRE", "NBRE", "0"))
    End Sub

    <Fact>
    Public Sub PhoneNumbersAreCleanedAndFormatted()
        ' The country code +33 turns into a leading 0, and spaces or dots are dropped: "+33 6 12
        ' 34 56 78" becomes "0612345678".
        Assert.Equal("0612345678", Utils.CleanPhoneNumber("+33 6 12 34 56 78"))
        Assert.Equal("0612345678", Utils.CleanPhoneNumber("06.12.34.56.78"))
        Assert.Equal("06 12 34 56 78", Utils.FormatTelNumber("+33 6 12 34 56 78"))
    End Sub

    <Fact>
    Public Sub DefaultFoldersSitBesideTheAddIn()
        Assert.Equal(Utils.DirExe() & "pj\", Utils.Get_Path_PJ())
        Assert.Equal(Utils.DirExe() & "tel\database.ini", Utils.Get_iniDatabase())
        ' DirExe ends with a backslash, which is why the expected paths above append "pj\" and
        ' "tel\database.ini" with no separator.
        Assert.True(Utils.DirExe().EndsWith("\"))
    End Sub

    <Fact>
    Public Sub ACopyReplacesALargerDestinationWhole()
        ' The destination starts longer than the source, so any leftover tail of the old text
        ' would show in the equality check.
        Dim source = Path.Combine(Box.Root, "source.txt"), copy = Path.Combine(Box.Root, "copy.txt")
        File.WriteAllText(source, "court")
        File.WriteAllText(copy, "un texte bien plus long")
        Assert.True(Utils.CopyFile(source, copy, ""))
        Assert.Equal("court", File.ReadAllText(copy))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
