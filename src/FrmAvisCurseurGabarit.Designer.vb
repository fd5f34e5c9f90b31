<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAvisCurseurGabarit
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
        Me.CmbRetour = New System.Windows.Forms.Button()
        Me.CmbContiuer = New System.Windows.Forms.Button()
        Me.LblMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CmbRetour
        '
        Me.CmbRetour.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmbRetour.Location = New System.Drawing.Point(295, 98)
        Me.CmbRetour.Name = "CmbRetour"
        Me.CmbRetour.Size = New System.Drawing.Size(75, 23)
        Me.CmbRetour.TabIndex = 7
        Me.CmbRetour.Text = "Retour"
        Me.CmbRetour.UseVisualStyleBackColor = True
        '
        'CmbContiuer
        '
        Me.CmbContiuer.Location = New System.Drawing.Point(165, 98)
        Me.CmbContiuer.Name = "CmbContiuer"
        Me.CmbContiuer.Size = New System.Drawing.Size(75, 23)
        Me.CmbContiuer.TabIndex = 6
        Me.CmbContiuer.Text = "Continuer"
        Me.CmbContiuer.UseVisualStyleBackColor = True
        '
        'LblMessage
        '
        Me.LblMessage.AutoSize = True
        Me.LblMessage.Location = New System.Drawing.Point(90, 60)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.Size = New System.Drawing.Size(358, 13)
        Me.LblMessage.TabIndex = 4
        Me.LblMessage.Text = "Est-ce que votre curseur est placer sous la bonne section de votre projet ?"
        '
        'FrmAvisCurseurGabarit
        '
        Me.AcceptButton = Me.CmbContiuer
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmbRetour
        Me.ClientSize = New System.Drawing.Size(521, 188)
        Me.Controls.Add(Me.CmbRetour)
        Me.Controls.Add(Me.CmbContiuer)
        Me.Controls.Add(Me.LblMessage)
        Me.Name = "FrmAvisCurseurGabarit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Avis Curseur Gabarit"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmbRetour As System.Windows.Forms.Button
    Friend WithEvents CmbContiuer As System.Windows.Forms.Button
    Friend WithEvents LblMessage As System.Windows.Forms.Label
End Class
