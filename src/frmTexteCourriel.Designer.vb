<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTexteCourriel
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
        Me.cobComptes = New System.Windows.Forms.ComboBox()
        Me.rtbTexteCourriel = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbOK = New System.Windows.Forms.Button()
        Me.cmbAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cobComptes
        '
        Me.cobComptes.FormattingEnabled = True
        Me.cobComptes.Location = New System.Drawing.Point(41, 38)
        Me.cobComptes.Name = "cobComptes"
        Me.cobComptes.Size = New System.Drawing.Size(196, 21)
        Me.cobComptes.TabIndex = 0
        '
        'rtbTexteCourriel
        '
        Me.rtbTexteCourriel.EnableAutoDragDrop = True
        Me.rtbTexteCourriel.Location = New System.Drawing.Point(24, 87)
        Me.rtbTexteCourriel.Name = "rtbTexteCourriel"
        Me.rtbTexteCourriel.Size = New System.Drawing.Size(455, 141)
        Me.rtbTexteCourriel.TabIndex = 1
        Me.rtbTexteCourriel.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Inscrire texte"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Choisir compte"
        '
        'cmbOK
        '
        Me.cmbOK.Location = New System.Drawing.Point(117, 266)
        Me.cmbOK.Name = "cmbOK"
        Me.cmbOK.Size = New System.Drawing.Size(75, 23)
        Me.cmbOK.TabIndex = 4
        Me.cmbOK.Text = "OK"
        Me.cmbOK.UseVisualStyleBackColor = True
        '
        'cmbAnnuler
        '
        Me.cmbAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbAnnuler.Location = New System.Drawing.Point(312, 266)
        Me.cmbAnnuler.Name = "cmbAnnuler"
        Me.cmbAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmbAnnuler.TabIndex = 5
        Me.cmbAnnuler.Text = "Annuler"
        Me.cmbAnnuler.UseVisualStyleBackColor = True
        '
        'frmTexteCourriel
        '
        Me.AcceptButton = Me.cmbOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.cmbAnnuler
        Me.ClientSize = New System.Drawing.Size(510, 303)
        Me.Controls.Add(Me.cmbAnnuler)
        Me.Controls.Add(Me.cmbOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rtbTexteCourriel)
        Me.Controls.Add(Me.cobComptes)
        Me.Name = "frmTexteCourriel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTexteCourriel"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cobComptes As System.Windows.Forms.ComboBox
    Friend WithEvents rtbTexteCourriel As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbOK As System.Windows.Forms.Button
    Friend WithEvents cmbAnnuler As System.Windows.Forms.Button
End Class
