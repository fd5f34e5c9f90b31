<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUniformat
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
        Me.TXtNomFichierUni = New System.Windows.Forms.TextBox()
        Me.LblNomFichier = New System.Windows.Forms.Label()
        Me.cmbParcourir = New System.Windows.Forms.Button()
        Me.LblColonne = New System.Windows.Forms.Label()
        Me.LblCodeUni = New System.Windows.Forms.Label()
        Me.LblNomUni = New System.Windows.Forms.Label()
        Me.LblCoutUni = New System.Windows.Forms.Label()
        Me.CboCodeUni = New System.Windows.Forms.ComboBox()
        Me.CboNomUni = New System.Windows.Forms.ComboBox()
        Me.CboCoutUni = New System.Windows.Forms.ComboBox()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdAnnuler = New System.Windows.Forms.Button()
        Me.CboFeuille = New System.Windows.Forms.ComboBox()
        Me.LblFeuille = New System.Windows.Forms.Label()
        Me.LblDonnees = New System.Windows.Forms.Label()
        Me.NudDonnees = New System.Windows.Forms.NumericUpDown()
        CType(Me.NudDonnees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TXtNomFichierUni
        '
        Me.TXtNomFichierUni.Location = New System.Drawing.Point(152, 33)
        Me.TXtNomFichierUni.Name = "TXtNomFichierUni"
        Me.TXtNomFichierUni.Size = New System.Drawing.Size(407, 20)
        Me.TXtNomFichierUni.TabIndex = 0
        '
        'LblNomFichier
        '
        Me.LblNomFichier.AutoSize = True
        Me.LblNomFichier.Location = New System.Drawing.Point(22, 36)
        Me.LblNomFichier.Name = "LblNomFichier"
        Me.LblNomFichier.Size = New System.Drawing.Size(130, 13)
        Me.LblNomFichier.TabIndex = 1
        Me.LblNomFichier.Text = "Nom du fichier à importer :"
        '
        'cmbParcourir
        '
        Me.cmbParcourir.Location = New System.Drawing.Point(565, 31)
        Me.cmbParcourir.Name = "cmbParcourir"
        Me.cmbParcourir.Size = New System.Drawing.Size(75, 23)
        Me.cmbParcourir.TabIndex = 2
        Me.cmbParcourir.Text = "Parcourir"
        Me.cmbParcourir.UseVisualStyleBackColor = True
        '
        'LblColonne
        '
        Me.LblColonne.AutoSize = True
        Me.LblColonne.Enabled = False
        Me.LblColonne.Location = New System.Drawing.Point(138, 158)
        Me.LblColonne.Name = "LblColonne"
        Me.LblColonne.Size = New System.Drawing.Size(154, 13)
        Me.LblColonne.TabIndex = 3
        Me.LblColonne.Text = "Nom de la colonne qui contient"
        '
        'LblCodeUni
        '
        Me.LblCodeUni.AutoSize = True
        Me.LblCodeUni.Enabled = False
        Me.LblCodeUni.Location = New System.Drawing.Point(197, 199)
        Me.LblCodeUni.Name = "LblCodeUni"
        Me.LblCodeUni.Size = New System.Drawing.Size(96, 13)
        Me.LblCodeUni.TabIndex = 4
        Me.LblCodeUni.Text = "le code Uniformat :"
        '
        'LblNomUni
        '
        Me.LblNomUni.AutoSize = True
        Me.LblNomUni.Enabled = False
        Me.LblNomUni.Location = New System.Drawing.Point(197, 240)
        Me.LblNomUni.Name = "LblNomUni"
        Me.LblNomUni.Size = New System.Drawing.Size(103, 13)
        Me.LblNomUni.TabIndex = 5
        Me.LblNomUni.Text = "le nom de l'élément :"
        '
        'LblCoutUni
        '
        Me.LblCoutUni.AutoSize = True
        Me.LblCoutUni.Enabled = False
        Me.LblCoutUni.Location = New System.Drawing.Point(197, 281)
        Me.LblCoutUni.Name = "LblCoutUni"
        Me.LblCoutUni.Size = New System.Drawing.Size(104, 13)
        Me.LblCoutUni.TabIndex = 6
        Me.LblCoutUni.Text = "le coût de l'élément :"
        '
        'CboCodeUni
        '
        Me.CboCodeUni.Enabled = False
        Me.CboCodeUni.FormattingEnabled = True
        Me.CboCodeUni.Location = New System.Drawing.Point(311, 191)
        Me.CboCodeUni.Name = "CboCodeUni"
        Me.CboCodeUni.Size = New System.Drawing.Size(44, 21)
        Me.CboCodeUni.TabIndex = 7
        '
        'CboNomUni
        '
        Me.CboNomUni.Enabled = False
        Me.CboNomUni.FormattingEnabled = True
        Me.CboNomUni.Location = New System.Drawing.Point(311, 232)
        Me.CboNomUni.Name = "CboNomUni"
        Me.CboNomUni.Size = New System.Drawing.Size(44, 21)
        Me.CboNomUni.TabIndex = 8
        '
        'CboCoutUni
        '
        Me.CboCoutUni.Enabled = False
        Me.CboCoutUni.FormattingEnabled = True
        Me.CboCoutUni.Location = New System.Drawing.Point(311, 273)
        Me.CboCoutUni.Name = "CboCoutUni"
        Me.CboCoutUni.Size = New System.Drawing.Size(44, 21)
        Me.CboCoutUni.TabIndex = 9
        '
        'CmdOk
        '
        Me.CmdOk.Location = New System.Drawing.Point(243, 324)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(75, 23)
        Me.CmdOk.TabIndex = 10
        Me.CmdOk.Text = "OK"
        Me.CmdOk.UseVisualStyleBackColor = True
        '
        'CmdAnnuler
        '
        Me.CmdAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdAnnuler.Location = New System.Drawing.Point(347, 324)
        Me.CmdAnnuler.Name = "CmdAnnuler"
        Me.CmdAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.CmdAnnuler.TabIndex = 11
        Me.CmdAnnuler.Text = "Annuler"
        Me.CmdAnnuler.UseVisualStyleBackColor = True
        '
        'CboFeuille
        '
        Me.CboFeuille.Enabled = False
        Me.CboFeuille.FormattingEnabled = True
        Me.CboFeuille.Location = New System.Drawing.Point(311, 68)
        Me.CboFeuille.Name = "CboFeuille"
        Me.CboFeuille.Size = New System.Drawing.Size(171, 21)
        Me.CboFeuille.TabIndex = 12
        '
        'LblFeuille
        '
        Me.LblFeuille.AutoSize = True
        Me.LblFeuille.Enabled = False
        Me.LblFeuille.Location = New System.Drawing.Point(51, 76)
        Me.LblFeuille.Name = "LblFeuille"
        Me.LblFeuille.Size = New System.Drawing.Size(247, 13)
        Me.LblFeuille.TabIndex = 13
        Me.LblFeuille.Text = "Nom de la feuille qui contient le budget Uniformat  :"
        '
        'LblDonnees
        '
        Me.LblDonnees.AutoSize = True
        Me.LblDonnees.Enabled = False
        Me.LblDonnees.Location = New System.Drawing.Point(95, 117)
        Me.LblDonnees.Name = "LblDonnees"
        Me.LblDonnees.Size = New System.Drawing.Size(203, 13)
        Me.LblDonnees.TabIndex = 15
        Me.LblDonnees.Text = "Numéro de la première ligne de données :"
        '
        'NudDonnees
        '
        Me.NudDonnees.Enabled = False
        Me.NudDonnees.Location = New System.Drawing.Point(311, 110)
        Me.NudDonnees.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        Me.NudDonnees.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudDonnees.Name = "NudDonnees"
        Me.NudDonnees.Size = New System.Drawing.Size(56, 20)
        Me.NudDonnees.TabIndex = 17
        Me.NudDonnees.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NudDonnees.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FrmUniformat
        '
        Me.AcceptButton = Me.CmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me.CmdAnnuler
        Me.ClientSize = New System.Drawing.Size(651, 369)
        Me.Controls.Add(Me.NudDonnees)
        Me.Controls.Add(Me.LblDonnees)
        Me.Controls.Add(Me.LblFeuille)
        Me.Controls.Add(Me.CboFeuille)
        Me.Controls.Add(Me.CmdAnnuler)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CboCoutUni)
        Me.Controls.Add(Me.CboNomUni)
        Me.Controls.Add(Me.CboCodeUni)
        Me.Controls.Add(Me.LblCoutUni)
        Me.Controls.Add(Me.LblNomUni)
        Me.Controls.Add(Me.LblCodeUni)
        Me.Controls.Add(Me.LblColonne)
        Me.Controls.Add(Me.cmbParcourir)
        Me.Controls.Add(Me.LblNomFichier)
        Me.Controls.Add(Me.TXtNomFichierUni)
        Me.Name = "FrmUniformat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importer les éléments Uniformat"
        Me.TopMost = True
        CType(Me.NudDonnees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TXtNomFichierUni As TextBox
    Friend WithEvents LblNomFichier As Label
    Friend WithEvents cmbParcourir As Button
    Friend WithEvents LblColonne As Label
    Friend WithEvents LblCodeUni As Label
    Friend WithEvents LblNomUni As Label
    Friend WithEvents LblCoutUni As Label
    Friend WithEvents CboCodeUni As ComboBox
    Friend WithEvents CboNomUni As ComboBox
    Friend WithEvents CboCoutUni As ComboBox
    Friend WithEvents CmdOk As Button
    Friend WithEvents CmdAnnuler As Button
    Friend WithEvents CboFeuille As ComboBox
    Friend WithEvents LblFeuille As Label
    Friend WithEvents LblDonnees As Label
    Friend WithEvents NudDonnees As NumericUpDown
End Class
