<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAvisMAJ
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
        Me.CmdContinuer = New System.Windows.Forms.Button()
        Me.CmdEnregistrer = New System.Windows.Forms.Button()
        Me.CMDAnnuler = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CmdContinuer
        '
        Me.CmdContinuer.Location = New System.Drawing.Point(72, 106)
        Me.CmdContinuer.Name = "CmdContinuer"
        Me.CmdContinuer.Size = New System.Drawing.Size(75, 23)
        Me.CmdContinuer.TabIndex = 0
        Me.CmdContinuer.Text = "Continuer"
        Me.CmdContinuer.UseVisualStyleBackColor = True
        '
        'CmdEnregistrer
        '
        Me.CmdEnregistrer.Location = New System.Drawing.Point(188, 106)
        Me.CmdEnregistrer.Name = "CmdEnregistrer"
        Me.CmdEnregistrer.Size = New System.Drawing.Size(75, 23)
        Me.CmdEnregistrer.TabIndex = 1
        Me.CmdEnregistrer.Text = "Enregistrer"
        Me.CmdEnregistrer.UseVisualStyleBackColor = True
        '
        'CMDAnnuler
        '
        Me.CMDAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CMDAnnuler.Location = New System.Drawing.Point(308, 106)
        Me.CMDAnnuler.Name = "CMDAnnuler"
        Me.CMDAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.CMDAnnuler.TabIndex = 2
        Me.CMDAnnuler.Text = "Annuler"
        Me.CMDAnnuler.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(25, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(404, 65)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Vous n'Avez pas enregistré vos mises à jours .SI vous quittez l'affichage mainten" & _
    "ant le fichier de mise à jour et toutes les modifications que vous avez inscrite" & _
    "s seront ennulés"
        '
        'FrmAvisMAJ
        '
        Me.AcceptButton = Me.CMDAnnuler
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CMDAnnuler
        Me.ClientSize = New System.Drawing.Size(454, 158)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CMDAnnuler)
        Me.Controls.Add(Me.CmdEnregistrer)
        Me.Controls.Add(Me.CmdContinuer)
        Me.Name = "FrmAvisMAJ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mise A jour"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmdContinuer As System.Windows.Forms.Button
    Friend WithEvents CmdEnregistrer As System.Windows.Forms.Button
    Friend WithEvents CMDAnnuler As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
