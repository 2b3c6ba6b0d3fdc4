Imports System.Reflection

''' <summary>What a user does to a control that has no PerformClick: keys and double-clicks.</summary>
Public Module Ui
    Private Sub Raise(control As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Public Sub Key(control As Control, keyData As Keys)
        Raise(control, "OnKeyDown", New KeyEventArgs(keyData))
    End Sub

    Public Sub KeyUp(control As Control, keyData As Keys)
        Raise(control, "OnKeyUp", New KeyEventArgs(keyData))
    End Sub

    Public Sub DoubleClick(control As Control)
        Raise(control, "OnDoubleClick", EventArgs.Empty)
    End Sub
End Module
