''' <summary>
''' The add-in's globals, as VSTO generates them beside ThisAddIn: the factory handed in by the
''' host and the running add-in.
''' </summary>
Friend NotInheritable Class Globals

    Friend Shared Property Factory As Microsoft.Office.Tools.Outlook.Factory

    Friend Shared Property ThisAddIn As ThisAddIn

End Class
