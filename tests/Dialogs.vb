Imports System.Reflection

''' <summary>
''' Answers the message boxes and input boxes the add-in opens while a test runs, from a WinForms
''' Timer: each MsgBox takes the next MsgBoxResult given (else OK, or No when it asks), each
''' InputBox the next String (else it keeps its text; Nothing cancels); the windows named in Close are closed. What they
''' said is kept in Messages, a closed window as [its type name]. A window whose title is in Handle
''' is given to its action.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Close As New List(Of String)
    Public ReadOnly Handle As New Dictionary(Of String, Action(Of Form))
    ''' <summary>The text each InputBox offered.</summary>
    Public ReadOnly Defaults As New List(Of String)
    Private ReadOnly Answers As Queue(Of Object)
    Private ReadOnly Ticker As New Timer With {.Interval = 50}

    Public Sub New(ParamArray answers As Object())
        Me.Answers = New Queue(Of Object)(answers)
        AddHandler Ticker.Tick, AddressOf Answer
        Ticker.Start()
    End Sub

    Private Function NextAnswer(Of T)(fallback As T) As T
        If Answers.Count > 0 AndAlso (Answers.Peek() Is Nothing OrElse TypeOf Answers.Peek() Is T) Then Return Answers.Dequeue()
        Return fallback
    End Function

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            If Handle.ContainsKey(f.Text) Then
                Messages.Add("[" & f.Text & "]")
                Handle(f.Text)(f)
            ElseIf Close.Contains(f.GetType().Name) Then
                Messages.Add("[" & f.GetType().Name & "]")
                f.Close()
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                Dim buttons = CType(f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                Messages.Add(text)
                f.DialogResult = NextAnswer(If(buttons = MessageBoxButtons.OK, MsgBoxResult.Ok, MsgBoxResult.No))
            ElseIf f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox).Any() AndAlso f.AcceptButton IsNot Nothing Then
                Messages.Add(f.Controls.OfType(Of Label).First().Text)
                Defaults.Add(f.Controls.OfType(Of TextBox).First().Text)
                Dim reply = NextAnswer(Of String)(f.Controls.OfType(Of TextBox).First().Text)
                If reply Is Nothing Then
                    f.DialogResult = DialogResult.Cancel
                Else
                    f.Controls.OfType(Of TextBox).First().Text = reply
                    f.AcceptButton.PerformClick()
                End If
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        Ticker.Dispose()
    End Sub
End Class
