<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabChemins = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ButtonGetLicence = New System.Windows.Forms.Button()
        Me.TextBoxLicencePass = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBoxLicenceUser = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBoxLicenceKey = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBoxFileActionJournalAppels = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ButtonSelFile = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ButtonEditParams = New System.Windows.Forms.Button()
        Me.TextBoxTelLog = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TextBoxPathSms = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ButtonSelRepBase = New System.Windows.Forms.Button()
        Me.TextBoxPathSociete = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ButtonPathSociete = New System.Windows.Forms.Button()
        Me.TextBoxAvatarPath = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TextBoxPathNotes = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBoxPathPj = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBoxPathModelesMsg = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ButtonSelRepAutomatisation = New System.Windows.Forms.Button()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TextBoxScan = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ButtonSelScan = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.TextBoxSipExeCall = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.CheckBoxSipClient = New System.Windows.Forms.CheckBox()
        Me.CheckBoxStartSip = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCheckSip = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ButtonDownloadSip = New System.Windows.Forms.Button()
        Me.TextBoxPrefixe = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxSipPassword = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxSipLogin = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxSipServer = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxSipExe = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonSipExe = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TextBoxSmsModele = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.TextBoxSmsName = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxSmsPass = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxSmsUser = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxNbreSms = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TextBoxExcelPassword = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CheckBoxDarkMode = New System.Windows.Forms.CheckBox()
        Me.ButtonRegForceComplement = New System.Windows.Forms.Button()
        Me.CheckBoxOpenContact = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDebug = New System.Windows.Forms.CheckBox()
        Me.TextBoxPathPstCrm = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxCrmLink = New System.Windows.Forms.TextBox()
        Me.CheckBoxCrm = New System.Windows.Forms.CheckBox()
        Me.TextBoxPathPstContacts = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CheckBoxLoadContactsOnStartup = New System.Windows.Forms.CheckBox()
        Me.ButtonSelRepCrm = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.ButtonPluginG = New System.Windows.Forms.Button()
        Me.TextBoxNotifG = New System.Windows.Forms.TextBox()
        Me.CheckBoxPluginGNotif = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPluginG = New System.Windows.Forms.CheckBox()
        Me.TextBoxPluginGPath = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ButtonSelRepPathG = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxAssist = New System.Windows.Forms.TextBox()
        Me.ButtonSuiv = New System.Windows.Forms.Button()
        Me.ButtonPrec = New System.Windows.Forms.Button()
        Me.CheckBoxNoconfirm = New System.Windows.Forms.CheckBox()
        Me.TabChemins.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TabChemins
        '
        Me.TabChemins.Controls.Add(Me.TabPage4)
        Me.TabChemins.Controls.Add(Me.TabPage1)
        Me.TabChemins.Controls.Add(Me.TabPage7)
        Me.TabChemins.Controls.Add(Me.TabPage2)
        Me.TabChemins.Controls.Add(Me.TabPage5)
        Me.TabChemins.Controls.Add(Me.TabPage3)
        Me.TabChemins.Controls.Add(Me.TabPage6)
        Me.TabChemins.Location = New System.Drawing.Point(17, 144)
        Me.TabChemins.Margin = New System.Windows.Forms.Padding(2)
        Me.TabChemins.Name = "TabChemins"
        Me.TabChemins.SelectedIndex = 0
        Me.TabChemins.Size = New System.Drawing.Size(702, 499)
        Me.TabChemins.TabIndex = 93
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ButtonGetLicence)
        Me.TabPage4.Controls.Add(Me.TextBoxLicencePass)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.TextBoxLicenceUser)
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.TextBoxLicenceKey)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(694, 473)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Licence"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ButtonGetLicence
        '
        Me.ButtonGetLicence.Image = My.Resources.Resources.icons8_clé_du_grand_maître_40
        Me.ButtonGetLicence.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonGetLicence.Location = New System.Drawing.Point(379, 137)
        Me.ButtonGetLicence.Name = "ButtonGetLicence"
        Me.ButtonGetLicence.Size = New System.Drawing.Size(173, 58)
        Me.ButtonGetLicence.TabIndex = 106
        Me.ButtonGetLicence.Text = "Récupérer une licence"
        Me.ButtonGetLicence.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonGetLicence.UseVisualStyleBackColor = True
        '
        'TextBoxLicencePass
        '
        Me.TextBoxLicencePass.AllowDrop = True
        Me.TextBoxLicencePass.Location = New System.Drawing.Point(21, 184)
        Me.TextBoxLicencePass.Name = "TextBoxLicencePass"
        Me.TextBoxLicencePass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxLicencePass.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxLicencePass.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(21, 167)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 13)
        Me.Label19.TabIndex = 101
        Me.Label19.Text = "Mot de passe"
        '
        'TextBoxLicenceUser
        '
        Me.TextBoxLicenceUser.AllowDrop = True
        Me.TextBoxLicenceUser.Location = New System.Drawing.Point(19, 137)
        Me.TextBoxLicenceUser.Name = "TextBoxLicenceUser"
        Me.TextBoxLicenceUser.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxLicenceUser.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(19, 121)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 13)
        Me.Label18.TabIndex = 99
        Me.Label18.Text = "Nom de la licence"
        '
        'TextBoxLicenceKey
        '
        Me.TextBoxLicenceKey.AllowDrop = True
        Me.TextBoxLicenceKey.BackColor = System.Drawing.Color.Silver
        Me.TextBoxLicenceKey.Location = New System.Drawing.Point(19, 69)
        Me.TextBoxLicenceKey.Name = "TextBoxLicenceKey"
        Me.TextBoxLicenceKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxLicenceKey.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxLicenceKey.TabIndex = 96
        Me.TextBoxLicenceKey.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(141, 13)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "Clef d'enregistrement Interne"
        Me.Label11.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TextBoxFileActionJournalAppels)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.ButtonSelFile)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.ButtonEditParams)
        Me.TabPage1.Controls.Add(Me.TextBoxTelLog)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Button7)
        Me.TabPage1.Controls.Add(Me.TextBoxPathSms)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.ButtonSelRepBase)
        Me.TabPage1.Controls.Add(Me.TextBoxPathSociete)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.ButtonPathSociete)
        Me.TabPage1.Controls.Add(Me.TextBoxAvatarPath)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.TextBoxPathNotes)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.TextBoxPathPj)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.TextBoxPathModelesMsg)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.ButtonSelRepAutomatisation)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(694, 473)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Chemins"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TextBoxFileActionJournalAppels
        '
        Me.TextBoxFileActionJournalAppels.AllowDrop = True
        Me.TextBoxFileActionJournalAppels.Location = New System.Drawing.Point(25, 429)
        Me.TextBoxFileActionJournalAppels.Name = "TextBoxFileActionJournalAppels"
        Me.TextBoxFileActionJournalAppels.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxFileActionJournalAppels.TabIndex = 111
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(25, 413)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(222, 13)
        Me.Label24.TabIndex = 110
        Me.Label24.Text = "Fichier contenant les actions (Journal d'appel)"
        '
        'ButtonSelFile
        '
        Me.ButtonSelFile.Image = My.Resources.Resources.icons8_ajouter_le_fichier_30
        Me.ButtonSelFile.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSelFile.Location = New System.Drawing.Point(361, 414)
        Me.ButtonSelFile.Name = "ButtonSelFile"
        Me.ButtonSelFile.Size = New System.Drawing.Size(52, 41)
        Me.ButtonSelFile.TabIndex = 112
        Me.ButtonSelFile.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSelFile.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(452, 174)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(160, 13)
        Me.Label23.TabIndex = 109
        Me.Label23.Text = "Edition manuelle des Paramètres"
        '
        'ButtonEditParams
        '
        Me.ButtonEditParams.Image = My.Resources.Resources.icons8_créer_un_nouveau_30
        Me.ButtonEditParams.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonEditParams.Location = New System.Drawing.Point(466, 204)
        Me.ButtonEditParams.Name = "ButtonEditParams"
        Me.ButtonEditParams.Size = New System.Drawing.Size(101, 48)
        Me.ButtonEditParams.TabIndex = 108
        Me.ButtonEditParams.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonEditParams.UseVisualStyleBackColor = True
        '
        'TextBoxTelLog
        '
        Me.TextBoxTelLog.AllowDrop = True
        Me.TextBoxTelLog.Location = New System.Drawing.Point(22, 372)
        Me.TextBoxTelLog.Name = "TextBoxTelLog"
        Me.TextBoxTelLog.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxTelLog.TabIndex = 106
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(22, 355)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(223, 13)
        Me.Label22.TabIndex = 105
        Me.Label22.Text = "Répertoire de Stockage du journal des appels"
        '
        'Button7
        '
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button7.Location = New System.Drawing.Point(358, 356)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(55, 36)
        Me.Button7.TabIndex = 107
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button7.UseVisualStyleBackColor = True
        '
        'TextBoxPathSms
        '
        Me.TextBoxPathSms.AllowDrop = True
        Me.TextBoxPathSms.Location = New System.Drawing.Point(22, 141)
        Me.TextBoxPathSms.Name = "TextBoxPathSms"
        Me.TextBoxPathSms.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxPathSms.TabIndex = 103
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(22, 125)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(161, 13)
        Me.Label17.TabIndex = 102
        Me.Label17.Text = "Répertoire de Stockage des sms"
        '
        'Button6
        '
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button6.Location = New System.Drawing.Point(358, 124)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(55, 36)
        Me.Button6.TabIndex = 104
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(461, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 13)
        Me.Label15.TabIndex = 101
        Me.Label15.Text = "Répertoire de base"
        '
        'ButtonSelRepBase
        '
        Me.ButtonSelRepBase.Image = CType(resources.GetObject("ButtonSelRepBase.Image"), System.Drawing.Image)
        Me.ButtonSelRepBase.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSelRepBase.Location = New System.Drawing.Point(464, 33)
        Me.ButtonSelRepBase.Name = "ButtonSelRepBase"
        Me.ButtonSelRepBase.Size = New System.Drawing.Size(103, 52)
        Me.ButtonSelRepBase.TabIndex = 100
        Me.ButtonSelRepBase.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSelRepBase.UseVisualStyleBackColor = True
        '
        'TextBoxPathSociete
        '
        Me.TextBoxPathSociete.AllowDrop = True
        Me.TextBoxPathSociete.Location = New System.Drawing.Point(22, 249)
        Me.TextBoxPathSociete.Name = "TextBoxPathSociete"
        Me.TextBoxPathSociete.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxPathSociete.TabIndex = 98
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(25, 235)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(182, 13)
        Me.Label13.TabIndex = 97
        Me.Label13.Text = "Répertoire de Stockage des sociétés"
        '
        'ButtonPathSociete
        '
        Me.ButtonPathSociete.Image = CType(resources.GetObject("ButtonPathSociete.Image"), System.Drawing.Image)
        Me.ButtonPathSociete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonPathSociete.Location = New System.Drawing.Point(358, 235)
        Me.ButtonPathSociete.Name = "ButtonPathSociete"
        Me.ButtonPathSociete.Size = New System.Drawing.Size(55, 36)
        Me.ButtonPathSociete.TabIndex = 99
        Me.ButtonPathSociete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonPathSociete.UseVisualStyleBackColor = True
        '
        'TextBoxAvatarPath
        '
        Me.TextBoxAvatarPath.AllowDrop = True
        Me.TextBoxAvatarPath.Location = New System.Drawing.Point(22, 306)
        Me.TextBoxAvatarPath.Name = "TextBoxAvatarPath"
        Me.TextBoxAvatarPath.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxAvatarPath.TabIndex = 95
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(22, 290)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(178, 13)
        Me.Label12.TabIndex = 94
        Me.Label12.Text = "Répertoire de Stockage des avatars"
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button4.Location = New System.Drawing.Point(358, 290)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(55, 36)
        Me.Button4.TabIndex = 96
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TextBoxPathNotes
        '
        Me.TextBoxPathNotes.AllowDrop = True
        Me.TextBoxPathNotes.Location = New System.Drawing.Point(22, 190)
        Me.TextBoxPathNotes.Name = "TextBoxPathNotes"
        Me.TextBoxPathNotes.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxPathNotes.TabIndex = 92
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 174)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(169, 13)
        Me.Label8.TabIndex = 91
        Me.Label8.Text = "Répertoire de Stockage des notes"
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.Location = New System.Drawing.Point(358, 172)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(55, 36)
        Me.Button2.TabIndex = 93
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBoxPathPj
        '
        Me.TextBoxPathPj.AllowDrop = True
        Me.TextBoxPathPj.Location = New System.Drawing.Point(22, 89)
        Me.TextBoxPathPj.Name = "TextBoxPathPj"
        Me.TextBoxPathPj.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxPathPj.TabIndex = 89
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(151, 13)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "Répertoire de Stockage des pj"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(358, 73)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 36)
        Me.Button1.TabIndex = 90
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBoxPathModelesMsg
        '
        Me.TextBoxPathModelesMsg.AllowDrop = True
        Me.TextBoxPathModelesMsg.Location = New System.Drawing.Point(22, 33)
        Me.TextBoxPathModelesMsg.Name = "TextBoxPathModelesMsg"
        Me.TextBoxPathModelesMsg.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxPathModelesMsg.TabIndex = 86
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(22, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(206, 13)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "Répertoire contenant les modèles de mails"
        '
        'ButtonSelRepAutomatisation
        '
        Me.ButtonSelRepAutomatisation.Image = CType(resources.GetObject("ButtonSelRepAutomatisation.Image"), System.Drawing.Image)
        Me.ButtonSelRepAutomatisation.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSelRepAutomatisation.Location = New System.Drawing.Point(358, 17)
        Me.ButtonSelRepAutomatisation.Name = "ButtonSelRepAutomatisation"
        Me.ButtonSelRepAutomatisation.Size = New System.Drawing.Size(55, 36)
        Me.ButtonSelRepAutomatisation.TabIndex = 87
        Me.ButtonSelRepAutomatisation.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSelRepAutomatisation.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.TextBoxScan)
        Me.TabPage7.Controls.Add(Me.Label28)
        Me.TabPage7.Controls.Add(Me.ButtonSelScan)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(694, 473)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Scanner"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TextBoxScan
        '
        Me.TextBoxScan.AllowDrop = True
        Me.TextBoxScan.Location = New System.Drawing.Point(19, 94)
        Me.TextBoxScan.Name = "TextBoxScan"
        Me.TextBoxScan.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxScan.TabIndex = 92
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(19, 78)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(149, 13)
        Me.Label28.TabIndex = 91
        Me.Label28.Text = "Emplacement du logiciel Scan"
        '
        'ButtonSelScan
        '
        Me.ButtonSelScan.Image = CType(resources.GetObject("ButtonSelScan.Image"), System.Drawing.Image)
        Me.ButtonSelScan.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSelScan.Location = New System.Drawing.Point(355, 78)
        Me.ButtonSelScan.Name = "ButtonSelScan"
        Me.ButtonSelScan.Size = New System.Drawing.Size(62, 47)
        Me.ButtonSelScan.TabIndex = 93
        Me.ButtonSelScan.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSelScan.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button10)
        Me.TabPage2.Controls.Add(Me.TextBoxSipExeCall)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.CheckBoxSipClient)
        Me.TabPage2.Controls.Add(Me.CheckBoxStartSip)
        Me.TabPage2.Controls.Add(Me.CheckBoxCheckSip)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.ButtonDownloadSip)
        Me.TabPage2.Controls.Add(Me.TextBoxPrefixe)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.TextBoxSipPassword)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.TextBoxSipLogin)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.TextBoxSipServer)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.TextBoxSipExe)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.ButtonSipExe)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(694, 473)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Sip"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button10.Location = New System.Drawing.Point(523, 408)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(86, 28)
        Me.Button10.TabIndex = 111
        Me.Button10.Text = "Init nfon"
        Me.Button10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TextBoxSipExeCall
        '
        Me.TextBoxSipExeCall.AllowDrop = True
        Me.TextBoxSipExeCall.Location = New System.Drawing.Point(21, 443)
        Me.TextBoxSipExeCall.Name = "TextBoxSipExeCall"
        Me.TextBoxSipExeCall.Size = New System.Drawing.Size(588, 20)
        Me.TextBoxSipExeCall.TabIndex = 110
        Me.TextBoxSipExeCall.Text = "C:\Program Files (x86)\CRM Connect\IntegratorHelper.exe --action=dial --name=callto" &
    " --params=%1"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(21, 423)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(281, 13)
        Me.Label33.TabIndex = 109
        Me.Label33.Text = "Fichier executable de la passerelle SIP (Emission d'appels)"
        '
        'CheckBoxSipClient
        '
        Me.CheckBoxSipClient.AutoSize = True
        Me.CheckBoxSipClient.Checked = True
        Me.CheckBoxSipClient.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSipClient.Location = New System.Drawing.Point(21, 388)
        Me.CheckBoxSipClient.Name = "CheckBoxSipClient"
        Me.CheckBoxSipClient.Size = New System.Drawing.Size(175, 17)
        Me.CheckBoxSipClient.TabIndex = 108
        Me.CheckBoxSipClient.Text = "Poste client de la passerelle Sip"
        Me.CheckBoxSipClient.UseVisualStyleBackColor = True
        '
        'CheckBoxStartSip
        '
        Me.CheckBoxStartSip.AutoSize = True
        Me.CheckBoxStartSip.Checked = True
        Me.CheckBoxStartSip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxStartSip.Location = New System.Drawing.Point(21, 24)
        Me.CheckBoxStartSip.Name = "CheckBoxStartSip"
        Me.CheckBoxStartSip.Size = New System.Drawing.Size(131, 17)
        Me.CheckBoxStartSip.TabIndex = 107
        Me.CheckBoxStartSip.Text = "Charger au démarrage"
        Me.CheckBoxStartSip.UseVisualStyleBackColor = True
        '
        'CheckBoxCheckSip
        '
        Me.CheckBoxCheckSip.AutoSize = True
        Me.CheckBoxCheckSip.Checked = True
        Me.CheckBoxCheckSip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCheckSip.Location = New System.Drawing.Point(21, 351)
        Me.CheckBoxCheckSip.Name = "CheckBoxCheckSip"
        Me.CheckBoxCheckSip.Size = New System.Drawing.Size(135, 17)
        Me.CheckBoxCheckSip.TabIndex = 106
        Me.CheckBoxCheckSip.Text = "Surveiller le programme"
        Me.CheckBoxCheckSip.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button5.Location = New System.Drawing.Point(372, 256)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(173, 58)
        Me.Button5.TabIndex = 105
        Me.Button5.Text = "3- Paramétrer la Passerrelle SIP"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ButtonDownloadSip
        '
        Me.ButtonDownloadSip.Image = CType(resources.GetObject("ButtonDownloadSip.Image"), System.Drawing.Image)
        Me.ButtonDownloadSip.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonDownloadSip.Location = New System.Drawing.Point(372, 28)
        Me.ButtonDownloadSip.Name = "ButtonDownloadSip"
        Me.ButtonDownloadSip.Size = New System.Drawing.Size(173, 56)
        Me.ButtonDownloadSip.TabIndex = 104
        Me.ButtonDownloadSip.Text = "1 - Télécharger la Passerrelle SIP"
        Me.ButtonDownloadSip.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonDownloadSip.UseVisualStyleBackColor = True
        '
        'TextBoxPrefixe
        '
        Me.TextBoxPrefixe.AllowDrop = True
        Me.TextBoxPrefixe.Location = New System.Drawing.Point(21, 307)
        Me.TextBoxPrefixe.Name = "TextBoxPrefixe"
        Me.TextBoxPrefixe.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxPrefixe.TabIndex = 103
        Me.TextBoxPrefixe.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 287)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Préfixe de numérotation"
        '
        'TextBoxSipPassword
        '
        Me.TextBoxSipPassword.AllowDrop = True
        Me.TextBoxSipPassword.Location = New System.Drawing.Point(18, 193)
        Me.TextBoxSipPassword.Name = "TextBoxSipPassword"
        Me.TextBoxSipPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxSipPassword.Size = New System.Drawing.Size(188, 20)
        Me.TextBoxSipPassword.TabIndex = 101
        Me.TextBoxSipPassword.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 177)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Mot de passe"
        '
        'TextBoxSipLogin
        '
        Me.TextBoxSipLogin.AllowDrop = True
        Me.TextBoxSipLogin.Location = New System.Drawing.Point(18, 147)
        Me.TextBoxSipLogin.Name = "TextBoxSipLogin"
        Me.TextBoxSipLogin.Size = New System.Drawing.Size(188, 20)
        Me.TextBoxSipLogin.TabIndex = 99
        Me.TextBoxSipLogin.Text = "K?????"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "Login"
        '
        'TextBoxSipServer
        '
        Me.TextBoxSipServer.AllowDrop = True
        Me.TextBoxSipServer.Location = New System.Drawing.Point(21, 238)
        Me.TextBoxSipServer.Name = "TextBoxSipServer"
        Me.TextBoxSipServer.Size = New System.Drawing.Size(186, 20)
        Me.TextBoxSipServer.TabIndex = 97
        Me.TextBoxSipServer.Text = "K????.reg.cloud-cfg.com"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 222)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 96
        Me.Label3.Text = "Url SIp"
        '
        'TextBoxSipExe
        '
        Me.TextBoxSipExe.AllowDrop = True
        Me.TextBoxSipExe.Location = New System.Drawing.Point(21, 99)
        Me.TextBoxSipExe.Name = "TextBoxSipExe"
        Me.TextBoxSipExe.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxSipExe.TabIndex = 94
        Me.TextBoxSipExe.Text = "c:\crm\microsip\microsip.exe"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(268, 13)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "Fichier executable de la passerelle SIP (local si serveur)"
        '
        'ButtonSipExe
        '
        Me.ButtonSipExe.Image = My.Resources.Resources.icons8_ajouter_le_fichier_30
        Me.ButtonSipExe.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSipExe.Location = New System.Drawing.Point(372, 144)
        Me.ButtonSipExe.Name = "ButtonSipExe"
        Me.ButtonSipExe.Size = New System.Drawing.Size(173, 67)
        Me.ButtonSipExe.TabIndex = 95
        Me.ButtonSipExe.Text = "2- sélectionnez l'emplacement de la Passerrelle SIP"
        Me.ButtonSipExe.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSipExe.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TextBoxSmsModele)
        Me.TabPage5.Controls.Add(Me.Label25)
        Me.TabPage5.Controls.Add(Me.Button8)
        Me.TabPage5.Controls.Add(Me.TextBoxSmsName)
        Me.TabPage5.Controls.Add(Me.Label21)
        Me.TabPage5.Controls.Add(Me.TextBoxSmsPass)
        Me.TabPage5.Controls.Add(Me.Label20)
        Me.TabPage5.Controls.Add(Me.TextBoxSmsUser)
        Me.TabPage5.Controls.Add(Me.Label16)
        Me.TabPage5.Controls.Add(Me.TextBoxNbreSms)
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage5.Size = New System.Drawing.Size(694, 473)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Sms"
        '
        'TextBoxSmsModele
        '
        Me.TextBoxSmsModele.AllowDrop = True
        Me.TextBoxSmsModele.Location = New System.Drawing.Point(27, 349)
        Me.TextBoxSmsModele.Name = "TextBoxSmsModele"
        Me.TextBoxSmsModele.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxSmsModele.TabIndex = 118
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(27, 332)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(150, 13)
        Me.Label25.TabIndex = 117
        Me.Label25.Text = "Fichier contenant les modèles "
        '
        'Button8
        '
        Me.Button8.Image = My.Resources.Resources.icons8_ajouter_le_fichier_30
        Me.Button8.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button8.Location = New System.Drawing.Point(363, 333)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(64, 50)
        Me.Button8.TabIndex = 119
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TextBoxSmsName
        '
        Me.TextBoxSmsName.AllowDrop = True
        Me.TextBoxSmsName.Location = New System.Drawing.Point(27, 274)
        Me.TextBoxSmsName.MaxLength = 11
        Me.TextBoxSmsName.Name = "TextBoxSmsName"
        Me.TextBoxSmsName.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxSmsName.TabIndex = 116
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(25, 249)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(162, 13)
        Me.Label21.TabIndex = 115
        Me.Label21.Text = "Nom d'envoi (11 caractères max)"
        '
        'TextBoxSmsPass
        '
        Me.TextBoxSmsPass.AllowDrop = True
        Me.TextBoxSmsPass.Location = New System.Drawing.Point(27, 202)
        Me.TextBoxSmsPass.Name = "TextBoxSmsPass"
        Me.TextBoxSmsPass.ReadOnly = True
        Me.TextBoxSmsPass.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxSmsPass.TabIndex = 114
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(25, 177)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(154, 13)
        Me.Label20.TabIndex = 113
        Me.Label20.Text = "Technique Sms/Emetteur Pass"
        '
        'TextBoxSmsUser
        '
        Me.TextBoxSmsUser.AllowDrop = True
        Me.TextBoxSmsUser.Location = New System.Drawing.Point(27, 129)
        Me.TextBoxSmsUser.Name = "TextBoxSmsUser"
        Me.TextBoxSmsUser.ReadOnly = True
        Me.TextBoxSmsUser.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxSmsUser.TabIndex = 112
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(25, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(128, 13)
        Me.Label16.TabIndex = 111
        Me.Label16.Text = "Technique Sms/Emetteur"
        '
        'TextBoxNbreSms
        '
        Me.TextBoxNbreSms.AllowDrop = True
        Me.TextBoxNbreSms.Location = New System.Drawing.Point(27, 58)
        Me.TextBoxNbreSms.Name = "TextBoxNbreSms"
        Me.TextBoxNbreSms.ReadOnly = True
        Me.TextBoxNbreSms.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxNbreSms.TabIndex = 110
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 13)
        Me.Label10.TabIndex = 109
        Me.Label10.Text = "Option Sms/mois"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TextBoxExcelPassword)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.CheckBoxDarkMode)
        Me.TabPage3.Controls.Add(Me.ButtonRegForceComplement)
        Me.TabPage3.Controls.Add(Me.CheckBoxOpenContact)
        Me.TabPage3.Controls.Add(Me.CheckBoxDebug)
        Me.TabPage3.Controls.Add(Me.TextBoxPathPstCrm)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.TextBoxCrmLink)
        Me.TabPage3.Controls.Add(Me.CheckBoxCrm)
        Me.TabPage3.Controls.Add(Me.TextBoxPathPstContacts)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.CheckBoxLoadContactsOnStartup)
        Me.TabPage3.Controls.Add(Me.ButtonSelRepCrm)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage3.Size = New System.Drawing.Size(694, 473)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Divers"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TextBoxExcelPassword
        '
        Me.TextBoxExcelPassword.AllowDrop = True
        Me.TextBoxExcelPassword.Location = New System.Drawing.Point(29, 289)
        Me.TextBoxExcelPassword.Name = "TextBoxExcelPassword"
        Me.TextBoxExcelPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxExcelPassword.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxExcelPassword.TabIndex = 109
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(29, 272)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(226, 13)
        Me.Label29.TabIndex = 110
        Me.Label29.Text = "Mot de passe pour l'apperçu des fichiers Excel"
        '
        'CheckBoxDarkMode
        '
        Me.CheckBoxDarkMode.AutoSize = True
        Me.CheckBoxDarkMode.Location = New System.Drawing.Point(24, 388)
        Me.CheckBoxDarkMode.Name = "CheckBoxDarkMode"
        Me.CheckBoxDarkMode.Size = New System.Drawing.Size(134, 17)
        Me.CheckBoxDarkMode.TabIndex = 108
        Me.CheckBoxDarkMode.Text = "Interface ""Dark Mode"""
        Me.CheckBoxDarkMode.UseVisualStyleBackColor = True
        '
        'ButtonRegForceComplement
        '
        Me.ButtonRegForceComplement.Image = My.Resources.Resources.icons8_clé_du_grand_maître_40
        Me.ButtonRegForceComplement.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonRegForceComplement.Location = New System.Drawing.Point(488, 338)
        Me.ButtonRegForceComplement.Name = "ButtonRegForceComplement"
        Me.ButtonRegForceComplement.Size = New System.Drawing.Size(173, 84)
        Me.ButtonRegForceComplement.TabIndex = 107
        Me.ButtonRegForceComplement.Text = "Forcer Outlook a charger FenveDex"
        Me.ButtonRegForceComplement.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonRegForceComplement.UseVisualStyleBackColor = True
        '
        'CheckBoxOpenContact
        '
        Me.CheckBoxOpenContact.AutoSize = True
        Me.CheckBoxOpenContact.Checked = True
        Me.CheckBoxOpenContact.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxOpenContact.Location = New System.Drawing.Point(24, 347)
        Me.CheckBoxOpenContact.Name = "CheckBoxOpenContact"
        Me.CheckBoxOpenContact.Size = New System.Drawing.Size(397, 17)
        Me.CheckBoxOpenContact.TabIndex = 100
        Me.CheckBoxOpenContact.Text = "Ouvrir la fiche contact sur Interception d'appel et ajouter l'appel dans les note" &
    "s "
        Me.CheckBoxOpenContact.UseVisualStyleBackColor = True
        '
        'CheckBoxDebug
        '
        Me.CheckBoxDebug.AutoSize = True
        Me.CheckBoxDebug.Location = New System.Drawing.Point(24, 427)
        Me.CheckBoxDebug.Name = "CheckBoxDebug"
        Me.CheckBoxDebug.Size = New System.Drawing.Size(112, 17)
        Me.CheckBoxDebug.TabIndex = 99
        Me.CheckBoxDebug.Text = "Mode Debug Actif"
        Me.CheckBoxDebug.UseVisualStyleBackColor = True
        '
        'TextBoxPathPstCrm
        '
        Me.TextBoxPathPstCrm.AllowDrop = True
        Me.TextBoxPathPstCrm.Location = New System.Drawing.Point(21, 150)
        Me.TextBoxPathPstCrm.Name = "TextBoxPathPstCrm"
        Me.TextBoxPathPstCrm.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxPathPstCrm.TabIndex = 97
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 133)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(124, 13)
        Me.Label14.TabIndex = 96
        Me.Label14.Text = "Chemin Outlook du CRM"
        '
        'TextBoxCrmLink
        '
        Me.TextBoxCrmLink.AllowDrop = True
        Me.TextBoxCrmLink.Location = New System.Drawing.Point(44, 232)
        Me.TextBoxCrmLink.Name = "TextBoxCrmLink"
        Me.TextBoxCrmLink.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxCrmLink.TabIndex = 95
        Me.TextBoxCrmLink.Text = "https://www.google.com/search?client=FenveDex&q=%number%"
        '
        'CheckBoxCrm
        '
        Me.CheckBoxCrm.AutoSize = True
        Me.CheckBoxCrm.Location = New System.Drawing.Point(24, 208)
        Me.CheckBoxCrm.Name = "CheckBoxCrm"
        Me.CheckBoxCrm.Size = New System.Drawing.Size(231, 17)
        Me.CheckBoxCrm.TabIndex = 94
        Me.CheckBoxCrm.Text = "Lancer cet Url si acceptation par l'utilisateur"
        Me.CheckBoxCrm.UseVisualStyleBackColor = True
        '
        'TextBoxPathPstContacts
        '
        Me.TextBoxPathPstContacts.AllowDrop = True
        Me.TextBoxPathPstContacts.Location = New System.Drawing.Point(21, 84)
        Me.TextBoxPathPstContacts.Name = "TextBoxPathPstContacts"
        Me.TextBoxPathPstContacts.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxPathPstContacts.TabIndex = 92
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(146, 13)
        Me.Label9.TabIndex = 91
        Me.Label9.Text = "Chemin Outlook des contacts"
        '
        'CheckBoxLoadContactsOnStartup
        '
        Me.CheckBoxLoadContactsOnStartup.AutoSize = True
        Me.CheckBoxLoadContactsOnStartup.Checked = True
        Me.CheckBoxLoadContactsOnStartup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxLoadContactsOnStartup.Location = New System.Drawing.Point(21, 18)
        Me.CheckBoxLoadContactsOnStartup.Name = "CheckBoxLoadContactsOnStartup"
        Me.CheckBoxLoadContactsOnStartup.Size = New System.Drawing.Size(191, 17)
        Me.CheckBoxLoadContactsOnStartup.TabIndex = 90
        Me.CheckBoxLoadContactsOnStartup.Text = "Charger les contacts au démarrage"
        Me.CheckBoxLoadContactsOnStartup.UseVisualStyleBackColor = True
        '
        'ButtonSelRepCrm
        '
        Me.ButtonSelRepCrm.Image = CType(resources.GetObject("ButtonSelRepCrm.Image"), System.Drawing.Image)
        Me.ButtonSelRepCrm.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSelRepCrm.Location = New System.Drawing.Point(357, 133)
        Me.ButtonSelRepCrm.Name = "ButtonSelRepCrm"
        Me.ButtonSelRepCrm.Size = New System.Drawing.Size(44, 39)
        Me.ButtonSelRepCrm.TabIndex = 98
        Me.ButtonSelRepCrm.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSelRepCrm.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.Location = New System.Drawing.Point(357, 68)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(44, 39)
        Me.Button3.TabIndex = 93
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.CheckBoxNoconfirm)
        Me.TabPage6.Controls.Add(Me.ButtonPluginG)
        Me.TabPage6.Controls.Add(Me.TextBoxNotifG)
        Me.TabPage6.Controls.Add(Me.CheckBoxPluginGNotif)
        Me.TabPage6.Controls.Add(Me.CheckBoxPluginG)
        Me.TabPage6.Controls.Add(Me.TextBoxPluginGPath)
        Me.TabPage6.Controls.Add(Me.Label27)
        Me.TabPage6.Controls.Add(Me.ButtonSelRepPathG)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage6.Size = New System.Drawing.Size(694, 473)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Spécifique"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'ButtonPluginG
        '
        Me.ButtonPluginG.Image = My.Resources.Resources.icons8_mises_à_jour_disponibles_40
        Me.ButtonPluginG.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonPluginG.Location = New System.Drawing.Point(441, 57)
        Me.ButtonPluginG.Name = "ButtonPluginG"
        Me.ButtonPluginG.Size = New System.Drawing.Size(131, 54)
        Me.ButtonPluginG.TabIndex = 104
        Me.ButtonPluginG.Text = "Lancer le Plugin ""G"""
        Me.ButtonPluginG.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonPluginG.UseVisualStyleBackColor = True
        '
        'TextBoxNotifG
        '
        Me.TextBoxNotifG.AllowDrop = True
        Me.TextBoxNotifG.Location = New System.Drawing.Point(160, 125)
        Me.TextBoxNotifG.Name = "TextBoxNotifG"
        Me.TextBoxNotifG.Size = New System.Drawing.Size(255, 20)
        Me.TextBoxNotifG.TabIndex = 103
        '
        'CheckBoxPluginGNotif
        '
        Me.CheckBoxPluginGNotif.AutoSize = True
        Me.CheckBoxPluginGNotif.Checked = True
        Me.CheckBoxPluginGNotif.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxPluginGNotif.Location = New System.Drawing.Point(18, 127)
        Me.CheckBoxPluginGNotif.Name = "CheckBoxPluginGNotif"
        Me.CheckBoxPluginGNotif.Size = New System.Drawing.Size(149, 17)
        Me.CheckBoxPluginGNotif.TabIndex = 102
        Me.CheckBoxPluginGNotif.Text = "Envoyer une notification à"
        Me.CheckBoxPluginGNotif.UseVisualStyleBackColor = True
        '
        'CheckBoxPluginG
        '
        Me.CheckBoxPluginG.AutoSize = True
        Me.CheckBoxPluginG.Checked = True
        Me.CheckBoxPluginG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxPluginG.Location = New System.Drawing.Point(18, 26)
        Me.CheckBoxPluginG.Name = "CheckBoxPluginG"
        Me.CheckBoxPluginG.Size = New System.Drawing.Size(123, 17)
        Me.CheckBoxPluginG.TabIndex = 101
        Me.CheckBoxPluginG.Text = "Activer le Plugin ""G"""
        Me.CheckBoxPluginG.UseVisualStyleBackColor = True
        '
        'TextBoxPluginGPath
        '
        Me.TextBoxPluginGPath.AllowDrop = True
        Me.TextBoxPluginGPath.Location = New System.Drawing.Point(24, 73)
        Me.TextBoxPluginGPath.Name = "TextBoxPluginGPath"
        Me.TextBoxPluginGPath.Size = New System.Drawing.Size(330, 20)
        Me.TextBoxPluginGPath.TabIndex = 89
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(24, 57)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(212, 13)
        Me.Label27.TabIndex = 88
        Me.Label27.Text = "Répertoire contenant les fichiers à surveiller"
        '
        'ButtonSelRepPathG
        '
        Me.ButtonSelRepPathG.Image = CType(resources.GetObject("ButtonSelRepPathG.Image"), System.Drawing.Image)
        Me.ButtonSelRepPathG.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSelRepPathG.Location = New System.Drawing.Point(360, 57)
        Me.ButtonSelRepPathG.Name = "ButtonSelRepPathG"
        Me.ButtonSelRepPathG.Size = New System.Drawing.Size(55, 36)
        Me.ButtonSelRepPathG.TabIndex = 90
        Me.ButtonSelRepPathG.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSelRepPathG.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Image = My.Resources.Resources.icons8_annuler_2_40
        Me.ButtonCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonCancel.Location = New System.Drawing.Point(579, 648)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(128, 65)
        Me.ButtonCancel.TabIndex = 88
        Me.ButtonCancel.Text = "Annuler"
        Me.ButtonCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Image = My.Resources.Resources.icons8_sauvegarder_40
        Me.ButtonSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSave.Location = New System.Drawing.Point(445, 648)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(128, 65)
        Me.ButtonSave.TabIndex = 87
        Me.ButtonSave.Text = "Sauvegarde"
        Me.ButtonSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 46)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(109, 92)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 94
        Me.PictureBox1.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(12, 18)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(315, 25)
        Me.Label26.TabIndex = 95
        Me.Label26.Text = "Assistant de paramétrage"
        '
        'TextBoxAssist
        '
        Me.TextBoxAssist.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxAssist.Location = New System.Drawing.Point(139, 57)
        Me.TextBoxAssist.Multiline = True
        Me.TextBoxAssist.Name = "TextBoxAssist"
        Me.TextBoxAssist.ReadOnly = True
        Me.TextBoxAssist.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxAssist.Size = New System.Drawing.Size(580, 82)
        Me.TextBoxAssist.TabIndex = 96
        Me.TextBoxAssist.Text = "Welcome"
        '
        'ButtonSuiv
        '
        Me.ButtonSuiv.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSuiv.Location = New System.Drawing.Point(302, 648)
        Me.ButtonSuiv.Name = "ButtonSuiv"
        Me.ButtonSuiv.Size = New System.Drawing.Size(128, 65)
        Me.ButtonSuiv.TabIndex = 97
        Me.ButtonSuiv.Text = "Suivant >"
        Me.ButtonSuiv.UseVisualStyleBackColor = True
        '
        'ButtonPrec
        '
        Me.ButtonPrec.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonPrec.Location = New System.Drawing.Point(168, 648)
        Me.ButtonPrec.Name = "ButtonPrec"
        Me.ButtonPrec.Size = New System.Drawing.Size(128, 65)
        Me.ButtonPrec.TabIndex = 98
        Me.ButtonPrec.Text = "< Précédent"
        Me.ButtonPrec.UseVisualStyleBackColor = True
        '
        'CheckBoxNoconfirm
        '
        Me.CheckBoxNoconfirm.AutoSize = True
        Me.CheckBoxNoconfirm.Location = New System.Drawing.Point(18, 191)
        Me.CheckBoxNoconfirm.Name = "CheckBoxNoconfirm"
        Me.CheckBoxNoconfirm.Size = New System.Drawing.Size(416, 17)
        Me.CheckBoxNoconfirm.TabIndex = 108
        Me.CheckBoxNoconfirm.Text = "Ne pas demander de confirmation pour l'enregistrement des pj : sauvegarder et tri" &
    "er"
        Me.CheckBoxNoconfirm.UseVisualStyleBackColor = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 728)
        Me.Controls.Add(Me.ButtonPrec)
        Me.Controls.Add(Me.ButtonSuiv)
        Me.Controls.Add(Me.TextBoxAssist)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TabChemins)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Paramétres FenveDex"
        Me.TabChemins.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents TabChemins As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TextBoxPathModelesMsg As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ButtonSelRepAutomatisation As Button
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TextBoxPrefixe As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxSipPassword As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBoxSipLogin As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBoxSipServer As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxSipExe As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ButtonSipExe As Button
    Friend WithEvents TextBoxPathNotes As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents TextBoxPathPj As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents CheckBoxLoadContactsOnStartup As CheckBox
    Friend WithEvents TextBoxPathPstContacts As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TextBoxLicenceKey As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBoxAvatarPath As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents TextBoxPathSociete As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents ButtonPathSociete As Button
    Friend WithEvents TextBoxCrmLink As TextBox
    Friend WithEvents CheckBoxCrm As CheckBox
    Friend WithEvents TextBoxPathPstCrm As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents ButtonSelRepCrm As Button
    Friend WithEvents CheckBoxDebug As CheckBox
    Friend WithEvents ButtonDownloadSip As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents ButtonSelRepBase As Button
    Friend WithEvents TextBoxPathSms As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Button6 As Button
    Friend WithEvents CheckBoxOpenContact As CheckBox
    Friend WithEvents ButtonGetLicence As Button
    Friend WithEvents TextBoxLicencePass As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TextBoxLicenceUser As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TextBoxNbreSms As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TextBoxSmsName As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents TextBoxSmsPass As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBoxSmsUser As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents TextBoxTelLog As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Button7 As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents ButtonEditParams As Button
    Friend WithEvents TextBoxFileActionJournalAppels As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents ButtonSelFile As Button
    Friend WithEvents TextBoxSmsModele As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Button8 As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBoxAssist As TextBox
    Friend WithEvents ButtonSuiv As Button
    Friend WithEvents ButtonPrec As Button
    Friend WithEvents CheckBoxCheckSip As CheckBox
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TextBoxNotifG As TextBox
    Friend WithEvents CheckBoxPluginGNotif As CheckBox
    Friend WithEvents CheckBoxPluginG As CheckBox
    Friend WithEvents TextBoxPluginGPath As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents ButtonSelRepPathG As Button
    Friend WithEvents ButtonPluginG As Button
    Friend WithEvents CheckBoxStartSip As CheckBox
    Friend WithEvents CheckBoxSipClient As CheckBox
    Friend WithEvents ButtonRegForceComplement As Button
    Friend WithEvents TextBoxSipExeCall As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Button10 As Button
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents TextBoxScan As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents ButtonSelScan As Button
    Friend WithEvents CheckBoxDarkMode As CheckBox
    Friend WithEvents TextBoxExcelPassword As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents CheckBoxNoconfirm As CheckBox
End Class
