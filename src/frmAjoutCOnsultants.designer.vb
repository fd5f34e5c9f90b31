<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAjoutCOnsultants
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboArchitecte = New System.Windows.Forms.ComboBox()
        Me.cboProprietaire = New System.Windows.Forms.ComboBox()
        Me.cboEG = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(38, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(307, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Choisir ou inscrire une ressource pour chacun des responsables"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(321, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Émission et approbation des directives de changement (Architecte)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(57, 205)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(264, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Préparation du prix et exécution (Entrepreneur général)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(70, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(238, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Émission des ordres de changement (propriétaire)"
        '
        'cboArchitecte
        '
        Me.cboArchitecte.FormattingEnabled = True
        Me.cboArchitecte.Location = New System.Drawing.Point(96, 108)
        Me.cboArchitecte.Name = "cboArchitecte"
        Me.cboArchitecte.Size = New System.Drawing.Size(186, 21)
        Me.cboArchitecte.TabIndex = 8
        '
        'cboProprietaire
        '
        Me.cboProprietaire.FormattingEnabled = True
        Me.cboProprietaire.Location = New System.Drawing.Point(96, 170)
        Me.cboProprietaire.Name = "cboProprietaire"
        Me.cboProprietaire.Size = New System.Drawing.Size(186, 21)
        Me.cboProprietaire.TabIndex = 12
        '
        'cboEG
        '
        Me.cboEG.FormattingEnabled = True
        Me.cboEG.Location = New System.Drawing.Point(96, 232)
        Me.cboEG.Name = "cboEG"
        Me.cboEG.Size = New System.Drawing.Size(186, 21)
        Me.cboEG.TabIndex = 13
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(83, 315)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 14
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdAnnuler
        '
        Me.cmdAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnuler.Location = New System.Drawing.Point(220, 315)
        Me.cmdAnnuler.Name = "cmdAnnuler"
        Me.cmdAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnuler.TabIndex = 15
        Me.cmdAnnuler.Text = "Annuler"
        Me.cmdAnnuler.UseVisualStyleBackColor = True
        '
        'frmAjoutCOnsultants
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.cmdAnnuler
        Me.ClientSize = New System.Drawing.Size(379, 356)
        Me.Controls.Add(Me.cmdAnnuler)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cboEG)
        Me.Controls.Add(Me.cboProprietaire)
        Me.Controls.Add(Me.cboArchitecte)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmAjoutCOnsultants"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Définir les responsables pour les changements"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboArchitecte As System.Windows.Forms.ComboBox
    Friend WithEvents cboProprietaire As System.Windows.Forms.ComboBox
    Friend WithEvents cboEG As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnnuler As System.Windows.Forms.Button
End Class
