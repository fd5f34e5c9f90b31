<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChoix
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
        Me.chkPredecesseur = New System.Windows.Forms.CheckBox()
        Me.chkSuccesseur = New System.Windows.Forms.CheckBox()
        Me.chkManuel = New System.Windows.Forms.CheckBox()
        Me.chkContrainte = New System.Windows.Forms.CheckBox()
        Me.chkIntervenant = New System.Windows.Forms.CheckBox()
        Me.cmbOK = New System.Windows.Forms.Button()
        Me.cmbAnnuler = New System.Windows.Forms.Button()
        Me.chkCalendrier = New System.Windows.Forms.CheckBox()
        Me.chkEstime = New System.Windows.Forms.CheckBox()
        Me.chkDelai = New System.Windows.Forms.CheckBox()
        Me.ChkTypeDuree = New System.Windows.Forms.CheckBox()
        Me.ChkNivellement = New System.Windows.Forms.CheckBox()
        Me.ChkFraction = New System.Windows.Forms.CheckBox()
        Me.ChkSelectTout = New System.Windows.Forms.CheckBox()
        Me.ChkRessources = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        '
        'chkPredecesseur
        '
        Me.chkPredecesseur.AutoSize = True
        Me.chkPredecesseur.Location = New System.Drawing.Point(41, 85)
        Me.chkPredecesseur.Name = "chkPredecesseur"
        Me.chkPredecesseur.Size = New System.Drawing.Size(91, 17)
        Me.chkPredecesseur.TabIndex = 1
        Me.chkPredecesseur.Text = "Prédécesseur"
        Me.chkPredecesseur.UseVisualStyleBackColor = True
        '
        'chkSuccesseur
        '
        Me.chkSuccesseur.AutoSize = True
        Me.chkSuccesseur.Location = New System.Drawing.Point(41, 108)
        Me.chkSuccesseur.Name = "chkSuccesseur"
        Me.chkSuccesseur.Size = New System.Drawing.Size(82, 17)
        Me.chkSuccesseur.TabIndex = 2
        Me.chkSuccesseur.Text = "Successeur"
        Me.chkSuccesseur.UseVisualStyleBackColor = True
        '
        'chkManuel
        '
        Me.chkManuel.AutoSize = True
        Me.chkManuel.Location = New System.Drawing.Point(41, 131)
        Me.chkManuel.Name = "chkManuel"
        Me.chkManuel.Size = New System.Drawing.Size(61, 17)
        Me.chkManuel.TabIndex = 3
        Me.chkManuel.Text = "Manuel"
        Me.chkManuel.UseVisualStyleBackColor = True
        '
        'chkContrainte
        '
        Me.chkContrainte.AutoSize = True
        Me.chkContrainte.Location = New System.Drawing.Point(41, 154)
        Me.chkContrainte.Name = "chkContrainte"
        Me.chkContrainte.Size = New System.Drawing.Size(74, 17)
        Me.chkContrainte.TabIndex = 4
        Me.chkContrainte.Text = "Contrainte"
        Me.chkContrainte.UseVisualStyleBackColor = True
        '
        'chkIntervenant
        '
        Me.chkIntervenant.AutoSize = True
        Me.chkIntervenant.Location = New System.Drawing.Point(41, 177)
        Me.chkIntervenant.Name = "chkIntervenant"
        Me.chkIntervenant.Size = New System.Drawing.Size(80, 17)
        Me.chkIntervenant.TabIndex = 5
        Me.chkIntervenant.Text = "Intervenant"
        Me.chkIntervenant.UseVisualStyleBackColor = True
        '
        'cmbOK
        '
        Me.cmbOK.Location = New System.Drawing.Point(40, 437)
        Me.cmbOK.Name = "cmbOK"
        Me.cmbOK.Size = New System.Drawing.Size(75, 23)
        Me.cmbOK.TabIndex = 7
        Me.cmbOK.Text = "OK"
        Me.cmbOK.UseVisualStyleBackColor = True
        '
        'cmbAnnuler
        '
        Me.cmbAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbAnnuler.Location = New System.Drawing.Point(168, 437)
        Me.cmbAnnuler.Name = "cmbAnnuler"
        Me.cmbAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmbAnnuler.TabIndex = 8
        Me.cmbAnnuler.Text = "Button2"
        Me.cmbAnnuler.UseVisualStyleBackColor = True
        '
        'chkCalendrier
        '
        Me.chkCalendrier.AutoSize = True
        Me.chkCalendrier.Location = New System.Drawing.Point(41, 223)
        Me.chkCalendrier.Name = "chkCalendrier"
        Me.chkCalendrier.Size = New System.Drawing.Size(73, 17)
        Me.chkCalendrier.TabIndex = 9
        Me.chkCalendrier.Text = "Calendrier"
        Me.chkCalendrier.UseVisualStyleBackColor = True
        '
        'chkEstime
        '
        Me.chkEstime.AutoSize = True
        Me.chkEstime.Location = New System.Drawing.Point(41, 200)
        Me.chkEstime.Name = "chkEstime"
        Me.chkEstime.Size = New System.Drawing.Size(75, 17)
        Me.chkEstime.TabIndex = 10
        Me.chkEstime.Text = "chkEstime"
        Me.chkEstime.UseVisualStyleBackColor = True
        '
        'chkDelai
        '
        Me.chkDelai.AutoSize = True
        Me.chkDelai.Checked = True
        Me.chkDelai.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDelai.Location = New System.Drawing.Point(41, 246)
        Me.chkDelai.Name = "chkDelai"
        Me.chkDelai.Size = New System.Drawing.Size(116, 17)
        Me.chkDelai.TabIndex = 11
        Me.chkDelai.Text = "Décalage trop long"
        Me.chkDelai.UseVisualStyleBackColor = True
        '
        'ChkTypeDuree
        '
        Me.ChkTypeDuree.AutoSize = True
        Me.ChkTypeDuree.Location = New System.Drawing.Point(41, 269)
        Me.ChkTypeDuree.Name = "ChkTypeDuree"
        Me.ChkTypeDuree.Size = New System.Drawing.Size(81, 17)
        Me.ChkTypeDuree.TabIndex = 12
        Me.ChkTypeDuree.Text = "TypeDUrée"
        Me.ChkTypeDuree.UseVisualStyleBackColor = True
        '
        'ChkNivellement
        '
        Me.ChkNivellement.AutoSize = True
        Me.ChkNivellement.Location = New System.Drawing.Point(41, 292)
        Me.ChkNivellement.Name = "ChkNivellement"
        Me.ChkNivellement.Size = New System.Drawing.Size(81, 17)
        Me.ChkNivellement.TabIndex = 13
        Me.ChkNivellement.Text = "Nivellement"
        Me.ChkNivellement.UseVisualStyleBackColor = True
        '
        'ChkFraction
        '
        Me.ChkFraction.AutoSize = True
        Me.ChkFraction.Checked = True
        Me.ChkFraction.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkFraction.Location = New System.Drawing.Point(41, 315)
        Me.ChkFraction.Name = "ChkFraction"
        Me.ChkFraction.Size = New System.Drawing.Size(99, 17)
        Me.ChkFraction.TabIndex = 14
        Me.ChkFraction.Text = "Fractionnement"
        Me.ChkFraction.UseVisualStyleBackColor = True
        '
        'ChkSelectTout
        '
        Me.ChkSelectTout.AutoSize = True
        Me.ChkSelectTout.Location = New System.Drawing.Point(31, 55)
        Me.ChkSelectTout.Name = "ChkSelectTout"
        Me.ChkSelectTout.Size = New System.Drawing.Size(106, 17)
        Me.ChkSelectTout.TabIndex = 16
        Me.ChkSelectTout.Text = "Sélectionner tout"
        Me.ChkSelectTout.UseVisualStyleBackColor = True
        '
        'ChkRessources
        '
        Me.ChkRessources.AutoSize = True
        Me.ChkRessources.Location = New System.Drawing.Point(41, 338)
        Me.ChkRessources.Name = "ChkRessources"
        Me.ChkRessources.Size = New System.Drawing.Size(82, 17)
        Me.ChkRessources.TabIndex = 17
        Me.ChkRessources.Text = "Ressources"
        Me.ChkRessources.UseVisualStyleBackColor = True
        '
        'frmChoix
        '
        Me.AcceptButton = Me.cmbOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmbAnnuler
        Me.ClientSize = New System.Drawing.Size(288, 491)
        Me.Controls.Add(Me.ChkRessources)
        Me.Controls.Add(Me.ChkSelectTout)
        Me.Controls.Add(Me.ChkFraction)
        Me.Controls.Add(Me.ChkNivellement)
        Me.Controls.Add(Me.ChkTypeDuree)
        Me.Controls.Add(Me.chkDelai)
        Me.Controls.Add(Me.chkEstime)
        Me.Controls.Add(Me.chkCalendrier)
        Me.Controls.Add(Me.cmbAnnuler)
        Me.Controls.Add(Me.cmbOK)
        Me.Controls.Add(Me.chkIntervenant)
        Me.Controls.Add(Me.chkContrainte)
        Me.Controls.Add(Me.chkManuel)
        Me.Controls.Add(Me.chkSuccesseur)
        Me.Controls.Add(Me.chkPredecesseur)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmChoix"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmChoix"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents chkPredecesseur As CheckBox
    Friend WithEvents chkSuccesseur As CheckBox
    Friend WithEvents chkManuel As CheckBox
    Friend WithEvents chkContrainte As CheckBox
    Friend WithEvents chkIntervenant As CheckBox
    Friend WithEvents cmbOK As Button
    Friend WithEvents cmbAnnuler As Button
    Friend WithEvents chkCalendrier As CheckBox
    Friend WithEvents chkEstime As CheckBox
    Friend WithEvents chkDelai As CheckBox
    Friend WithEvents ChkTypeDuree As CheckBox
    Friend WithEvents ChkNivellement As CheckBox
    Friend WithEvents ChkFraction As CheckBox
    Friend WithEvents ChkSelectTout As CheckBox
    Friend WithEvents ChkRessources As CheckBox
End Class
