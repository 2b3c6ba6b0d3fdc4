<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNotes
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
    'Vous pouvez la modifier à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonBold = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonItalic = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonUnderline = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonColor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonBullet = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonLeft = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCenter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonRight = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonInsertPicture = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonSendMail = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAddRdv = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAddTask = New System.Windows.Forms.ToolStripButton()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxAuteur = New System.Windows.Forms.TextBox()
        Me.TextBoxTitre = New System.Windows.Forms.TextBox()
        Me.TextBoxDate = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(9, 110)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(869, 459)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSave, Me.ToolStripButton1, Me.ToolStripButtonBold, Me.ToolStripButtonItalic, Me.ToolStripButtonUnderline, Me.ToolStripButtonColor, Me.ToolStripButtonBullet, Me.ToolStripButtonLeft, Me.ToolStripButtonCenter, Me.ToolStripButtonRight, Me.ToolStripButtonInsertPicture, Me.ToolStripSeparator1, Me.ToolStripButtonSendMail, Me.ToolStripButtonAddRdv, Me.ToolStripButtonAddTask})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(889, 37)
        Me.ToolStrip1.TabIndex = 97
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonSave
        '
        Me.ToolStripButtonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonSave.Image = My.Resources.Resources.icons8_sauvegarder_30
        Me.ToolStripButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSave.Name = "ToolStripButtonSave"
        Me.ToolStripButtonSave.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonSave.Text = "Sauvegarder"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.icons8_word_30
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButton1.Text = "Police"
        '
        'ToolStripButtonBold
        '
        Me.ToolStripButtonBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonBold.Image = My.Resources.Resources.icons8_gras_30
        Me.ToolStripButtonBold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonBold.Name = "ToolStripButtonBold"
        Me.ToolStripButtonBold.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonBold.Text = "Gras"
        '
        'ToolStripButtonItalic
        '
        Me.ToolStripButtonItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonItalic.Image = My.Resources.Resources.icons8_italique_30
        Me.ToolStripButtonItalic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonItalic.Name = "ToolStripButtonItalic"
        Me.ToolStripButtonItalic.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonItalic.Text = "Italique"
        '
        'ToolStripButtonUnderline
        '
        Me.ToolStripButtonUnderline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonUnderline.Image = My.Resources.Resources.icons8_souligner_30
        Me.ToolStripButtonUnderline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonUnderline.Name = "ToolStripButtonUnderline"
        Me.ToolStripButtonUnderline.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonUnderline.Text = "Souligné"
        '
        'ToolStripButtonColor
        '
        Me.ToolStripButtonColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonColor.Image = My.Resources.Resources.icons8_cercle_rvb_30
        Me.ToolStripButtonColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonColor.Name = "ToolStripButtonColor"
        Me.ToolStripButtonColor.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonColor.Text = "Couleur"
        '
        'ToolStripButtonBullet
        '
        Me.ToolStripButtonBullet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonBullet.Image = My.Resources.Resources.icons8_liste_à_puces_30
        Me.ToolStripButtonBullet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonBullet.Name = "ToolStripButtonBullet"
        Me.ToolStripButtonBullet.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonBullet.Text = "Puces"
        '
        'ToolStripButtonLeft
        '
        Me.ToolStripButtonLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonLeft.Image = My.Resources.Resources.icons8_alignez_à_gauche_30
        Me.ToolStripButtonLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonLeft.Name = "ToolStripButtonLeft"
        Me.ToolStripButtonLeft.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonLeft.Text = "Aligner Gauche"
        '
        'ToolStripButtonCenter
        '
        Me.ToolStripButtonCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonCenter.Image = My.Resources.Resources.icons8_centré_30
        Me.ToolStripButtonCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCenter.Name = "ToolStripButtonCenter"
        Me.ToolStripButtonCenter.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonCenter.Text = "Centrer"
        '
        'ToolStripButtonRight
        '
        Me.ToolStripButtonRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonRight.Image = My.Resources.Resources.icons8_alignement_à_droite_30
        Me.ToolStripButtonRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRight.Name = "ToolStripButtonRight"
        Me.ToolStripButtonRight.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonRight.Text = "Aligner droite"
        '
        'ToolStripButtonInsertPicture
        '
        Me.ToolStripButtonInsertPicture.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonInsertPicture.Image = My.Resources.Resources.icons8_image_30
        Me.ToolStripButtonInsertPicture.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonInsertPicture.Name = "ToolStripButtonInsertPicture"
        Me.ToolStripButtonInsertPicture.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButtonInsertPicture.Text = "Insérer image"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 37)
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
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBoxAuteur)
        Me.GroupBox1.Controls.Add(Me.TextBoxTitre)
        Me.GroupBox1.Controls.Add(Me.TextBoxDate)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 32)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(869, 73)
        Me.GroupBox1.TabIndex = 98
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Détails de la note"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "Titre"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(388, 20)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(600, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Auteur"
        '
        'TextBoxAuteur
        '
        Me.TextBoxAuteur.Location = New System.Drawing.Point(602, 36)
        Me.TextBoxAuteur.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxAuteur.Name = "TextBoxAuteur"
        Me.TextBoxAuteur.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxAuteur.TabIndex = 99
        '
        'TextBoxTitre
        '
        Me.TextBoxTitre.Location = New System.Drawing.Point(15, 35)
        Me.TextBoxTitre.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxTitre.Name = "TextBoxTitre"
        Me.TextBoxTitre.Size = New System.Drawing.Size(303, 20)
        Me.TextBoxTitre.TabIndex = 98
        '
        'TextBoxDate
        '
        Me.TextBoxDate.Location = New System.Drawing.Point(384, 36)
        Me.TextBoxDate.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxDate.Name = "TextBoxDate"
        Me.TextBoxDate.Size = New System.Drawing.Size(181, 20)
        Me.TextBoxDate.TabIndex = 97
        '
        'FormNotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(889, 578)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormNotes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Notes"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents ToolStripButtonAddRdv As ToolStripButton
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButtonSendMail As ToolStripButton
    Friend WithEvents ToolStripButtonAddTask As ToolStripButton
    Friend WithEvents ToolStripButtonBold As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButtonSave As ToolStripButton
    Friend WithEvents ToolStripButtonItalic As ToolStripButton
    Friend WithEvents ToolStripButtonUnderline As ToolStripButton
    Friend WithEvents ToolStripButtonBullet As ToolStripButton
    Friend WithEvents ToolStripButtonLeft As ToolStripButton
    Friend WithEvents ToolStripButtonRight As ToolStripButton
    Friend WithEvents ToolStripButtonCenter As ToolStripButton
    Friend WithEvents ToolStripButtonColor As ToolStripButton
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents ToolStripButtonInsertPicture As ToolStripButton
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxAuteur As TextBox
    Friend WithEvents TextBoxTitre As TextBox
    Friend WithEvents TextBoxDate As TextBox
End Class
