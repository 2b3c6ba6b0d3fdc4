Imports Microsoft.Office.Interop.Outlook

''' <summary>The call-action window (H), opened from the pane's "Helpdesk : Créer Ticket".</summary>
Public Class CallActionTests
    Implements IDisposable
    Private ReadOnly Box As New Sandbox()

    Private Function OpenFor(contact As String) As FormCallAction
        Dim pane = Box.ShowPanel()
        pane.ComboBoxContacts.SelectedItem = contact
        pane.ToolStripButton1.PerformClick()
        Return System.Windows.Forms.Application.OpenForms.OfType(Of FormCallAction).Single()
    End Function

    <Fact>
    Public Sub SaveWritesTheEditsIntoTheContactAndCloses()
        Box.SetOption("TextBoxPathModelesMsg", Box.Folder("modeles"))
        File.WriteAllLines(Box.Folder("modeles") & "helpdesk_type.txt", {"Panne", "Devis"})
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05", "06 11 22 33 44")
        Dim form = OpenFor("Jean Dupont")
        Assert.Equal("06 11 22 33 44", form.TextBoxContactMobile.Text)
        form.TextBoxContactMobile.Text = "06 55 66 77 88"
        form.ButtonSave.PerformClick()
        Assert.False(form.Visible)
        Assert.Equal("06 55 66 77 88", DirectCast(Utils.GetContactObjectByName("Jean Dupont"), ContactItem).MobileTelephoneNumber)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
