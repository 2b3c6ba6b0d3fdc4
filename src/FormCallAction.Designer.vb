<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCallAction
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ComboBoxCallActions = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSendMail = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAddRdv = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAddTask = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxContactSociete = New System.Windows.Forms.TextBox()
        Me.TextBoxContactNomComplet = New System.Windows.Forms.TextBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxContactMobile = New System.Windows.Forms.TextBox()
        Me.TextBoxContactPhone = New System.Windows.Forms.TextBox()
        Me.TextBoxContactMail = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxHelpdesk = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ButtonEditParams = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonMailFolder = New System.Windows.Forms.Button()
        Me.ButtonPathSociete = New System.Windows.Forms.Button()
        Me.PictureBoxAvatar = New System.Windows.Forms.PictureBox()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBoxAvatar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBoxCallActions
        '
        Me.ComboBoxCallActions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCallActions.FormattingEnabled = True
        Me.ComboBoxCallActions.Location = New System.Drawing.Point(12, 119)
        Me.ComboBoxCallActions.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxCallActions.Name = "ComboBoxCallActions"
        Me.ComboBoxCallActions.Size = New System.Drawing.Size(232, 21)
        Me.ComboBoxCallActions.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSave, Me.ToolStripButtonSendMail, Me.ToolStripButtonAddRdv, Me.ToolStripButtonAddTask, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(638, 37)
        Me.ToolStrip1.TabIndex = 98
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonSave
        '
        Me.ToolStripButtonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonSave.Image = My.Resources.Resources.icons8_sauvegarder_30
        Me.ToolStripButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSave.Name = "ToolStripButtonSave"
        Me.ToolStripButtonSave.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonSave.Text = "Sauvegarder et quitter"
        '
        'ToolStripButtonSendMail
        '
        Me.ToolStripButtonSendMail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonSendMail.Image = My.Resources.Resources.icons8_nouveau_message_30
        Me.ToolStripButtonSendMail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSendMail.Name = "ToolStripButtonSendMail"
        Me.ToolStripButtonSendMail.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonSendMail.Text = "Envoyer par email"
        '
        'ToolStripButtonAddRdv
        '
        Me.ToolStripButtonAddRdv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAddRdv.Image = My.Resources.Resources.icons8_calendrier_plus_30
        Me.ToolStripButtonAddRdv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddRdv.Name = "ToolStripButtonAddRdv"
        Me.ToolStripButtonAddRdv.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonAddRdv.Text = "Générer un RDV"
        '
        'ToolStripButtonAddTask
        '
        Me.ToolStripButtonAddTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAddTask.Image = My.Resources.Resources.icons8_tâche_de_groupe_30
        Me.ToolStripButtonAddTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddTask.Name = "ToolStripButtonAddTask"
        Me.ToolStripButtonAddTask.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonAddTask.Text = "Générer une tache"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.icons8_avion_en_papier_30
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButton1.Text = "Créer un ticket"
        Me.ToolStripButton1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 70)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "Societe"
        '
        'TextBoxContactSociete
        '
        Me.TextBoxContactSociete.Location = New System.Drawing.Point(9, 87)
        Me.TextBoxContactSociete.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxContactSociete.Name = "TextBoxContactSociete"
        Me.TextBoxContactSociete.Size = New System.Drawing.Size(126, 20)
        Me.TextBoxContactSociete.TabIndex = 105
        '
        'TextBoxContactNomComplet
        '
        Me.TextBoxContactNomComplet.Enabled = False
        Me.TextBoxContactNomComplet.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxContactNomComplet.Location = New System.Drawing.Point(9, 44)
        Me.TextBoxContactNomComplet.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxContactNomComplet.Name = "TextBoxContactNomComplet"
        Me.TextBoxContactNomComplet.Size = New System.Drawing.Size(246, 19)
        Me.TextBoxContactNomComplet.TabIndex = 103
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(12, 223)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(615, 254)
        Me.RichTextBox1.TabIndex = 109
        Me.RichTextBox1.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(435, 65)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "Portable"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(437, 28)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 112
        Me.Label3.Text = "Fixe"
        '
        'TextBoxContactMobile
        '
        Me.TextBoxContactMobile.Location = New System.Drawing.Point(438, 82)
        Me.TextBoxContactMobile.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxContactMobile.Name = "TextBoxContactMobile"
        Me.TextBoxContactMobile.Size = New System.Drawing.Size(126, 20)
        Me.TextBoxContactMobile.TabIndex = 111
        '
        'TextBoxContactPhone
        '
        Me.TextBoxContactPhone.Location = New System.Drawing.Point(438, 44)
        Me.TextBoxContactPhone.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxContactPhone.Name = "TextBoxContactPhone"
        Me.TextBoxContactPhone.Size = New System.Drawing.Size(126, 20)
        Me.TextBoxContactPhone.TabIndex = 110
        '
        'TextBoxContactMail
        '
        Me.TextBoxContactMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxContactMail.Location = New System.Drawing.Point(438, 119)
        Me.TextBoxContactMail.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxContactMail.Name = "TextBoxContactMail"
        Me.TextBoxContactMail.Size = New System.Drawing.Size(126, 19)
        Me.TextBoxContactMail.TabIndex = 114
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(435, 104)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 115
        Me.Label1.Text = "Email"
        '
        'ComboBoxHelpdesk
        '
        Me.ComboBoxHelpdesk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHelpdesk.FormattingEnabled = True
        Me.ComboBoxHelpdesk.Location = New System.Drawing.Point(12, 175)
        Me.ComboBoxHelpdesk.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxHelpdesk.Name = "ComboBoxHelpdesk"
        Me.ComboBoxHelpdesk.Size = New System.Drawing.Size(232, 21)
        Me.ComboBoxHelpdesk.TabIndex = 117
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 160)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 13)
        Me.Label5.TabIndex = 119
        Me.Label5.Text = "Helpdesk : type de demande"
        '
        'ButtonEditParams
        '
        Me.ButtonEditParams.Image = My.Resources.Resources.icons8_modifier_16
        Me.ButtonEditParams.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonEditParams.Location = New System.Drawing.Point(255, 173)
        Me.ButtonEditParams.Name = "ButtonEditParams"
        Me.ButtonEditParams.Size = New System.Drawing.Size(33, 23)
        Me.ButtonEditParams.TabIndex = 120
        Me.ButtonEditParams.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonEditParams.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Image = My.Resources.Resources.icons8_ajouter_16
        Me.ButtonAdd.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonAdd.Location = New System.Drawing.Point(255, 117)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(33, 23)
        Me.ButtonAdd.TabIndex = 116
        Me.ButtonAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonMailFolder
        '
        Me.ButtonMailFolder.Image = My.Resources.Resources.icons8_boîte_aux_lettres_avec_lettre_16
        Me.ButtonMailFolder.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonMailFolder.Location = New System.Drawing.Point(165, 85)
        Me.ButtonMailFolder.Name = "ButtonMailFolder"
        Me.ButtonMailFolder.Size = New System.Drawing.Size(33, 22)
        Me.ButtonMailFolder.TabIndex = 108
        Me.ButtonMailFolder.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonMailFolder.UseVisualStyleBackColor = True
        '
        'ButtonPathSociete
        '
        Me.ButtonPathSociete.Image = My.Resources.Resources.icons8_dossier_ouvert_16
        Me.ButtonPathSociete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonPathSociete.Location = New System.Drawing.Point(137, 84)
        Me.ButtonPathSociete.Name = "ButtonPathSociete"
        Me.ButtonPathSociete.Size = New System.Drawing.Size(33, 22)
        Me.ButtonPathSociete.TabIndex = 107
        Me.ButtonPathSociete.UseVisualStyleBackColor = True
        '
        'PictureBoxAvatar
        '
        Me.PictureBoxAvatar.Location = New System.Drawing.Point(314, 28)
        Me.PictureBoxAvatar.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBoxAvatar.Name = "PictureBoxAvatar"
        Me.PictureBoxAvatar.Size = New System.Drawing.Size(92, 99)
        Me.PictureBoxAvatar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxAvatar.TabIndex = 104
        Me.PictureBoxAvatar.TabStop = False
        '
        'ButtonSave
        '
        Me.ButtonSave.Image = My.Resources.Resources.icons8_sauvegarder_40
        Me.ButtonSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSave.Location = New System.Drawing.Point(160, 482)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(128, 65)
        Me.ButtonSave.TabIndex = 100
        Me.ButtonSave.Text = "Sauvegarde"
        Me.ButtonSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Image = My.Resources.Resources.icons8_annuler_2_40
        Me.ButtonCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonCancel.Location = New System.Drawing.Point(373, 482)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(128, 65)
        Me.ButtonCancel.TabIndex = 99
        Me.ButtonCancel.Text = "Annuler"
        Me.ButtonCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormCallAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 567)
        Me.Controls.Add(Me.ButtonEditParams)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBoxHelpdesk)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxContactMail)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxContactMobile)
        Me.Controls.Add(Me.TextBoxContactPhone)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.ButtonMailFolder)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxContactSociete)
        Me.Controls.Add(Me.TextBoxContactNomComplet)
        Me.Controls.Add(Me.ButtonPathSociete)
        Me.Controls.Add(Me.PictureBoxAvatar)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ComboBoxCallActions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FormCallAction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Action sur un appel"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBoxAvatar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ComboBoxCallActions As ComboBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButtonSave As ToolStripButton
    Friend WithEvents ToolStripButtonSendMail As ToolStripButton
    Friend WithEvents ToolStripButtonAddRdv As ToolStripButton
    Friend WithEvents ToolStripButtonAddTask As ToolStripButton
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonMailFolder As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxContactSociete As TextBox
    Friend WithEvents TextBoxContactNomComplet As TextBox
    Friend WithEvents ButtonPathSociete As Button
    Friend WithEvents PictureBoxAvatar As PictureBox
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxContactMobile As TextBox
    Friend WithEvents TextBoxContactPhone As TextBox
    Friend WithEvents TextBoxContactMail As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ButtonAdd As Button
    Friend WithEvents ComboBoxHelpdesk As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ButtonEditParams As Button
    Friend WithEvents ToolStripButton1 As ToolStripButton
End Class
