Partial Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    'Required by the Component Designer.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If (disposing AndAlso (components IsNot Nothing)) Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer.
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Tab2 = Me.Factory.CreateRibbonTab
        Me.GroupContact = Me.Factory.CreateRibbonGroup
        Me.ToggleButtonEnabled = Me.Factory.CreateRibbonToggleButton
        Me.ToggleButtonDisabled = Me.Factory.CreateRibbonToggleButton
        Me.ButtonClick2Call = Me.Factory.CreateRibbonButton
        Me.ButtonSms = Me.Factory.CreateRibbonButton
        Me.ButtonNewContact = Me.Factory.CreateRibbonButton
        Me.ButtonLoadContacts = Me.Factory.CreateRibbonButton
        Me.ButtonSearch = Me.Factory.CreateRibbonButton
        Me.ButtonRanger = Me.Factory.CreateRibbonButton
        Me.ButtonExportPj = Me.Factory.CreateRibbonButton
        Me.ButtonExportContacts = Me.Factory.CreateRibbonButton
        Me.ButtonAddNote = Me.Factory.CreateRibbonButton
        Me.Messages = Me.Factory.CreateRibbonGroup
        Me.ComboBoxModeleMsg1 = Me.Factory.CreateRibbonComboBox
        Me.ButtonModeleMail = Me.Factory.CreateRibbonButton
        Me.ButtonRefreshMails = Me.Factory.CreateRibbonButton
        Me.GroupValbeVex = Me.Factory.CreateRibbonGroup
        Me.ButtonLicence = Me.Factory.CreateRibbonButton
        Me.ButtonUpdate = Me.Factory.CreateRibbonButton
        Me.ButtonOptions = Me.Factory.CreateRibbonButton
        Me.ButtonAbout = Me.Factory.CreateRibbonButton
        Me.ButtonAide = Me.Factory.CreateRibbonButton
        Me.Group3 = Me.Factory.CreateRibbonGroup
        Me.ComboBoxModeleMsg2 = Me.Factory.CreateRibbonComboBox
        Me.Menu1 = Me.Factory.CreateRibbonMenu
        Me.ButtonNewModele = Me.Factory.CreateRibbonButton
        Me.ButtonEditModele = Me.Factory.CreateRibbonButton
        Me.Button1 = Me.Factory.CreateRibbonButton
        Me.GroupHelpDesk = Me.Factory.CreateRibbonGroup
        Me.ButtonHelpdeskAdd = Me.Factory.CreateRibbonButton
        Me.ButtonHelpDeskResponse = Me.Factory.CreateRibbonButton
        Me.ButtonHelpdeskCreateTask = Me.Factory.CreateRibbonButton
        Me.ButtonHelpDeskClose = Me.Factory.CreateRibbonButton
        Me.ButtonHelpDeskExclude = Me.Factory.CreateRibbonButton
        Me.Tab1 = Me.Factory.CreateRibbonTab
        Me.Group1 = Me.Factory.CreateRibbonGroup
        Me.Button2 = Me.Factory.CreateRibbonButton
        Me.Button3 = Me.Factory.CreateRibbonButton
        Me.Tab2.SuspendLayout()
        Me.GroupContact.SuspendLayout()
        Me.Messages.SuspendLayout()
        Me.GroupValbeVex.SuspendLayout()
        Me.Group3.SuspendLayout()
        Me.GroupHelpDesk.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab2
        '
        Me.Tab2.Groups.Add(Me.GroupContact)
        Me.Tab2.Groups.Add(Me.Messages)
        Me.Tab2.Groups.Add(Me.GroupValbeVex)
        Me.Tab2.Groups.Add(Me.Group3)
        Me.Tab2.Groups.Add(Me.GroupHelpDesk)
        Me.Tab2.Label = "FenveDex"
        Me.Tab2.Name = "Tab2"
        '
        'GroupContact
        '
        Me.GroupContact.Items.Add(Me.ToggleButtonEnabled)
        Me.GroupContact.Items.Add(Me.ToggleButtonDisabled)
        Me.GroupContact.Items.Add(Me.ButtonClick2Call)
        Me.GroupContact.Items.Add(Me.ButtonSms)
        Me.GroupContact.Items.Add(Me.ButtonNewContact)
        Me.GroupContact.Items.Add(Me.ButtonLoadContacts)
        Me.GroupContact.Items.Add(Me.ButtonSearch)
        Me.GroupContact.Items.Add(Me.ButtonRanger)
        Me.GroupContact.Items.Add(Me.ButtonExportPj)
        Me.GroupContact.Items.Add(Me.ButtonExportContacts)
        Me.GroupContact.Items.Add(Me.ButtonAddNote)
        Me.GroupContact.Label = "Actions"
        Me.GroupContact.Name = "GroupContact"
        '
        'ToggleButtonEnabled
        '
        Me.ToggleButtonEnabled.Checked = True
        Me.ToggleButtonEnabled.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ToggleButtonEnabled.Image = My.Resources.Resources._on
        Me.ToggleButtonEnabled.Label = "Actif"
        Me.ToggleButtonEnabled.Name = "ToggleButtonEnabled"
        Me.ToggleButtonEnabled.ShowImage = True
        Me.ToggleButtonEnabled.SuperTip = "Démarrage Passerelle Téléphonique"
        '
        'ToggleButtonDisabled
        '
        Me.ToggleButtonDisabled.Checked = True
        Me.ToggleButtonDisabled.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ToggleButtonDisabled.Image = My.Resources.Resources.off
        Me.ToggleButtonDisabled.Label = "Inactif"
        Me.ToggleButtonDisabled.Name = "ToggleButtonDisabled"
        Me.ToggleButtonDisabled.ShowImage = True
        Me.ToggleButtonDisabled.SuperTip = "Arrêter la Passerelle Téléphonique"
        Me.ToggleButtonDisabled.Visible = False
        '
        'ButtonClick2Call
        '
        Me.ButtonClick2Call.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonClick2Call.Image = My.Resources.Resources.icons8_téléphone_40
        Me.ButtonClick2Call.Label = "Appeler"
        Me.ButtonClick2Call.Name = "ButtonClick2Call"
        Me.ButtonClick2Call.ShowImage = True
        Me.ButtonClick2Call.SuperTip = "Lancer l'appel téléphonique"
        '
        'ButtonSms
        '
        Me.ButtonSms.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonSms.Image = My.Resources.Resources.icons8_sms_40
        Me.ButtonSms.Label = "Sms"
        Me.ButtonSms.Name = "ButtonSms"
        Me.ButtonSms.ShowImage = True
        Me.ButtonSms.SuperTip = "Envoyer un SMS"
        '
        'ButtonNewContact
        '
        Me.ButtonNewContact.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonNewContact.Image = My.Resources.Resources.icons8_nouveau_contact_40
        Me.ButtonNewContact.Label = "Nouveau Contact"
        Me.ButtonNewContact.Name = "ButtonNewContact"
        Me.ButtonNewContact.ShowImage = True
        Me.ButtonNewContact.SuperTip = "Créer un nouveau contact"
        '
        'ButtonLoadContacts
        '
        Me.ButtonLoadContacts.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonLoadContacts.Image = My.Resources.Resources.icons8_mises_à_jour_disponibles_40
        Me.ButtonLoadContacts.Label = "Recharger contacts"
        Me.ButtonLoadContacts.Name = "ButtonLoadContacts"
        Me.ButtonLoadContacts.ShowImage = True
        Me.ButtonLoadContacts.SuperTip = "Mettre en cache tous les contacts Outlook"
        '
        'ButtonSearch
        '
        Me.ButtonSearch.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonSearch.Image = My.Resources.Resources.icons8_recherche_immobilière_80
        Me.ButtonSearch.Label = "Chercher emails"
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.ShowImage = True
        Me.ButtonSearch.SuperTip = "Lancer une recherche avec l'élément sélectionné"
        '
        'ButtonRanger
        '
        Me.ButtonRanger.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonRanger.Image = My.Resources.Resources.icons8_dossier_de_rangement_40
        Me.ButtonRanger.Label = "Classer"
        Me.ButtonRanger.Name = "ButtonRanger"
        Me.ButtonRanger.ShowImage = True
        Me.ButtonRanger.SuperTip = "Classe l'email dans le dossier de la société"
        '
        'ButtonExportPj
        '
        Me.ButtonExportPj.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonExportPj.Image = My.Resources.Resources.icons8_export_pdf_40
        Me.ButtonExportPj.Label = "Exporter Pj"
        Me.ButtonExportPj.Name = "ButtonExportPj"
        Me.ButtonExportPj.ShowImage = True
        Me.ButtonExportPj.SuperTip = "Exporter les pièces jointes PDF du mail sélectionné"
        '
        'ButtonExportContacts
        '
        Me.ButtonExportContacts.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonExportContacts.Image = My.Resources.Resources.icons8_ouvrir_le_cv_40
        Me.ButtonExportContacts.Label = "Exporter Contacts"
        Me.ButtonExportContacts.Name = "ButtonExportContacts"
        Me.ButtonExportContacts.ShowImage = True
        Me.ButtonExportContacts.SuperTip = "Exporter tous les contacts"
        '
        'ButtonAddNote
        '
        Me.ButtonAddNote.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonAddNote.Image = My.Resources.Resources.icons8_ajouter_une_étiquette_40
        Me.ButtonAddNote.Label = "Ajouter Note"
        Me.ButtonAddNote.Name = "ButtonAddNote"
        Me.ButtonAddNote.ShowImage = True
        Me.ButtonAddNote.SuperTip = "Ajouter une note à l'email sélectionné"
        Me.ButtonAddNote.Visible = False
        '
        'Messages
        '
        Me.Messages.Items.Add(Me.ComboBoxModeleMsg1)
        Me.Messages.Items.Add(Me.ButtonModeleMail)
        Me.Messages.Items.Add(Me.ButtonRefreshMails)
        Me.Messages.Label = "Messages"
        Me.Messages.Name = "Messages"
        '
        'ComboBoxModeleMsg1
        '
        Me.ComboBoxModeleMsg1.Label = "Modele"
        Me.ComboBoxModeleMsg1.Name = "ComboBoxModeleMsg1"
        Me.ComboBoxModeleMsg1.Text = Nothing
        '
        'ButtonModeleMail
        '
        Me.ButtonModeleMail.Image = My.Resources.Resources.icons8_envoyer_des_email_de_masse_16
        Me.ButtonModeleMail.Label = "Envoyer Email"
        Me.ButtonModeleMail.Name = "ButtonModeleMail"
        Me.ButtonModeleMail.ShowImage = True
        Me.ButtonModeleMail.SuperTip = "Envoyer un email suivant le modèle sélectionné"
        '
        'ButtonRefreshMails
        '
        Me.ButtonRefreshMails.Image = My.Resources.Resources.icons8_rafraîchir_16
        Me.ButtonRefreshMails.Label = "Recharger"
        Me.ButtonRefreshMails.Name = "ButtonRefreshMails"
        Me.ButtonRefreshMails.ShowImage = True
        Me.ButtonRefreshMails.SuperTip = "Recharger les Modèles"
        '
        'GroupValbeVex
        '
        Me.GroupValbeVex.Items.Add(Me.ButtonLicence)
        Me.GroupValbeVex.Items.Add(Me.ButtonUpdate)
        Me.GroupValbeVex.Items.Add(Me.ButtonOptions)
        Me.GroupValbeVex.Items.Add(Me.ButtonAbout)
        Me.GroupValbeVex.Items.Add(Me.ButtonAide)
        Me.GroupValbeVex.Label = "ValbeVex"
        Me.GroupValbeVex.Name = "GroupValbeVex"
        '
        'ButtonLicence
        '
        Me.ButtonLicence.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonLicence.Image = My.Resources.Resources.icons8_utilisateur_vérifié_homme_40
        Me.ButtonLicence.Label = "Licence"
        Me.ButtonLicence.Name = "ButtonLicence"
        Me.ButtonLicence.ShowImage = True
        Me.ButtonLicence.SuperTip = "Vérifier sa licence"
        '
        'ButtonUpdate
        '
        Me.ButtonUpdate.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonUpdate.Image = My.Resources.Resources.icons8_mises_à_jour_disponibles_40
        Me.ButtonUpdate.Label = "Mettre à jour"
        Me.ButtonUpdate.Name = "ButtonUpdate"
        Me.ButtonUpdate.ShowImage = True
        Me.ButtonUpdate.SuperTip = "Mettre à jour le logiciel"
        '
        'ButtonOptions
        '
        Me.ButtonOptions.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonOptions.Image = My.Resources.Resources.icons8_outils_administratifs_401
        Me.ButtonOptions.Label = "Options"
        Me.ButtonOptions.Name = "ButtonOptions"
        Me.ButtonOptions.ShowImage = True
        Me.ButtonOptions.SuperTip = "Options du logiciel"
        '
        'ButtonAbout
        '
        Me.ButtonAbout.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonAbout.Image = My.Resources.Resources.icons8_info_40
        Me.ButtonAbout.Label = "A propos"
        Me.ButtonAbout.Name = "ButtonAbout"
        Me.ButtonAbout.ShowImage = True
        Me.ButtonAbout.SuperTip = "Information sur le logiciel installé"
        '
        'ButtonAide
        '
        Me.ButtonAide.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonAide.Image = My.Resources.Resources.icons8_manuel_utilisateur_40
        Me.ButtonAide.Label = "Aide en ligne"
        Me.ButtonAide.Name = "ButtonAide"
        Me.ButtonAide.ShowImage = True
        Me.ButtonAide.SuperTip = "Aide"
        '
        'Group3
        '
        Me.Group3.Items.Add(Me.ComboBoxModeleMsg2)
        Me.Group3.Items.Add(Me.Menu1)
        Me.Group3.Label = "Messages"
        Me.Group3.Name = "Group3"
        '
        'ComboBoxModeleMsg2
        '
        Me.ComboBoxModeleMsg2.Label = "Modele"
        Me.ComboBoxModeleMsg2.Name = "ComboBoxModeleMsg2"
        Me.ComboBoxModeleMsg2.Text = Nothing
        '
        'Menu1
        '
        Me.Menu1.Items.Add(Me.ButtonNewModele)
        Me.Menu1.Items.Add(Me.ButtonEditModele)
        Me.Menu1.Items.Add(Me.Button1)
        Me.Menu1.Label = "Action"
        Me.Menu1.Name = "Menu1"
        '
        'ButtonNewModele
        '
        Me.ButtonNewModele.Image = My.Resources.Resources.icons8_fichier_16
        Me.ButtonNewModele.Label = "Nouveau Modele"
        Me.ButtonNewModele.Name = "ButtonNewModele"
        Me.ButtonNewModele.ShowImage = True
        Me.ButtonNewModele.SuperTip = "Créer un modele de message sélectionné"
        '
        'ButtonEditModele
        '
        Me.ButtonEditModele.Image = My.Resources.Resources.icons8_envoyer_document_par_email_16
        Me.ButtonEditModele.Label = "Editer le modele"
        Me.ButtonEditModele.Name = "ButtonEditModele"
        Me.ButtonEditModele.ShowImage = True
        Me.ButtonEditModele.SuperTip = "Editer le modele de message sélectionné"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.icons8_effacer_16
        Me.Button1.Label = "Effacer le modèle"
        Me.Button1.Name = "Button1"
        Me.Button1.ShowImage = True
        Me.Button1.SuperTip = "Effacer"
        '
        'GroupHelpDesk
        '
        Me.GroupHelpDesk.Items.Add(Me.ButtonHelpdeskAdd)
        Me.GroupHelpDesk.Items.Add(Me.ButtonHelpDeskResponse)
        Me.GroupHelpDesk.Items.Add(Me.ButtonHelpdeskCreateTask)
        Me.GroupHelpDesk.Items.Add(Me.ButtonHelpDeskClose)
        Me.GroupHelpDesk.Items.Add(Me.ButtonHelpDeskExclude)
        Me.GroupHelpDesk.Label = "Helpdesk"
        Me.GroupHelpDesk.Name = "GroupHelpDesk"
        '
        'ButtonHelpdeskAdd
        '
        Me.ButtonHelpdeskAdd.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonHelpdeskAdd.Image = My.Resources.Resources.icons8_assistant_40
        Me.ButtonHelpdeskAdd.Label = "Créer Ticket"
        Me.ButtonHelpdeskAdd.Name = "ButtonHelpdeskAdd"
        Me.ButtonHelpdeskAdd.ShowImage = True
        Me.ButtonHelpdeskAdd.SuperTip = "Helpdesk : Créer un ticket manuellement"
        '
        'ButtonHelpDeskResponse
        '
        Me.ButtonHelpDeskResponse.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonHelpDeskResponse.Image = My.Resources.Resources.icons8_répondre_40
        Me.ButtonHelpDeskResponse.Label = "Réponse auto."
        Me.ButtonHelpDeskResponse.Name = "ButtonHelpDeskResponse"
        Me.ButtonHelpDeskResponse.ShowImage = True
        Me.ButtonHelpDeskResponse.SuperTip = "Helpdesk : Envoyer modèle de réponse"
        Me.ButtonHelpDeskResponse.Visible = False
        '
        'ButtonHelpdeskCreateTask
        '
        Me.ButtonHelpdeskCreateTask.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonHelpdeskCreateTask.Image = My.Resources.Resources.icons8_tâche_de_groupe_40
        Me.ButtonHelpdeskCreateTask.Label = "Créer Tâche"
        Me.ButtonHelpdeskCreateTask.Name = "ButtonHelpdeskCreateTask"
        Me.ButtonHelpdeskCreateTask.ShowImage = True
        Me.ButtonHelpdeskCreateTask.SuperTip = "Helpdesk : créer Tache"
        Me.ButtonHelpdeskCreateTask.Visible = False
        '
        'ButtonHelpDeskClose
        '
        Me.ButtonHelpDeskClose.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonHelpDeskClose.Image = My.Resources.Resources.icons8_coche_40
        Me.ButtonHelpDeskClose.Label = "Cloturer"
        Me.ButtonHelpDeskClose.Name = "ButtonHelpDeskClose"
        Me.ButtonHelpDeskClose.ShowImage = True
        Me.ButtonHelpDeskClose.SuperTip = "Helpdesk : Clore ce sujet"
        '
        'ButtonHelpDeskExclude
        '
        Me.ButtonHelpDeskExclude.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ButtonHelpDeskExclude.Image = My.Resources.Resources.icons8_message_supprimé_40
        Me.ButtonHelpDeskExclude.Label = "Exclure"
        Me.ButtonHelpDeskExclude.Name = "ButtonHelpDeskExclude"
        Me.ButtonHelpDeskExclude.ShowImage = True
        Me.ButtonHelpDeskExclude.SuperTip = "Helpdesk : exclure les réponses automatiques pour cet expéditeur"
        Me.ButtonHelpDeskExclude.Visible = False
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.Groups.Add(Me.Group1)
        Me.Tab1.Label = "TabAddIns"
        Me.Tab1.Name = "Tab1"
        '
        'Group1
        '
        Me.Group1.Label = "Group1"
        Me.Group1.Name = "Group1"
        '
        'Button2
        '
        Me.Button2.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Button2.Label = "button1"
        Me.Button2.Name = "Button2"
        Me.Button2.ShowImage = True
        '
        'Button3
        '
        Me.Button3.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Button3.Label = "button1"
        Me.Button3.Name = "Button3"
        Me.Button3.ShowImage = True
        '
        'Ribbon1
        '
        Me.Name = "Ribbon1"
        Me.RibbonType = "Microsoft.Outlook.Contact, Microsoft.Outlook.Explorer, Microsoft.Outlook.Mail.Co" &
    "mpose, Microsoft.Outlook.Mail.Read, Microsoft.Outlook.Task"
        Me.Tabs.Add(Me.Tab1)
        Me.Tabs.Add(Me.Tab2)
        Me.Tab2.ResumeLayout(False)
        Me.Tab2.PerformLayout()
        Me.GroupContact.ResumeLayout(False)
        Me.GroupContact.PerformLayout()
        Me.Messages.ResumeLayout(False)
        Me.Messages.PerformLayout()
        Me.GroupValbeVex.ResumeLayout(False)
        Me.GroupValbeVex.PerformLayout()
        Me.Group3.ResumeLayout(False)
        Me.Group3.PerformLayout()
        Me.GroupHelpDesk.ResumeLayout(False)
        Me.GroupHelpDesk.PerformLayout()
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tab2 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Button2 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents GroupContact As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents Button3 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Messages As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents ButtonModeleMail As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ComboBoxModeleMsg1 As Microsoft.Office.Tools.Ribbon.RibbonComboBox
    Friend WithEvents ButtonRanger As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonExportPj As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents GroupValbeVex As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents ButtonUpdate As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonOptions As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonAbout As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonNewContact As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Group3 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents ComboBoxModeleMsg2 As Microsoft.Office.Tools.Ribbon.RibbonComboBox
    Friend WithEvents ToggleButtonEnabled As Microsoft.Office.Tools.Ribbon.RibbonToggleButton
    Friend WithEvents ToggleButtonDisabled As Microsoft.Office.Tools.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonSearch As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonLoadContacts As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonExportContacts As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonRefreshMails As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonClick2Call As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonAide As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group1 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents Menu1 As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents ButtonNewModele As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonEditModele As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button1 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonSms As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonLicence As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents GroupHelpDesk As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents ButtonHelpDeskResponse As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonHelpdeskCreateTask As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonHelpDeskExclude As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonHelpDeskClose As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonAddNote As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ButtonHelpdeskAdd As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class
