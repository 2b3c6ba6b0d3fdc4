<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UserControl1
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <Global.System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl1))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonModeSimple = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSms = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonEditContact = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonCreerContact = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonExportPdf = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ScannerToolStripMenuScan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemScanOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdToolStripMenuItemCmd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButtonAddNote = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonClasser = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSave = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageListLogJournal = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerJournalAppel = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuActionRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuActionLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuActionContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.RéinitialiserLétatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RappelerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OuvrirLeContactToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformationsSurLeNuméroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControlHaut = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBoxContact = New System.Windows.Forms.GroupBox()
        Me.ButtonPick = New System.Windows.Forms.Button()
        Me.ButtonStartCall = New System.Windows.Forms.Button()
        Me.ButtonStartCallPortable = New System.Windows.Forms.Button()
        Me.ButtonMailFolder = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxContactMobile = New System.Windows.Forms.TextBox()
        Me.TextBoxContactPhone = New System.Windows.Forms.TextBox()
        Me.TextBoxContactSociete = New System.Windows.Forms.TextBox()
        Me.ButtonPathSociete = New System.Windows.Forms.Button()
        Me.PictureBoxAvatar = New System.Windows.Forms.PictureBox()
        Me.TextBoxContactMail = New System.Windows.Forms.TextBox()
        Me.TextBoxContactNomComplet = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ListViewSms = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ListViewFiles = New System.Windows.Forms.ListView()
        Me.ColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemAppercu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EffacerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NouveauDossierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageListExt = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonPath = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxContacts = New System.Windows.Forms.ComboBox()
        Me.TextBoxSearch = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.ComboBoxCallActions = New System.Windows.Forms.ComboBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.ButtonStats = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TableLayoutPanelMain.SuspendLayout()
        Me.TabControlHaut.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBoxContact.SuspendLayout()
        CType(Me.PictureBoxAvatar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "icons8-message-16.png")
        Me.ImageList1.Images.SetKeyName(1, "icons8-retour-d'information-16.png")
        Me.ImageList1.Images.SetKeyName(2, "icons8-contact-d'affaires-16.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonRefresh, Me.ToolStripButtonModeSimple, Me.ToolStripButtonSms, Me.ToolStripButtonEditContact, Me.ToolStripSeparator1, Me.ToolStripButtonCreerContact, Me.ToolStripButtonExportPdf, Me.ToolStripSeparator2, Me.ToolStripDropDownButton1, Me.ToolStripButtonAddNote, Me.ToolStripSeparator3, Me.ToolStripSeparator4, Me.ToolStripButtonClasser, Me.ToolStripButton1, Me.ToolStripButtonSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(502, 39)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonRefresh
        '
        Me.ToolStripButtonRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonRefresh.Image = CType(resources.GetObject("ToolStripButtonRefresh.Image"), System.Drawing.Image)
        Me.ToolStripButtonRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRefresh.Name = "ToolStripButtonRefresh"
        Me.ToolStripButtonRefresh.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButtonRefresh.Text = "Raffraichir"
        '
        'ToolStripButtonModeSimple
        '
        Me.ToolStripButtonModeSimple.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonModeSimple.Image = My.Resources.Resources.icons8_étoilé_remplie_40
        Me.ToolStripButtonModeSimple.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonModeSimple.Name = "ToolStripButtonModeSimple"
        Me.ToolStripButtonModeSimple.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButtonModeSimple.Text = "Mode Simplifié/avancé"
        Me.ToolStripButtonModeSimple.ToolTipText = "Afficher toutes les options"
        Me.ToolStripButtonModeSimple.Visible = False
        '
        'ToolStripButtonSms
        '
        Me.ToolStripButtonSms.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonSms.Image = My.Resources.Resources.icons8_sms_40
        Me.ToolStripButtonSms.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSms.Name = "ToolStripButtonSms"
        Me.ToolStripButtonSms.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButtonSms.Text = "Envoyer un sms"
        '
        'ToolStripButtonEditContact
        '
        Me.ToolStripButtonEditContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonEditContact.Image = My.Resources.Resources.icons8_carte_contact_40
        Me.ToolStripButtonEditContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonEditContact.Name = "ToolStripButtonEditContact"
        Me.ToolStripButtonEditContact.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButtonEditContact.Text = "Ouvrir le contact sélectionné"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButtonCreerContact
        '
        Me.ToolStripButtonCreerContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonCreerContact.Image = My.Resources.Resources.icons8_nouveau_contact_40
        Me.ToolStripButtonCreerContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCreerContact.Name = "ToolStripButtonCreerContact"
        Me.ToolStripButtonCreerContact.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButtonCreerContact.Text = "Créer un contact Outlook"
        '
        'ToolStripButtonExportPdf
        '
        Me.ToolStripButtonExportPdf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonExportPdf.Image = My.Resources.Resources.icons8_export_pdf_40
        Me.ToolStripButtonExportPdf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonExportPdf.Name = "ToolStripButtonExportPdf"
        Me.ToolStripButtonExportPdf.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButtonExportPdf.Text = "Sauvegarder les pdf"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScannerToolStripMenuScan, Me.ToolStripMenuItemScanOptions, Me.ToolStripSeparator5, Me.CmdToolStripMenuItemCmd})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.icons8_rescan_document_40
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripDropDownButton1.Text = "Scanner un document"
        '
        'ScannerToolStripMenuScan
        '
        Me.ScannerToolStripMenuScan.Image = My.Resources.Resources.icons8_rescan_document_40
        Me.ScannerToolStripMenuScan.Name = "ScannerToolStripMenuScan"
        Me.ScannerToolStripMenuScan.Size = New System.Drawing.Size(160, 22)
        Me.ScannerToolStripMenuScan.Text = "Scanner"
        '
        'ToolStripMenuItemScanOptions
        '
        Me.ToolStripMenuItemScanOptions.Image = My.Resources.Resources.icons8_outils_administratifs_40
        Me.ToolStripMenuItemScanOptions.Name = "ToolStripMenuItemScanOptions"
        Me.ToolStripMenuItemScanOptions.Size = New System.Drawing.Size(160, 22)
        Me.ToolStripMenuItemScanOptions.Text = "Options scanner"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(157, 6)
        '
        'CmdToolStripMenuItemCmd
        '
        Me.CmdToolStripMenuItemCmd.Name = "CmdToolStripMenuItemCmd"
        Me.CmdToolStripMenuItemCmd.Size = New System.Drawing.Size(160, 22)
        Me.CmdToolStripMenuItemCmd.Text = "Cmd"
        '
        'ToolStripButtonAddNote
        '
        Me.ToolStripButtonAddNote.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAddNote.Image = My.Resources.Resources.icons8_ajouter_le_fichier_40
        Me.ToolStripButtonAddNote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddNote.Name = "ToolStripButtonAddNote"
        Me.ToolStripButtonAddNote.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButtonAddNote.Text = "Ajouter une note"
        Me.ToolStripButtonAddNote.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButtonClasser
        '
        Me.ToolStripButtonClasser.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonClasser.Image = My.Resources.Resources.icons8_dossier_de_rangement_40
        Me.ToolStripButtonClasser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonClasser.Name = "ToolStripButtonClasser"
        Me.ToolStripButtonClasser.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButtonClasser.Text = "Classer l'email dans le répertoire de la société"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.icons8_assistant_40
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Helpdesk : Créer Ticket"
        '
        'ToolStripButtonSave
        '
        Me.ToolStripButtonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonSave.Image = My.Resources.Resources.icons8_sauvegarder_401
        Me.ToolStripButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSave.Name = "ToolStripButtonSave"
        Me.ToolStripButtonSave.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButtonSave.Text = "Enregistrer les modifications du contact"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 1188)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(502, 22)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(45, 17)
        Me.ToolStripStatusLabel1.Text = "Chargé"
        '
        'ImageListLogJournal
        '
        Me.ImageListLogJournal.ImageStream = CType(resources.GetObject("ImageListLogJournal.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListLogJournal.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListLogJournal.Images.SetKeyName(0, "icons8-ok-16.png")
        Me.ImageListLogJournal.Images.SetKeyName(1, "icons8-historique-16.png")
        '
        'TimerJournalAppel
        '
        Me.TimerJournalAppel.Enabled = True
        Me.TimerJournalAppel.Interval = 1000
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuActionRename, Me.ToolStripMenuAction, Me.ToolStripMenuActionLoad, Me.ToolStripMenuActionContact, Me.RéinitialiserLétatToolStripMenuItem, Me.RappelerToolStripMenuItem, Me.OuvrirLeContactToolStripMenuItem, Me.InformationsSurLeNuméroToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(223, 212)
        Me.ContextMenuStrip2.Text = "Actions"
        '
        'ToolStripMenuActionRename
        '
        Me.ToolStripMenuActionRename.Name = "ToolStripMenuActionRename"
        Me.ToolStripMenuActionRename.Size = New System.Drawing.Size(222, 26)
        Me.ToolStripMenuActionRename.Text = "Nommer le contact"
        '
        'ToolStripMenuAction
        '
        Me.ToolStripMenuAction.Image = My.Resources.Resources.icons8_refaire_30
        Me.ToolStripMenuAction.Name = "ToolStripMenuAction"
        Me.ToolStripMenuAction.Size = New System.Drawing.Size(222, 26)
        Me.ToolStripMenuAction.Text = "Traiter l'appel"
        '
        'ToolStripMenuActionLoad
        '
        Me.ToolStripMenuActionLoad.Image = My.Resources.Resources.icons8_mises_à_jour_disponibles_40
        Me.ToolStripMenuActionLoad.Name = "ToolStripMenuActionLoad"
        Me.ToolStripMenuActionLoad.Size = New System.Drawing.Size(222, 26)
        Me.ToolStripMenuActionLoad.Text = "Recharger"
        '
        'ToolStripMenuActionContact
        '
        Me.ToolStripMenuActionContact.Image = My.Resources.Resources.icons8_nouveau_contact_40
        Me.ToolStripMenuActionContact.Name = "ToolStripMenuActionContact"
        Me.ToolStripMenuActionContact.Size = New System.Drawing.Size(222, 26)
        Me.ToolStripMenuActionContact.Text = "Créer un contact"
        '
        'RéinitialiserLétatToolStripMenuItem
        '
        Me.RéinitialiserLétatToolStripMenuItem.Image = My.Resources.Resources.icons8_effacer_16
        Me.RéinitialiserLétatToolStripMenuItem.Name = "RéinitialiserLétatToolStripMenuItem"
        Me.RéinitialiserLétatToolStripMenuItem.Size = New System.Drawing.Size(222, 26)
        Me.RéinitialiserLétatToolStripMenuItem.Text = "Réinitialiser l'état"
        '
        'RappelerToolStripMenuItem
        '
        Me.RappelerToolStripMenuItem.Image = My.Resources.Resources.icons8_téléphone_16
        Me.RappelerToolStripMenuItem.Name = "RappelerToolStripMenuItem"
        Me.RappelerToolStripMenuItem.Size = New System.Drawing.Size(222, 26)
        Me.RappelerToolStripMenuItem.Text = "Rappeler"
        '
        'OuvrirLeContactToolStripMenuItem
        '
        Me.OuvrirLeContactToolStripMenuItem.Image = My.Resources.Resources.icons8_carte_contact_40
        Me.OuvrirLeContactToolStripMenuItem.Name = "OuvrirLeContactToolStripMenuItem"
        Me.OuvrirLeContactToolStripMenuItem.Size = New System.Drawing.Size(222, 26)
        Me.OuvrirLeContactToolStripMenuItem.Text = "Ouvrir le contact"
        '
        'InformationsSurLeNuméroToolStripMenuItem
        '
        Me.InformationsSurLeNuméroToolStripMenuItem.Image = My.Resources.Resources.icons8_poser_une_question_16
        Me.InformationsSurLeNuméroToolStripMenuItem.Name = "InformationsSurLeNuméroToolStripMenuItem"
        Me.InformationsSurLeNuméroToolStripMenuItem.Size = New System.Drawing.Size(222, 26)
        Me.InformationsSurLeNuméroToolStripMenuItem.Text = "Informations sur le numéro"
        '
        'TableLayoutPanelMain
        '
        Me.TableLayoutPanelMain.ColumnCount = 1
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMain.Controls.Add(Me.TabControlHaut, 0, 1)
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanelMain.Location = New System.Drawing.Point(3, 42)
        Me.TableLayoutPanelMain.Name = "TableLayoutPanelMain"
        Me.TableLayoutPanelMain.RowCount = 4
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.830867!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.49949!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0.7136486!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 77.07404!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelMain.Size = New System.Drawing.Size(488, 1143)
        Me.TableLayoutPanelMain.TabIndex = 22
        '
        'TabControlHaut
        '
        Me.TabControlHaut.Controls.Add(Me.TabPage1)
        Me.TabControlHaut.Controls.Add(Me.TabPage2)
        Me.TabControlHaut.Controls.Add(Me.TabPage3)
        Me.TabControlHaut.Location = New System.Drawing.Point(3, 46)
        Me.TabControlHaut.Name = "TabControlHaut"
        Me.TabControlHaut.SelectedIndex = 0
        Me.TabControlHaut.Size = New System.Drawing.Size(482, 201)
        Me.TabControlHaut.TabIndex = 35
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBoxContact)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(474, 175)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Contact"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBoxContact
        '
        Me.GroupBoxContact.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBoxContact.Controls.Add(Me.ButtonPick)
        Me.GroupBoxContact.Controls.Add(Me.ButtonStartCall)
        Me.GroupBoxContact.Controls.Add(Me.ButtonStartCallPortable)
        Me.GroupBoxContact.Controls.Add(Me.ButtonMailFolder)
        Me.GroupBoxContact.Controls.Add(Me.Label4)
        Me.GroupBoxContact.Controls.Add(Me.Label3)
        Me.GroupBoxContact.Controls.Add(Me.Label2)
        Me.GroupBoxContact.Controls.Add(Me.TextBoxContactMobile)
        Me.GroupBoxContact.Controls.Add(Me.TextBoxContactPhone)
        Me.GroupBoxContact.Controls.Add(Me.TextBoxContactSociete)
        Me.GroupBoxContact.Controls.Add(Me.ButtonPathSociete)
        Me.GroupBoxContact.Controls.Add(Me.PictureBoxAvatar)
        Me.GroupBoxContact.Controls.Add(Me.TextBoxContactMail)
        Me.GroupBoxContact.Controls.Add(Me.TextBoxContactNomComplet)
        Me.GroupBoxContact.Location = New System.Drawing.Point(7, 6)
        Me.GroupBoxContact.Name = "GroupBoxContact"
        Me.GroupBoxContact.Size = New System.Drawing.Size(460, 167)
        Me.GroupBoxContact.TabIndex = 1
        Me.GroupBoxContact.TabStop = False
        Me.GroupBoxContact.Text = "Contact"
        '
        'ButtonPick
        '
        Me.ButtonPick.Image = My.Resources.Resources.icons8_curseur_16
        Me.ButtonPick.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonPick.Location = New System.Drawing.Point(1, 16)
        Me.ButtonPick.Name = "ButtonPick"
        Me.ButtonPick.Size = New System.Drawing.Size(23, 22)
        Me.ButtonPick.TabIndex = 117
        Me.ButtonPick.UseVisualStyleBackColor = True
        '
        'ButtonStartCall
        '
        Me.ButtonStartCall.Image = My.Resources.Resources.icons8_téléphone_16
        Me.ButtonStartCall.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonStartCall.Location = New System.Drawing.Point(139, 105)
        Me.ButtonStartCall.Name = "ButtonStartCall"
        Me.ButtonStartCall.Size = New System.Drawing.Size(22, 22)
        Me.ButtonStartCall.TabIndex = 116
        Me.ButtonStartCall.UseVisualStyleBackColor = True
        '
        'ButtonStartCallPortable
        '
        Me.ButtonStartCallPortable.Image = My.Resources.Resources.icons8_téléphone_16
        Me.ButtonStartCallPortable.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonStartCallPortable.Location = New System.Drawing.Point(140, 141)
        Me.ButtonStartCallPortable.Name = "ButtonStartCallPortable"
        Me.ButtonStartCallPortable.Size = New System.Drawing.Size(22, 22)
        Me.ButtonStartCallPortable.TabIndex = 115
        Me.ButtonStartCallPortable.UseVisualStyleBackColor = True
        '
        'ButtonMailFolder
        '
        Me.ButtonMailFolder.Image = My.Resources.Resources.icons8_boîte_aux_lettres_avec_lettre_16
        Me.ButtonMailFolder.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonMailFolder.Location = New System.Drawing.Point(166, 63)
        Me.ButtonMailFolder.Name = "ButtonMailFolder"
        Me.ButtonMailFolder.Size = New System.Drawing.Size(33, 22)
        Me.ButtonMailFolder.TabIndex = 114
        Me.ButtonMailFolder.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonMailFolder.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 127)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 112
        Me.Label4.Text = "Portable"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 89)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "Fixe"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 49)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 110
        Me.Label2.Text = "Societe"
        '
        'TextBoxContactMobile
        '
        Me.TextBoxContactMobile.Location = New System.Drawing.Point(10, 143)
        Me.TextBoxContactMobile.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxContactMobile.Name = "TextBoxContactMobile"
        Me.TextBoxContactMobile.Size = New System.Drawing.Size(126, 20)
        Me.TextBoxContactMobile.TabIndex = 109
        '
        'TextBoxContactPhone
        '
        Me.TextBoxContactPhone.Location = New System.Drawing.Point(10, 105)
        Me.TextBoxContactPhone.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxContactPhone.Name = "TextBoxContactPhone"
        Me.TextBoxContactPhone.Size = New System.Drawing.Size(126, 20)
        Me.TextBoxContactPhone.TabIndex = 108
        '
        'TextBoxContactSociete
        '
        Me.TextBoxContactSociete.Location = New System.Drawing.Point(10, 65)
        Me.TextBoxContactSociete.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxContactSociete.Name = "TextBoxContactSociete"
        Me.TextBoxContactSociete.Size = New System.Drawing.Size(126, 20)
        Me.TextBoxContactSociete.TabIndex = 107
        '
        'ButtonPathSociete
        '
        Me.ButtonPathSociete.Image = My.Resources.Resources.icons8_dossier_ouvert_16
        Me.ButtonPathSociete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonPathSociete.Location = New System.Drawing.Point(137, 62)
        Me.ButtonPathSociete.Name = "ButtonPathSociete"
        Me.ButtonPathSociete.Size = New System.Drawing.Size(33, 22)
        Me.ButtonPathSociete.TabIndex = 113
        Me.ButtonPathSociete.UseVisualStyleBackColor = True
        '
        'PictureBoxAvatar
        '
        Me.PictureBoxAvatar.Location = New System.Drawing.Point(208, 65)
        Me.PictureBoxAvatar.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBoxAvatar.Name = "PictureBoxAvatar"
        Me.PictureBoxAvatar.Size = New System.Drawing.Size(92, 99)
        Me.PictureBoxAvatar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxAvatar.TabIndex = 106
        Me.PictureBoxAvatar.TabStop = False
        '
        'TextBoxContactMail
        '
        Me.TextBoxContactMail.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TextBoxContactMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxContactMail.Location = New System.Drawing.Point(294, 18)
        Me.TextBoxContactMail.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxContactMail.Name = "TextBoxContactMail"
        Me.TextBoxContactMail.Size = New System.Drawing.Size(150, 19)
        Me.TextBoxContactMail.TabIndex = 105
        '
        'TextBoxContactNomComplet
        '
        Me.TextBoxContactNomComplet.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxContactNomComplet.Location = New System.Drawing.Point(26, 18)
        Me.TextBoxContactNomComplet.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxContactNomComplet.Name = "TextBoxContactNomComplet"
        Me.TextBoxContactNomComplet.Size = New System.Drawing.Size(246, 19)
        Me.TextBoxContactNomComplet.TabIndex = 104
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RichTextBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(474, 175)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Notes"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(3, 3)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(468, 169)
        Me.RichTextBox1.TabIndex = 107
        Me.RichTextBox1.Text = ""
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ListViewSms)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(474, 175)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Sms"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ListViewSms
        '
        Me.ListViewSms.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.ListViewSms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewSms.HideSelection = False
        Me.ListViewSms.LargeImageList = Me.ImageList1
        Me.ListViewSms.Location = New System.Drawing.Point(0, 0)
        Me.ListViewSms.Margin = New System.Windows.Forms.Padding(2)
        Me.ListViewSms.Name = "ListViewSms"
        Me.ListViewSms.Size = New System.Drawing.Size(474, 175)
        Me.ListViewSms.TabIndex = 3
        Me.ListViewSms.UseCompatibleStateImageBehavior = False
        Me.ListViewSms.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Titre"
        Me.ColumnHeader10.Width = 150
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Date"
        Me.ColumnHeader11.Width = 100
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Auteur"
        Me.ColumnHeader12.Width = 100
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Fichier"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ListViewFiles, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPath, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 265)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 756.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(482, 791)
        Me.TableLayoutPanel2.TabIndex = 34
        '
        'ListViewFiles
        '
        Me.ListViewFiles.AllowDrop = True
        Me.ListViewFiles.BackColor = System.Drawing.SystemColors.Window
        Me.ListViewFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListViewFiles.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListViewFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewFiles.HideSelection = False
        Me.ListViewFiles.Location = New System.Drawing.Point(3, 38)
        Me.ListViewFiles.Name = "ListViewFiles"
        Me.ListViewFiles.Size = New System.Drawing.Size(476, 750)
        Me.ListViewFiles.SmallImageList = Me.ImageListExt
        Me.ListViewFiles.TabIndex = 124
        Me.ListViewFiles.UseCompatibleStateImageBehavior = False
        Me.ListViewFiles.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader
        '
        Me.ColumnHeader.Text = "Nom"
        Me.ColumnHeader.Width = 299
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Date"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Taille"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemAppercu, Me.EffacerToolStripMenuItem, Me.NouveauDossierToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(164, 70)
        '
        'ToolStripMenuItemAppercu
        '
        Me.ToolStripMenuItemAppercu.Name = "ToolStripMenuItemAppercu"
        Me.ToolStripMenuItemAppercu.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripMenuItemAppercu.Text = "Aperçu"
        '
        'EffacerToolStripMenuItem
        '
        Me.EffacerToolStripMenuItem.Name = "EffacerToolStripMenuItem"
        Me.EffacerToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.EffacerToolStripMenuItem.Text = "Effacer"
        '
        'NouveauDossierToolStripMenuItem
        '
        Me.NouveauDossierToolStripMenuItem.Name = "NouveauDossierToolStripMenuItem"
        Me.NouveauDossierToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.NouveauDossierToolStripMenuItem.Text = "Nouveau Dossier"
        '
        'ImageListExt
        '
        Me.ImageListExt.ImageStream = CType(resources.GetObject("ImageListExt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListExt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListExt.Images.SetKeyName(0, "folder")
        Me.ImageListExt.Images.SetKeyName(1, "file")
        '
        'ButtonPath
        '
        Me.ButtonPath.AutoSize = True
        Me.ButtonPath.Location = New System.Drawing.Point(3, 3)
        Me.ButtonPath.Name = "ButtonPath"
        Me.ButtonPath.Size = New System.Drawing.Size(467, 29)
        Me.ButtonPath.TabIndex = 125
        Me.ButtonPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonPath.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBoxContacts, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxSearch, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(450, 27)
        Me.TableLayoutPanel1.TabIndex = 37
        '
        'ComboBoxContacts
        '
        Me.ComboBoxContacts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxContacts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxContacts.FormattingEnabled = True
        Me.ComboBoxContacts.Location = New System.Drawing.Point(3, 3)
        Me.ComboBoxContacts.Name = "ComboBoxContacts"
        Me.ComboBoxContacts.Size = New System.Drawing.Size(219, 21)
        Me.ComboBoxContacts.Sorted = True
        Me.ComboBoxContacts.TabIndex = 0
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxSearch.Location = New System.Drawing.Point(228, 3)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(215, 20)
        Me.TextBoxSearch.TabIndex = 1
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(5, 14)
        Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(2)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(184, 20)
        Me.DateTimePicker1.TabIndex = 109
        '
        'ComboBoxCallActions
        '
        Me.ComboBoxCallActions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCallActions.FormattingEnabled = True
        Me.ComboBoxCallActions.Location = New System.Drawing.Point(254, 11)
        Me.ComboBoxCallActions.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxCallActions.Name = "ComboBoxCallActions"
        Me.ComboBoxCallActions.Size = New System.Drawing.Size(159, 21)
        Me.ComboBoxCallActions.TabIndex = 117
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Image = My.Resources.Resources.icons8_chercher_16
        Me.ButtonSearch.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSearch.Location = New System.Drawing.Point(199, 12)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(22, 22)
        Me.ButtonSearch.TabIndex = 110
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonStats
        '
        Me.ButtonStats.Image = My.Resources.Resources.icons8_rééquilibrer_le_portefeuille_16
        Me.ButtonStats.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonStats.Location = New System.Drawing.Point(227, 12)
        Me.ButtonStats.Name = "ButtonStats"
        Me.ButtonStats.Size = New System.Drawing.Size(22, 22)
        Me.ButtonStats.TabIndex = 111
        Me.ButtonStats.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Image = My.Resources.Resources.icons8_sauvegarder_16
        Me.ButtonAdd.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonAdd.Location = New System.Drawing.Point(418, 11)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(46, 23)
        Me.ButtonAdd.TabIndex = 119
        Me.ButtonAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'UserControl1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TableLayoutPanelMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "UserControl1"
        Me.Size = New System.Drawing.Size(502, 1210)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.TableLayoutPanelMain.PerformLayout()
        Me.TabControlHaut.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBoxContact.ResumeLayout(False)
        Me.GroupBoxContact.PerformLayout()
        CType(Me.PictureBoxAvatar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStripButtonModeSimple As ToolStripButton
    Friend WithEvents ToolStripButtonAddNote As ToolStripButton
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButtonEditContact As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButtonSms As ToolStripButton
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripButtonClasser As ToolStripButton
    Friend WithEvents ToolStripButtonSave As ToolStripButton
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents ImageListLogJournal As ImageList
    Friend WithEvents TimerJournalAppel As Timer
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents ToolStripMenuActionRename As ToolStripMenuItem
    Friend WithEvents ToolStripMenuAction As ToolStripMenuItem
    Friend WithEvents ToolStripMenuActionLoad As ToolStripMenuItem
    Friend WithEvents ToolStripMenuActionContact As ToolStripMenuItem
    Friend WithEvents RéinitialiserLétatToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RappelerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OuvrirLeContactToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InformationsSurLeNuméroToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripButtonCreerContact As ToolStripButton
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents TableLayoutPanelMain As TableLayoutPanel
    Friend WithEvents TabControlHaut As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBoxContact As GroupBox
    Friend WithEvents ButtonStartCall As Button
    Friend WithEvents ButtonStartCallPortable As Button
    Friend WithEvents ButtonMailFolder As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxContactMobile As TextBox
    Friend WithEvents TextBoxContactPhone As TextBox
    Friend WithEvents TextBoxContactSociete As TextBox
    Friend WithEvents ButtonPathSociete As Button
    Friend WithEvents PictureBoxAvatar As PictureBox
    Friend WithEvents TextBoxContactMail As TextBox
    Friend WithEvents TextBoxContactNomComplet As TextBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents ListViewSms As ListView
    Friend WithEvents ColumnHeader10 As ColumnHeader
    Friend WithEvents ColumnHeader11 As ColumnHeader
    Friend WithEvents ColumnHeader12 As ColumnHeader
    Friend WithEvents ColumnHeader13 As ColumnHeader
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents ImageListExt As ImageList
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents ComboBoxContacts As ComboBox
    Friend WithEvents ButtonPick As Button
    Friend WithEvents TextBoxSearch As TextBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents ButtonSearch As Button
    Friend WithEvents ButtonStats As Button
    Friend WithEvents ComboBoxCallActions As ComboBox
    Friend WithEvents ButtonAdd As Button
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItemAppercu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemScanOptions As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ScannerToolStripMenuScan As ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents ToolStripButtonExportPdf As ToolStripButton
    Friend WithEvents ToolStripButtonRefresh As ToolStripButton
    Friend WithEvents EffacerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CmdToolStripMenuItemCmd As ToolStripMenuItem
    Friend WithEvents NouveauDossierToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListViewFiles As ListView
    Friend WithEvents ColumnHeader As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents ButtonPath As Button
End Class
