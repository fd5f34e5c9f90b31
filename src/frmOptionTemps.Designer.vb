<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptionTemps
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptionTemps))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.spnJours = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SpnSemaine = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboDebut = New System.Windows.Forms.ComboBox()
        Me.cboFin = New System.Windows.Forms.ComboBox()
        Me.cmbOK = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.spnJours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpnSemaine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(43, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 44)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lors de l'inscription d'une durée fixe, Ms  Project utilisera les valeurs suivant" & _
    "es pour transformer les durées en heures :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(141, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Heures par jour :"
        '
        'spnJours
        '
        Me.spnJours.Location = New System.Drawing.Point(257, 63)
        Me.spnJours.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.spnJours.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnJours.Name = "spnJours"
        Me.spnJours.Size = New System.Drawing.Size(49, 20)
        Me.spnJours.TabIndex = 2
        Me.spnJours.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.spnJours.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(141, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Heures par semaine :"
        '
        'SpnSemaine
        '
        Me.SpnSemaine.Location = New System.Drawing.Point(254, 98)
        Me.SpnSemaine.Maximum = New Decimal(New Integer() {168, 0, 0, 0})
        Me.SpnSemaine.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SpnSemaine.Name = "SpnSemaine"
        Me.SpnSemaine.Size = New System.Drawing.Size(52, 20)
        Me.SpnSemaine.TabIndex = 5
        Me.SpnSemaine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SpnSemaine.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(94, 258)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Début par défaut :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(94, 294)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Fin par défaut :"
        '
        'cboDebut
        '
        Me.cboDebut.FormattingEnabled = True
        Me.cboDebut.Location = New System.Drawing.Point(210, 255)
        Me.cboDebut.Name = "cboDebut"
        Me.cboDebut.Size = New System.Drawing.Size(64, 21)
        Me.cboDebut.TabIndex = 10
        '
        'cboFin
        '
        Me.cboFin.FormattingEnabled = True
        Me.cboFin.Location = New System.Drawing.Point(210, 291)
        Me.cboFin.Name = "cboFin"
        Me.cboFin.Size = New System.Drawing.Size(64, 21)
        Me.cboFin.TabIndex = 11
        '
        'cmbOK
        '
        Me.cmbOK.Location = New System.Drawing.Point(186, 334)
        Me.cmbOK.Name = "cmbOK"
        Me.cmbOK.Size = New System.Drawing.Size(75, 23)
        Me.cmbOK.TabIndex = 12
        Me.cmbOK.Text = "OK"
        Me.cmbOK.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(28, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(391, 77)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'frmOptionTemps
        '
        Me.AcceptButton = Me.cmbOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 378)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbOK)
        Me.Controls.Add(Me.cboFin)
        Me.Controls.Add(Me.cboDebut)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.SpnSemaine)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.spnJours)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmOptionTemps"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OptionTemps"
        Me.TopMost = True
        CType(Me.spnJours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpnSemaine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SpnSemaine As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboDebut As System.Windows.Forms.ComboBox
    Friend WithEvents cboFin As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOK As System.Windows.Forms.Button
    Private WithEvents spnJours As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
