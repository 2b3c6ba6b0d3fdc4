''' <summary>
''' Keeps WebBrowser1 sized to the form's outer height and width minus 150 pixels each time the form
''' resizes.
''' </summary>
Public Class FormNavig
    Private Sub FormNavig_Load(sender As Object, e As EventArgs) Handles MyBase.Load


	End Sub

    Private Sub FormNavig_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            ' For example, an 800 by 600 form gives a 650 by 450 browser.
            WebBrowser1.Height = Me.Height - 150
            WebBrowser1.Width = Me.Width - 150
        Catch ex As Exception

        End Try

    End Sub
End Class
