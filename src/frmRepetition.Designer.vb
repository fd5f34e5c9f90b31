<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRepetition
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
        Me.lblNomFichier = New System.Windows.Forms.Label()
        Me.lblNbrEtagesSequence = New System.Windows.Forms.Label()
        Me.txtNomModele = New System.Windows.Forms.TextBox()
        Me.SpnNombreEtagesSequence = New System.Windows.Forms.NumericUpDown()
        Me.cmbParcourir = New System.Windows.Forms.Button()
        Me.cmbAnnuler = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LblNomZone = New System.Windows.Forms.Label()
        Me.LblDebutSequenceEtage = New System.Windows.Forms.Label()
        Me.SpnDebutEtage = New System.Windows.Forms.NumericUpDown()
        Me.CboNomZone = New System.Windows.Forms.ComboBox()
        Me.LblAvertissement = New System.Windows.Forms.Label()
        Me.lblavertissementdebutsequence = New System.Windows.Forms.Label()
        Me.cmbInserer = New System.Windows.Forms.Button()
        CType(Me.SpnNombreEtagesSequence, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpnDebutEtage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNomFichier
        '
        Me.lblNomFichier.AutoSize = True
        Me.lblNomFichier.Location = New System.Drawing.Point(9, 63)
        Me.lblNomFichier.Name = "lblNomFichier"
        Me.lblNomFichier.Size = New System.Drawing.Size(112, 13)
        Me.lblNomFichier.TabIndex = 0
        Me.lblNomFichier.Text = "Nom du fichier modèle"
        '
        'lblNbrEtagesSequence
        '
        Me.lblNbrEtagesSequence.AutoSize = True
        Me.lblNbrEtagesSequence.Location = New System.Drawing.Point(57, 108)
        Me.lblNbrEtagesSequence.Name = "lblNbrEtagesSequence"
        Me.lblNbrEtagesSequence.Size = New System.Drawing.Size(166, 13)
        Me.lblNbrEtagesSequence.TabIndex = 1
        Me.lblNbrEtagesSequence.Text = "Nombre d'étages de  la séquence"
        '
        'txtNomModele
        '
        Me.txtNomModele.Location = New System.Drawing.Point(129, 60)
        Me.txtNomModele.Name = "txtNomModele"
        Me.txtNomModele.Size = New System.Drawing.Size(370, 20)
        Me.txtNomModele.TabIndex = 2
        '
        'SpnNombreEtagesSequence
        '
        Me.SpnNombreEtagesSequence.Location = New System.Drawing.Point(229, 104)
        Me.SpnNombreEtagesSequence.Name = "SpnNombreEtagesSequence"
        Me.SpnNombreEtagesSequence.Size = New System.Drawing.Size(40, 20)
        Me.SpnNombreEtagesSequence.TabIndex = 3
        Me.SpnNombreEtagesSequence.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmbParcourir
        '
        Me.cmbParcourir.Location = New System.Drawing.Point(516, 58)
        Me.cmbParcourir.Name = "cmbParcourir"
        Me.cmbParcourir.Size = New System.Drawing.Size(75, 23)
        Me.cmbParcourir.TabIndex = 4
        Me.cmbParcourir.Text = "Parcourir"
        Me.cmbParcourir.UseVisualStyleBackColor = True
        '
        'cmbAnnuler
        '
        Me.cmbAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbAnnuler.Location = New System.Drawing.Point(325, 196)
        Me.cmbAnnuler.Name = "cmbAnnuler"
        Me.cmbAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmbAnnuler.TabIndex = 6
        Me.cmbAnnuler.Text = "Annuler"
        Me.cmbAnnuler.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LblNomZone
        '
        Me.LblNomZone.AutoSize = True
        Me.LblNomZone.Location = New System.Drawing.Point(199, 23)
        Me.LblNomZone.Name = "LblNomZone"
        Me.LblNomZone.Size = New System.Drawing.Size(149, 13)
        Me.LblNomZone.TabIndex = 8
        Me.LblNomZone.Text = "Nom de la zone (valeur ZZZ) :"
        '
        'LblDebutSequenceEtage
        '
        Me.LblDebutSequenceEtage.AutoSize = True
        Me.LblDebutSequenceEtage.Location = New System.Drawing.Point(286, 108)
        Me.LblDebutSequenceEtage.Name = "LblDebutSequenceEtage"
        Me.LblDebutSequenceEtage.Size = New System.Drawing.Size(217, 13)
        Me.LblDebutSequenceEtage.TabIndex = 12
        Me.LblDebutSequenceEtage.Text = "Début de la séquence d'étages (valeur XXX)"
        '
        'SpnDebutEtage
        '
        Me.SpnDebutEtage.Location = New System.Drawing.Point(509, 106)
        Me.SpnDebutEtage.Name = "SpnDebutEtage"
        Me.SpnDebutEtage.Size = New System.Drawing.Size(37, 20)
        Me.SpnDebutEtage.TabIndex = 13
        Me.SpnDebutEtage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CboNomZone
        '
        Me.CboNomZone.FormattingEnabled = True
        Me.CboNomZone.Location = New System.Drawing.Point(354, 20)
        Me.CboNomZone.Name = "CboNomZone"
        Me.CboNomZone.Size = New System.Drawing.Size(36, 21)
        Me.CboNomZone.TabIndex = 19
        '
        'LblAvertissement
        '
        Me.LblAvertissement.AutoSize = True
        Me.LblAvertissement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAvertissement.Location = New System.Drawing.Point(77, 139)
        Me.LblAvertissement.Name = "LblAvertissement"
        Me.LblAvertissement.Size = New System.Drawing.Size(454, 13)
        Me.LblAvertissement.TabIndex = 20
        Me.LblAvertissement.Text = "AVERTISSEMENT: Veuillez-vous assurer que votre curseur est au bon endroit!"
        '
        'lblavertissementdebutsequence
        '
        Me.lblavertissementdebutsequence.AutoSize = True
        Me.lblavertissementdebutsequence.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblavertissementdebutsequence.Location = New System.Drawing.Point(42, 162)
        Me.lblavertissementdebutsequence.Name = "lblavertissementdebutsequence"
        Me.lblavertissementdebutsequence.Size = New System.Drawing.Size(520, 13)
        Me.lblavertissementdebutsequence.TabIndex = 21
        Me.lblavertissementdebutsequence.Text = "ATTENTION - Avant d'insérer vérifier que le début de la séquence est le nombre so" &
    "uhaité."
        '
        'cmbInserer
        '
        Me.cmbInserer.Location = New System.Drawing.Point(194, 196)
        Me.cmbInserer.Name = "cmbInserer"
        Me.cmbInserer.Size = New System.Drawing.Size(75, 23)
        Me.cmbInserer.TabIndex = 22
        Me.cmbInserer.Text = "Insérer"
        Me.cmbInserer.UseVisualStyleBackColor = True
        '
        'frmRepetition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmbAnnuler
        Me.ClientSize = New System.Drawing.Size(606, 247)
        Me.Controls.Add(Me.cmbInserer)
        Me.Controls.Add(Me.lblavertissementdebutsequence)
        Me.Controls.Add(Me.LblAvertissement)
        Me.Controls.Add(Me.CboNomZone)
        Me.Controls.Add(Me.SpnDebutEtage)
        Me.Controls.Add(Me.LblDebutSequenceEtage)
        Me.Controls.Add(Me.LblNomZone)
        Me.Controls.Add(Me.cmbAnnuler)
        Me.Controls.Add(Me.cmbParcourir)
        Me.Controls.Add(Me.SpnNombreEtagesSequence)
        Me.Controls.Add(Me.txtNomModele)
        Me.Controls.Add(Me.lblNbrEtagesSequence)
        Me.Controls.Add(Me.lblNomFichier)
        Me.Name = "frmRepetition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ajout des gabarits de sections dans le projet"
        Me.TopMost = True
        CType(Me.SpnNombreEtagesSequence, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpnDebutEtage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblNomFichier As System.Windows.Forms.Label
    Friend WithEvents lblNbrEtagesSequence As System.Windows.Forms.Label
    Friend WithEvents txtNomModele As System.Windows.Forms.TextBox
    Friend WithEvents SpnNombreEtagesSequence As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbParcourir As System.Windows.Forms.Button
    Friend WithEvents cmbAnnuler As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LblNomZone As System.Windows.Forms.Label
    Friend WithEvents LblDebutSequenceEtage As System.Windows.Forms.Label
    Friend WithEvents SpnDebutEtage As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblNbrEtagesCumulatif As System.Windows.Forms.Label
    Friend WithEvents TxtEtagesCumulatif As System.Windows.Forms.TextBox
    Friend WithEvents LblNbrTotalEtages As System.Windows.Forms.Label
    Friend WithEvents SpnTotalEtages As System.Windows.Forms.NumericUpDown
    Friend WithEvents CboNomZone As System.Windows.Forms.ComboBox
    Friend WithEvents LblAvertissement As System.Windows.Forms.Label
    Friend WithEvents lblavertissementdebutsequence As System.Windows.Forms.Label
    Friend WithEvents cmbInserer As Button
End Class
