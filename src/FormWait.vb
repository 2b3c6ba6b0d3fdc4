''' <summary>
''' The wait window: a message and a progress bar, shown by ShowWaitForm and while the contact
''' cache loads.
''' </summary>
Public Class FormWait
End Class
