<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmApprovisionnement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmApprovisionnement))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmdCreerAppro = New System.Windows.Forms.Button()
        Me.CmdAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(34, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(378, 66)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(37, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(372, 60)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Si vous avez créée les activités d'approvisonnement avec un version antérieure, i" & _
    "ndiquez ce fait en cliquant sur approvisonnement existe sinon cliquez sur annule" & _
    "r."
        '
        'CmdCreerAppro
        '
        Me.CmdCreerAppro.Location = New System.Drawing.Point(65, 201)
        Me.CmdCreerAppro.Name = "CmdCreerAppro"
        Me.CmdCreerAppro.Size = New System.Drawing.Size(162, 23)
        Me.CmdCreerAppro.TabIndex = 2
        Me.CmdCreerAppro.Text = "Approvisonnement existe"
        Me.CmdCreerAppro.UseVisualStyleBackColor = True
        '
        'CmdAnnuler
        '
        Me.CmdAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdAnnuler.Location = New System.Drawing.Point(280, 201)
        Me.CmdAnnuler.Name = "CmdAnnuler"
        Me.CmdAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.CmdAnnuler.TabIndex = 3
        Me.CmdAnnuler.Text = "Annuler"
        Me.CmdAnnuler.UseVisualStyleBackColor = True
        '
        'FrmApprovisionnement
        '
        Me.AcceptButton = Me.CmdCreerAppro
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.CmdAnnuler
        Me.ClientSize = New System.Drawing.Size(447, 261)
        Me.Controls.Add(Me.CmdAnnuler)
        Me.Controls.Add(Me.CmdCreerAppro)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmApprovisionnement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Avertissement"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Protected Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmdCreerAppro As System.Windows.Forms.Button
    Friend WithEvents CmdAnnuler As System.Windows.Forms.Button
End Class
