' Stand-in for Excel (Microsoft.Office.Interop.Excel): a workbook opened from its file, its first
' sheet activated, and a window naming both when Excel is made visible.
Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Private Window As Form

        Public Property Visible As Boolean
            Get
                Return Window IsNot Nothing AndAlso Window.Visible
            End Get
            Set(value As Boolean)
                If Not value Then
                    If Window IsNot Nothing Then Window.Hide()
                    Exit Property
                End If
                Dim book = Workbooks.LastOrDefault()
                If Window Is Nothing Then Window = New Form With {.Width = 480, .Height = 160}
                Window.Text = "Excel (stand-in)"
                Window.Controls.Clear()
                Window.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Text = If(book Is Nothing, "Aucun classeur",
                    "Classeur : " & book.Name & vbCrLf & "Feuille active : " & book.ActiveSheet.Name)})
                Window.Show()
            End Set
        End Property
    End Class

    Public Class Workbooks
        Inherits List(Of Workbook)

        ''' <summary>Fails for a missing file, as Excel does.</summary>
        Public Function Open(Filename As String, Optional Password As Object = Nothing) As Workbook
            If Not File.Exists(Filename) Then Throw New FileNotFoundException("Impossible de trouver '" & Filename & "'.", Filename)
            Dim book As New Workbook With {.FullName = Path.GetFullPath(Filename)}
            Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Public Property FullName As String
        ''' <summary>
        ''' This stays Nothing until a sheet's Activate is called, whereas Excel opens a workbook
        ''' with a sheet already active.
        ''' </summary>
        Public Property ActiveSheet As Worksheet

        Public ReadOnly Property Name As String
            Get
                Return Path.GetFileName(FullName)
            End Get
        End Property

        ''' <summary>Sheets by 1-based index: Feuil1, Feuil2, ...</summary>
        Public ReadOnly Property Sheets(index As Object) As Worksheet
            Get
                ' Any index, even one past the last sheet, gives a new sheet object. Excel fails
                ' for a sheet that does not exist.
                Return New Worksheet With {.Name = "Feuil" & index, .Book = Me}
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public Property Name As String
        Friend Book As Workbook

        Public Sub Activate()
            Book.ActiveSheet = Me
        End Sub
    End Class
End Namespace
