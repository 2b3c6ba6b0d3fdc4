' Stand-in for the NAPS2 scanner console (and the scanner program the options name): no scanner
' here, so "-o FILE [--progress]" writes a one-page blank A4 PDF to FILE. Each run notes its
' arguments in naps2.log beside the program; without -o there is nothing to scan.
Imports System.Text

Module Naps2
    Sub Main(args As String())
        Dim here = AppDomain.CurrentDomain.BaseDirectory
        File.AppendAllText(Path.Combine(here, "naps2.log"), Now.ToString("s") & " " & String.Join(" ", args) & vbLf)
        Dim i = Array.IndexOf(args, "-o")
        If i < 0 OrElse i + 1 >= args.Length Then
            Console.WriteLine("NAPS2 (stand-in): no scanner; scan with -o FILE.pdf")
            Exit Sub
        End If
        If args.Contains("--progress") Then Console.WriteLine("Scanning page 1...")
        File.WriteAllBytes(args(i + 1), BlankPdf())
        If args.Contains("--progress") Then Console.WriteLine("1 page(s) scanned.")
    End Sub

    ''' <summary>A PDF with one blank A4 page: catalog, pages, page, and its cross-reference table.</summary>
    Private Function BlankPdf() As Byte()
        Dim objects = {"<< /Type /Catalog /Pages 2 0 R >>", "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                       "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] >>"}
        Dim pdf As New StringBuilder("%PDF-1.4" & vbLf)
        Dim offsets As New List(Of Integer)
        For n = 1 To objects.Length
            offsets.Add(pdf.Length)
            pdf.Append(n & " 0 obj" & vbLf & objects(n - 1) & vbLf & "endobj" & vbLf)
        Next
        Dim xref = pdf.Length
        pdf.Append("xref" & vbLf & "0 " & (objects.Length + 1) & vbLf & "0000000000 65535 f " & vbLf)
        For Each o In offsets
            pdf.Append(o.ToString("0000000000") & " 00000 n " & vbLf)
        Next
        pdf.Append("trailer" & vbLf & "<< /Size " & (objects.Length + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        Return Encoding.ASCII.GetBytes(pdf.ToString())
    End Function
End Module
