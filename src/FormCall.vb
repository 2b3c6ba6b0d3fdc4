''' <summary>
''' The call window of the ribbon's Appeler: shows the number and dials it through the softphone.
''' </summary>
Public Class FormCall

    Public Sub StartMe(ByVal aPhoneNumber As String)
        LabelNumero.Text = FormatTelNumber(aPhoneNumber)
        Me.Show()
        Utils.StartCall(aPhoneNumber)
    End Sub
End Class
