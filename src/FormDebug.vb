''' <summary>
''' Keeps the debug text box sized to the form as the window resizes.
''' </summary>
Public Class FormDebug
    Private Sub FormDebug_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub FormDebug_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Any error from setting either size is skipped rather than raised.
        On Error Resume Next
        Me.TextBoxDebug.Width = Me.Width - 100
        Me.TextBoxDebug.Height = Me.Height - 100
        On Error GoTo 0

    End Sub
End Class
