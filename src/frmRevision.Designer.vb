<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRevision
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.spbNoRevision = New System.Windows.Forms.NumericUpDown()
        Me.txtNoDessin = New System.Windows.Forms.TextBox()
        Me.spbDureePreparation = New System.Windows.Forms.NumericUpDown()
        Me.spbDureeApprobation = New System.Windows.Forms.NumericUpDown()
        Me.lblDureeMax = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnnuler = New System.Windows.Forms.Button()
        CType(Me.spbNoRevision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spbDureePreparation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spbDureeApprobation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Numéro de la révision :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(364, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "jours"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(364, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "jours"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Numéro du dessin révisé :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(248, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Durée prévue pour la préparation du dessin révisé :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(244, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Durée prévue pour l'approbation du dessin révisé :"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(13, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(239, 34)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Pour ne pas retarder le projet, la somme des 2 durées doit être inférieure à "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(364, 166)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "jours"
        '
        'spbNoRevision
        '
        Me.spbNoRevision.Location = New System.Drawing.Point(164, 20)
        Me.spbNoRevision.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.spbNoRevision.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spbNoRevision.Name = "spbNoRevision"
        Me.spbNoRevision.Size = New System.Drawing.Size(56, 20)
        Me.spbNoRevision.TabIndex = 8
        Me.spbNoRevision.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtNoDessin
        '
        Me.txtNoDessin.Location = New System.Drawing.Point(164, 55)
        Me.txtNoDessin.Name = "txtNoDessin"
        Me.txtNoDessin.Size = New System.Drawing.Size(100, 20)
        Me.txtNoDessin.TabIndex = 9
        '
        'spbDureePreparation
        '
        Me.spbDureePreparation.Location = New System.Drawing.Point(289, 95)
        Me.spbDureePreparation.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.spbDureePreparation.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spbDureePreparation.Name = "spbDureePreparation"
        Me.spbDureePreparation.Size = New System.Drawing.Size(50, 20)
        Me.spbDureePreparation.TabIndex = 10
        Me.spbDureePreparation.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'spbDureeApprobation
        '
        Me.spbDureeApprobation.Location = New System.Drawing.Point(289, 128)
        Me.spbDureeApprobation.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.spbDureeApprobation.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spbDureeApprobation.Name = "spbDureeApprobation"
        Me.spbDureeApprobation.Size = New System.Drawing.Size(50, 20)
        Me.spbDureeApprobation.TabIndex = 11
        Me.spbDureeApprobation.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblDureeMax
        '
        Me.lblDureeMax.AutoSize = True
        Me.lblDureeMax.Location = New System.Drawing.Point(289, 166)
        Me.lblDureeMax.Name = "lblDureeMax"
        Me.lblDureeMax.Size = New System.Drawing.Size(39, 13)
        Me.lblDureeMax.TabIndex = 12
        Me.lblDureeMax.Text = "Label8"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(95, 220)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 13
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdAnnuler
        '
        Me.cmdAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnuler.Location = New System.Drawing.Point(258, 220)
        Me.cmdAnnuler.Name = "cmdAnnuler"
        Me.cmdAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnuler.TabIndex = 14
        Me.cmdAnnuler.Text = "Annuler"
        Me.cmdAnnuler.UseVisualStyleBackColor = True
        '
        'frmRevision
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.cmdAnnuler
        Me.ClientSize = New System.Drawing.Size(418, 284)
        Me.Controls.Add(Me.cmdAnnuler)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblDureeMax)
        Me.Controls.Add(Me.spbDureeApprobation)
        Me.Controls.Add(Me.spbDureePreparation)
        Me.Controls.Add(Me.txtNoDessin)
        Me.Controls.Add(Me.spbNoRevision)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmRevision"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dessin d'atelier à réviser"
        Me.TopMost = True
        CType(Me.spbNoRevision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spbDureePreparation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spbDureeApprobation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents spbNoRevision As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtNoDessin As System.Windows.Forms.TextBox
    Friend WithEvents spbDureePreparation As System.Windows.Forms.NumericUpDown
    Friend WithEvents spbDureeApprobation As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDureeMax As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnnuler As System.Windows.Forms.Button
End Class
