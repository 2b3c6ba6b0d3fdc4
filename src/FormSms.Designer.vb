<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormSms
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonEditParams = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxAuteur = New System.Windows.Forms.TextBox()
        Me.TextBoxTitre = New System.Windows.Forms.TextBox()
        Me.TextBoxDate = New System.Windows.Forms.TextBox()
        Me.TextBoxSms = New System.Windows.Forms.TextBox()
        Me.ComboBoxSmsModeles = New System.Windows.Forms.ComboBox()
        Me.LabelCount = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxNumTel = New System.Windows.Forms.TextBox()
        Me.TextBoxMultiplesNum = New System.Windows.Forms.TextBox()
        Me.ButtonSend = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBoxSmsMultiples = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonEditParams)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBoxAuteur)
        Me.GroupBox1.Controls.Add(Me.TextBoxTitre)
        Me.GroupBox1.Controls.Add(Me.TextBoxDate)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 58)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(491, 97)
        Me.GroupBox1.TabIndex = 99
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Détails du sms"
        '
        'ButtonEditParams
        '
        Me.ButtonEditParams.Image = Global.FenveDex.My.Resources.Resources.icons8_créer_un_nouveau_30
        Me.ButtonEditParams.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonEditParams.Location = New System.Drawing.Point(434, 61)
        Me.ButtonEditParams.Name = "ButtonEditParams"
        Me.ButtonEditParams.Size = New System.Drawing.Size(57, 34)
        Me.ButtonEditParams.TabIndex = 109
        Me.ButtonEditParams.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonEditParams.UseVisualStyleBackColor = True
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
        Me.Label3.Location = New System.Drawing.Point(182, 20)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(330, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Auteur"
        '
        'TextBoxAuteur
        '
        Me.TextBoxAuteur.Location = New System.Drawing.Point(332, 36)
        Me.TextBoxAuteur.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxAuteur.Name = "TextBoxAuteur"
        Me.TextBoxAuteur.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxAuteur.TabIndex = 99
        '
        'TextBoxTitre
        '
        Me.TextBoxTitre.Location = New System.Drawing.Point(14, 36)
        Me.TextBoxTitre.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxTitre.Name = "TextBoxTitre"
        Me.TextBoxTitre.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxTitre.TabIndex = 98
        '
        'TextBoxDate
        '
        Me.TextBoxDate.Location = New System.Drawing.Point(178, 36)
        Me.TextBoxDate.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxDate.Name = "TextBoxDate"
        Me.TextBoxDate.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxDate.TabIndex = 97
        '
        'TextBoxSms
        '
        Me.TextBoxSms.Location = New System.Drawing.Point(14, 160)
        Me.TextBoxSms.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxSms.MaxLength = 9999
        Me.TextBoxSms.Multiline = True
        Me.TextBoxSms.Name = "TextBoxSms"
        Me.TextBoxSms.Size = New System.Drawing.Size(474, 126)
        Me.TextBoxSms.TabIndex = 100
        '
        'ComboBoxSmsModeles
        '
        Me.ComboBoxSmsModeles.FormattingEnabled = True
        Me.ComboBoxSmsModeles.Location = New System.Drawing.Point(20, 121)
        Me.ComboBoxSmsModeles.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxSmsModeles.Name = "ComboBoxSmsModeles"
        Me.ComboBoxSmsModeles.Size = New System.Drawing.Size(406, 21)
        Me.ComboBoxSmsModeles.TabIndex = 104
        '
        'LabelCount
        '
        Me.LabelCount.AutoSize = True
        Me.LabelCount.Location = New System.Drawing.Point(437, 295)
        Me.LabelCount.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelCount.Name = "LabelCount"
        Me.LabelCount.Size = New System.Drawing.Size(13, 13)
        Me.LabelCount.TabIndex = 105
        Me.LabelCount.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "Portable"
        '
        'TextBoxNumTel
        '
        Me.TextBoxNumTel.Location = New System.Drawing.Point(20, 24)
        Me.TextBoxNumTel.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxNumTel.Name = "TextBoxNumTel"
        Me.TextBoxNumTel.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxNumTel.TabIndex = 106
        '
        'TextBoxMultiplesNum
        '
        Me.TextBoxMultiplesNum.Location = New System.Drawing.Point(515, 24)
        Me.TextBoxMultiplesNum.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxMultiplesNum.MaxLength = 65535
        Me.TextBoxMultiplesNum.Multiline = True
        Me.TextBoxMultiplesNum.Name = "TextBoxMultiplesNum"
        Me.TextBoxMultiplesNum.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxMultiplesNum.Size = New System.Drawing.Size(274, 363)
        Me.TextBoxMultiplesNum.TabIndex = 109
        '
        'ButtonSend
        '
        Me.ButtonSend.Enabled = False
        Me.ButtonSend.Image = Global.FenveDex.My.Resources.Resources.icons8_avion_en_papier_40
        Me.ButtonSend.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSend.Location = New System.Drawing.Point(120, 308)
        Me.ButtonSend.Name = "ButtonSend"
        Me.ButtonSend.Size = New System.Drawing.Size(128, 65)
        Me.ButtonSend.TabIndex = 102
        Me.ButtonSend.Text = "Envoyer"
        Me.ButtonSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSend.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Image = Global.FenveDex.My.Resources.Resources.icons8_annuler_2_40
        Me.ButtonCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonCancel.Location = New System.Drawing.Point(270, 309)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(128, 65)
        Me.ButtonCancel.TabIndex = 101
        Me.ButtonCancel.Text = "Annuler"
        Me.ButtonCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(521, 5)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(155, 13)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = "Numéros de mobile (1 par ligne)"
        '
        'CheckBoxSmsMultiples
        '
        Me.CheckBoxSmsMultiples.AutoSize = True
        Me.CheckBoxSmsMultiples.Image = Global.FenveDex.My.Resources.Resources.icons8_ajouter_30
        Me.CheckBoxSmsMultiples.Location = New System.Drawing.Point(354, 19)
        Me.CheckBoxSmsMultiples.Name = "CheckBoxSmsMultiples"
        Me.CheckBoxSmsMultiples.Size = New System.Drawing.Size(126, 30)
        Me.CheckBoxSmsMultiples.TabIndex = 111
        Me.CheckBoxSmsMultiples.Text = "Envois multiple"
        Me.CheckBoxSmsMultiples.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.CheckBoxSmsMultiples.UseVisualStyleBackColor = False
        '
        'FormSms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 398)
        Me.Controls.Add(Me.CheckBoxSmsMultiples)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxMultiplesNum)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxNumTel)
        Me.Controls.Add(Me.LabelCount)
        Me.Controls.Add(Me.ComboBoxSmsModeles)
        Me.Controls.Add(Me.ButtonSend)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.TextBoxSms)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FormSms"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Envoi de Sms"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxAuteur As TextBox
    Friend WithEvents TextBoxTitre As TextBox
    Friend WithEvents TextBoxDate As TextBox
    Friend WithEvents TextBoxSms As TextBox
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonSend As Button
    Friend WithEvents ComboBoxSmsModeles As ComboBox
    Friend WithEvents LabelCount As Label
    Friend WithEvents ButtonEditParams As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxNumTel As TextBox
    Friend WithEvents TextBoxMultiplesNum As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents CheckBoxSmsMultiples As CheckBox
End Class
