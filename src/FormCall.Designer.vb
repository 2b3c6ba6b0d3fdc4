<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCall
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelNumero = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelNumero
        '
        Me.LabelNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.LabelNumero.Location = New System.Drawing.Point(12, 12)
        Me.LabelNumero.Name = "LabelNumero"
        Me.LabelNumero.Size = New System.Drawing.Size(260, 36)
        Me.LabelNumero.TabIndex = 0
        Me.LabelNumero.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormCall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 60)
        Me.Controls.Add(Me.LabelNumero)
        Me.Name = "FormCall"
        Me.Text = "Appel en cours"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelNumero As Label
End Class
