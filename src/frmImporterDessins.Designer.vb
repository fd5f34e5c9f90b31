<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImporterDessins
    Inherits System.Windows.Forms.Form

    'Form - Surcharge de Dispose pour nettoyer la liste des composants.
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
        Me.txtNomFichier = New System.Windows.Forms.TextBox()
        Me.txtApprobation = New System.Windows.Forms.TextBox()
        Me.txtPreavis = New System.Windows.Forms.TextBox()
        Me.cmdParcourir = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnnuler = New System.Windows.Forms.Button()
        Me.TrvActivites = New System.Windows.Forms.TreeView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtOctroi = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(252, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nom du fichier Excel qui continet la liste des dessins"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(265, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Délai prévu pour l'approbtion des dessins dans le devis"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(351, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "jours"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(36, 246)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(239, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Nom du prédécesseur à l'octroi des sous-contrats"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(264, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Durée du préavis de retard (pour allumer lumière jaune)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(351, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "jours"
        '
        'txtNomFichier
        '
        Me.txtNomFichier.Location = New System.Drawing.Point(26, 52)
        Me.txtNomFichier.Name = "txtNomFichier"
        Me.txtNomFichier.Size = New System.Drawing.Size(249, 20)
        Me.txtNomFichier.TabIndex = 6
        '
        'txtApprobation
        '
        Me.txtApprobation.Location = New System.Drawing.Point(307, 94)
        Me.txtApprobation.Name = "txtApprobation"
        Me.txtApprobation.Size = New System.Drawing.Size(31, 20)
        Me.txtApprobation.TabIndex = 7
        '
        'txtPreavis
        '
        Me.txtPreavis.Location = New System.Drawing.Point(307, 142)
        Me.txtPreavis.Name = "txtPreavis"
        Me.txtPreavis.Size = New System.Drawing.Size(31, 20)
        Me.txtPreavis.TabIndex = 8
        '
        'cmdParcourir
        '
        Me.cmdParcourir.Location = New System.Drawing.Point(307, 52)
        Me.cmdParcourir.Name = "cmdParcourir"
        Me.cmdParcourir.Size = New System.Drawing.Size(75, 23)
        Me.cmdParcourir.TabIndex = 10
        Me.cmdParcourir.Text = "Parcourir"
        Me.cmdParcourir.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(47, 436)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 11
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdAnnuler
        '
        Me.cmdAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnuler.Location = New System.Drawing.Point(268, 436)
        Me.cmdAnnuler.Name = "cmdAnnuler"
        Me.cmdAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnuler.TabIndex = 12
        Me.cmdAnnuler.Text = "Annuler"
        Me.cmdAnnuler.UseVisualStyleBackColor = True
        '
        'TrvActivites
        '
        Me.TrvActivites.CheckBoxes = True
        Me.TrvActivites.Location = New System.Drawing.Point(26, 262)
        Me.TrvActivites.Name = "TrvActivites"
        Me.TrvActivites.Size = New System.Drawing.Size(335, 155)
        Me.TrvActivites.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Durée pour Octroi de contrat"
        '
        'TxtOctroi
        '
        Me.TxtOctroi.Location = New System.Drawing.Point(307, 186)
        Me.TxtOctroi.Name = "TxtOctroi"
        Me.TxtOctroi.Size = New System.Drawing.Size(31, 20)
        Me.TxtOctroi.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(351, 193)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "jours"
        '
        'frmImporterDessins
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.cmdAnnuler
        Me.ClientSize = New System.Drawing.Size(405, 487)
        Me.Controls.Add(Me.TxtOctroi)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TrvActivites)
        Me.Controls.Add(Me.cmdAnnuler)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdParcourir)
        Me.Controls.Add(Me.txtPreavis)
        Me.Controls.Add(Me.txtApprobation)
        Me.Controls.Add(Me.txtNomFichier)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmImporterDessins"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importer la liste des dessins"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNomFichier As System.Windows.Forms.TextBox
    Friend WithEvents txtApprobation As System.Windows.Forms.TextBox
    Friend WithEvents txtPreavis As System.Windows.Forms.TextBox
    Friend WithEvents cmdParcourir As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnnuler As System.Windows.Forms.Button
    Friend WithEvents TrvActivites As System.Windows.Forms.TreeView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtOctroi As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
