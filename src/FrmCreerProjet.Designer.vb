<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreerProjet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreerProjet))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbOK = New System.Windows.Forms.Button()
        Me.cboFin = New System.Windows.Forms.ComboBox()
        Me.cboDebut = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SpnSemaine = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.spnJours = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.SpnSemaine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnJours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(199, 322)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(391, 77)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'cmbOK
        '
        Me.cmbOK.Location = New System.Drawing.Point(268, 561)
        Me.cmbOK.Name = "cmbOK"
        Me.cmbOK.Size = New System.Drawing.Size(100, 23)
        Me.cmbOK.TabIndex = 23
        Me.cmbOK.Text = "Créer le projet"
        Me.cmbOK.UseVisualStyleBackColor = True
        '
        'cboFin
        '
        Me.cboFin.FormattingEnabled = True
        Me.cboFin.Location = New System.Drawing.Point(381, 455)
        Me.cboFin.Name = "cboFin"
        Me.cboFin.Size = New System.Drawing.Size(64, 21)
        Me.cboFin.TabIndex = 22
        '
        'cboDebut
        '
        Me.cboDebut.FormattingEnabled = True
        Me.cboDebut.Items.AddRange(New Object() {"00:00", "00:30", "01:00"})
        Me.cboDebut.Location = New System.Drawing.Point(381, 419)
        Me.cboDebut.Name = "cboDebut"
        Me.cboDebut.Size = New System.Drawing.Size(64, 21)
        Me.cboDebut.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(265, 458)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Fin par défaut :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(265, 422)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Début par défaut :"
        '
        'SpnSemaine
        '
        Me.SpnSemaine.Location = New System.Drawing.Point(425, 262)
        Me.SpnSemaine.Maximum = New Decimal(New Integer() {168, 0, 0, 0})
        Me.SpnSemaine.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SpnSemaine.Name = "SpnSemaine"
        Me.SpnSemaine.Size = New System.Drawing.Size(52, 20)
        Me.SpnSemaine.TabIndex = 18
        Me.SpnSemaine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SpnSemaine.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(312, 264)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Heures par semaine :"
        '
        'spnJours
        '
        Me.spnJours.Location = New System.Drawing.Point(428, 227)
        Me.spnJours.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.spnJours.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnJours.Name = "spnJours"
        Me.spnJours.Size = New System.Drawing.Size(49, 20)
        Me.spnJours.TabIndex = 16
        Me.spnJours.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.spnJours.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(312, 229)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Heures par jour :"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(214, 183)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 44)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Lors de l'inscription d'une durée fixe, Ms  Project utilisera les valeurs suivant" &
    "es pour transformer les durées en heures :"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(192, 41)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(218, 20)
        Me.TextBox1.TabIndex = 25
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(81, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "NOm du projet"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(81, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(119, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Date de début du projet"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(229, 79)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(117, 20)
        Me.DateTimePicker1.TabIndex = 28
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(84, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Calendrier du projet"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(202, 126)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(207, 21)
        Me.ComboBox1.TabIndex = 30
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(476, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Utiliser "
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(553, 44)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(161, 17)
        Me.RadioButton1.TabIndex = 32
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Les ressources de l'entrrprise"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(553, 77)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(166, 17)
        Me.RadioButton2.TabIndex = 33
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Utiliser des ressources locales"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(470, 561)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 34
        Me.Button1.Text = "Annuler"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FrmCreerProjet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 614)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox1)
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
        Me.Name = "FrmCreerProjet"
        Me.Text = "FrmCreerProjet"
        CType(Me.SpnSemaine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnJours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents cmbOK As Button
    Friend WithEvents cboFin As ComboBox
    Friend WithEvents cboDebut As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents SpnSemaine As NumericUpDown
    Friend WithEvents Label3 As Label
    Private WithEvents spnJours As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label9 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents Button1 As Button
End Class
