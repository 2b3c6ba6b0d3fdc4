''' <summary>The pane's scanner and file previews, on the scanner and Excel stand-ins.</summary>
Public Class ScannerExcelTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a fresh sandbox, and Dispose
    ''' deletes it afterwards.
    ''' </summary>
    Private ReadOnly Box As New Sandbox()
    Private ReadOnly Scan As String
    Private ReadOnly Pane As UserControl1

    ''' <summary>
    ''' The scanner console goes into scan/app, where the command shown by Cmd points, and is also
    ''' copied under the file name that the TextBoxScan option names.
    ''' </summary>
    Public Sub New()
        Scan = Box.Folder("scan")
        Dim console = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../bin/naps2/app/naps2.console.exe")
        File.Copy(console, Box.Folder("scan/app") & "naps2.console.exe")
        File.Copy(console, Scan & "NAPS2.Portable.exe")
        Box.SetOption("TextBoxScan", Scan & "NAPS2.Portable.exe")
        Box.SetOption("TextBoxPathSociete", Box.Folder("societes"))
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05")
        Pane = Box.ShowPanel()
        ' With this contact selected, scans and previews go to the company subfolder
        ' societes/Acme.
        Pane.ComboBoxContacts.SelectedItem = "Jean Dupont"
    End Sub

    ''' <summary>
    ''' This waits up to 50 × 100 ms for the log to appear at all, not for a line count, and returns
    ''' an empty array if it never does.
    ''' </summary>
    Private Function ScannerLog() As String()
        Dim log = Scan & "naps2.log"
        For i = 1 To 50
            If File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(File.Exists(log), File.ReadAllLines(log), {})
    End Function

    <Fact>
    Public Sub AScanIsCopiedUnderTheAskedNameIntoTheCompanyFolder()
        ' The dialog stub answers the file-name prompt with "contrat.pdf" and records the prompt's
        ' text in Messages.
        Using answers As New Dialogs("contrat.pdf")
            Pane.ScannerToolStripMenuScan.PerformClick()
            Assert.Equal({"Nom du fichier ?"}, answers.Messages)
        End Using
        ' A file that starts with the PDF header shows that the scan output was copied under the
        ' asked name.
        Assert.StartsWith("%PDF-1.4", File.ReadAllText(Box.Folder("societes/Acme") & "contrat.pdf"))
        Assert.Contains("contrat.pdf", Pane.ListViewFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub WithoutTheScannerOptionTheScanSaysSo()
        Box.SetOption("TextBoxScan", "")
        Using answers As New Dialogs()
            Pane.ScannerToolStripMenuScan.PerformClick()
            Assert.Equal({"Option Scanner non définie ou invalide !"}, answers.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsScannerOpensTheScannerProgramAndCmdShowsTheCommand()
        Pane.ToolStripMenuItemScanOptions.PerformClick()
        Assert.Single(ScannerLog())
        Using answers As New Dialogs()
            Pane.CmdToolStripMenuItemCmd.PerformClick()
            ' Defaults holds the input box's default text. The path mixes Scan, ending in "/",
            ' with "app\" because the command joins them with a backslash.
            Assert.Equal({Scan & "app\naps2.console.exe -o """ & Utils.DirExe() & "scan.pdf"" --progress"}, answers.Defaults)
        End Using
    End Sub

    ''' <summary>
    ''' This writes a one-byte file and reloads the list so that it appears. Single fails if the
    ''' file is not listed exactly once.
    ''' </summary>
    Private Sub Preview(file As String)
        IO.File.WriteAllText(Box.Folder("societes/Acme") & file, "x")
        Pane.LoadFiles()
        Pane.ListViewFiles.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = file).Selected = True
        Pane.ToolStripMenuItemAppercu.PerformClick()
    End Sub

    <Fact>
    Public Sub AperçuShowsAWorkbookInExcelAPdfInThePreviewAndOpensTheRest()
        Box.SetOption("TextBoxExcelPassword", "secret")
        ' A workbook opens in a window whose first control names the workbook and its sheet, a PDF
        ' shows FormNavig, and any other file goes to the desktop opener.
        Preview("tarifs.xlsx")
        Dim excel = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "Excel (stand-in)")
        Assert.Equal("Classeur : tarifs.xlsx" & vbCrLf & "Feuille active : Feuil1", excel.Controls(0).Text)
        Preview("devis.pdf")
        Assert.True(Application.OpenForms.OfType(Of FormNavig).Single().Visible)
        Preview("notes.txt")
        Assert.Equal({Box.Folder("societes/Acme") & "notes.txt"}, Box.Opened())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
