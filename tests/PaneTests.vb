Imports Microsoft.Office.Interop.Outlook

''' <summary>The task pane's jobs (C), from its controls, the pane shown past the licence check.</summary>
Public Class PaneTests
    Implements IDisposable
    Private ReadOnly Box As New Sandbox()

    <Fact>
    Public Sub SaveWritesTheEditedFieldsIntoTheOutlookContact()
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05")
        Dim pane = Box.ShowPanel()
        pane.ComboBoxContacts.SelectedItem = "Jean Dupont"
        pane.TextBoxContactPhone.Text = "01 99 99 99 99"
        pane.ToolStripButtonSave.PerformClick()
        Dim saved As ContactItem = Utils.GetContactObjectByName("Jean Dupont")
        Assert.Equal("01 99 99 99 99", saved.BusinessTelephoneNumber)
        Assert.Equal("Acme", saved.CompanyName)
    End Sub

    <Fact>
    Public Sub AddNoteOpensTheNoteWindowForTheCompanyAndNeedsOne()
        Box.AddContact("Jean Dupont", "jean@acme.fr", "Acme", "01 02 03 04 05")
        Box.AddContact("Sans Société", "seul@nulle.part", "", "")
        Dim pane = Box.ShowPanel()
        pane.ComboBoxContacts.SelectedItem = "Sans Société"
        Using answers As New Dialogs()
            pane.ToolStripButtonAddNote.PerformClick()
            Assert.Equal({"Créez une fiche contact avec la société au préalable."}, answers.Messages)
        End Using
        Assert.Equal(Drawing.Color.Yellow, pane.TextBoxContactSociete.BackColor)
        pane.ComboBoxContacts.SelectedItem = "Jean Dupont"
        pane.ToolStripButtonAddNote.PerformClick()
        Assert.True(Utils.myFormNotes.Visible)
        Assert.Equal("Acme", Utils.myFormNotes.mSociete)
        Assert.Equal("jean@acme.fr", Utils.myFormNotes.mContact)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
