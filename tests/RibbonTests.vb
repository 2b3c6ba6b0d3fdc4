Imports Microsoft.Office.Interop.Outlook

''' <summary>The ribbon's jobs (B), raised from the ribbon object of the add-in started in the host.</summary>
Public Class RibbonTests
    Implements IDisposable
    Private ReadOnly Box As New Sandbox()
    Private ReadOnly Host As OutlookHost
    Private ReadOnly Ribbon As Ribbon1

    Public Sub New()
        Host = Box.StartHost()
        Ribbon = Host.Ribbons.OfType(Of Ribbon1).Single()
    End Sub

    Private Function Folder(path As String) As Folder
        Return Utils.GetFolder("\\mailbox\" & path)
    End Function

    <Fact>
    Public Sub ExporterPjSavesTheSelectedMailsAttachmentsIntoThePanelsCompanyFolder()
        Folder("Inbox").Folders.Add("CRM")
        Box.AddMail("Devis", "paul@globex.fr", "", "devis.pdf")
        Host.Window.SelectItems(0)
        ThisAddIn.CustomPanel.Currentfolder = Box.Folder("societes/Globex")
        Using New Dialogs()
            Ribbon.ButtonExportPj.PerformClick()
        End Using
        Assert.Equal("contenu de devis.pdf", File.ReadAllText(Box.Folder("societes/Globex") & "devis.pdf"))
    End Sub

    <Fact>
    Public Sub CloturerRepliesToTheSelectedMailWithTheClosingMessage()
        Box.AddMail("[ValbeVex #12] Panne |> Ouvert", "paul@globex.fr", "L'imprimante ne marche plus.")
        Host.Window.SelectItems(0)
        Ribbon.ButtonHelpDeskClose.PerformClick()
        Dim sent As MailItem = Folder("Sent Items").Items(1)
        Assert.Equal("paul@globex.fr", sent.To)
        Assert.Equal("RE: [ValbeVex #12] Panne  |> Clos", sent.Subject)
        Assert.Contains("Votre demande a été cloturée.", sent.HTMLBody)
    End Sub

    <Fact>
    Public Sub EditerLeModeleOpensTheChosenTemplate()
        Dim modeles = Box.Folder("modeles")
        Box.SetOption("TextBoxPathModelesMsg", modeles)
        File.WriteAllText(modeles & "Relance.oft", "MessageClass: IPM.Note" & vbCrLf & "Subject: Relance" & vbCrLf)
        Using answers As New Dialogs()
            Ribbon.ComboBoxModeleMsg2.ChooseText("Relance")
            Ribbon.ButtonEditModele.PerformClick()
            Assert.Equal({"Utiliser le menu Enregistrez-sous et sélectionnez 'Modele Outlook .oft'"}, answers.Messages)
        End Using
        Assert.Equal({modeles & "Relance.oft"}, Box.Opened())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
