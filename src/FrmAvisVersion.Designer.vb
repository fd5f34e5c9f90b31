<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAvisVersion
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
    'Elle peut être modifiée en utilisant le Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbReinit = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbAnnuler = New System.Windows.Forms.Button()
        Me.CmbMiseAJour = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(27, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 42)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = """Ce projet a été créé avec une ancienne version du complément Construction"""
        '
        'CmbReinit
        '
        Me.CmbReinit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmbReinit.Location = New System.Drawing.Point(62, 161)
        Me.CmbReinit.Name = "CmbReinit"
        Me.CmbReinit.Size = New System.Drawing.Size(75, 23)
        Me.CmbReinit.TabIndex = 3
        Me.CmbReinit.Text = "OK"
        Me.CmbReinit.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(27, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(280, 50)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = """Nous vous suggérons de le réinialiser pour avoir accès aux fonctions du compléme" & _
    "nt Construction"""
        '
        'CmbAnnuler
        '
        Me.CmbAnnuler.Location = New System.Drawing.Point(172, 161)
        Me.CmbAnnuler.Name = "CmbAnnuler"
        Me.CmbAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.CmbAnnuler.TabIndex = 5
        Me.CmbAnnuler.Text = "Button1"
        Me.CmbAnnuler.UseVisualStyleBackColor = True
        '
        'CmbMiseAJour
        '
        Me.CmbMiseAJour.Location = New System.Drawing.Point(62, 161)
        Me.CmbMiseAJour.Name = "CmbMiseAJour"
        Me.CmbMiseAJour.Size = New System.Drawing.Size(75, 23)
        Me.CmbMiseAJour.TabIndex = 6
        Me.CmbMiseAJour.Text = "Button1"
        Me.CmbMiseAJour.UseVisualStyleBackColor = True
        '
        'FrmAvisVersion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 196)
        Me.Controls.Add(Me.CmbMiseAJour)
        Me.Controls.Add(Me.CmbAnnuler)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbReinit)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmAvisVersion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmAvisVersion"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbReinit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbAnnuler As System.Windows.Forms.Button
    Friend WithEvents CmbMiseAJour As System.Windows.Forms.Button
End Class
