Imports System.Reflection

''' <summary>What a user does to a control that has no PerformClick: keys, double-clicks, leaving, a drop.</summary>
Public Module Ui
    ''' <summary>
    ''' The On… methods are protected members of Control, so reflection calls them; each raises its
    ''' event and runs its handlers as a user's action would.
    ''' </summary>
    Private Sub Raise(control As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Public Sub Key(control As Control, keyData As Keys)
        Raise(control, "OnKeyDown", New KeyEventArgs(keyData))
    End Sub

    Public Sub KeyUp(control As Control, keyData As Keys)
        Raise(control, "OnKeyUp", New KeyEventArgs(keyData))
    End Sub

    Public Sub KeyPress(control As Control, c As Char)
        Raise(control, "OnKeyPress", New KeyPressEventArgs(c))
    End Sub

    Public Sub Leave(control As Control)
        Raise(control, "OnLeave", EventArgs.Empty)
    End Sub

    Public Sub Drop(control As Control)
        ' The drop carries an empty DataObject at position 0,0 with Copy as both the allowed and
        ' the chosen effect.
        Raise(control, "OnDragDrop", New DragEventArgs(New DataObject(), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    Public Sub Click(control As Control)
        Raise(control, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub DoubleClick(control As Control)
        Raise(control, "OnDoubleClick", EventArgs.Empty)
    End Sub
End Module
