<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmODC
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNoAvis = New System.Windows.Forms.TextBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.DTPAvis = New System.Windows.Forms.DateTimePicker()
        Me.DtpAvisReception = New System.Windows.Forms.DateTimePicker()
        Me.cboDIT = New System.Windows.Forms.ComboBox()
        Me.ChkApprProfessionnels = New System.Windows.Forms.CheckBox()
        Me.ChkApprClient = New System.Windows.Forms.CheckBox()
        Me.TrvActivites = New System.Windows.Forms.TreeView()
        Me.ChkExecutoire = New System.Windows.Forms.CheckBox()
        Me.TrvPredecesseurs = New System.Windows.Forms.TreeView()
        Me.cmbOK = New System.Windows.Forms.Button()
        Me.cmbAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Numéro de l'avis :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Description de l'avis :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Date d'émission de l'avis :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Date de réception de l'avis :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Suite à la DIT :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 203)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(330, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Activité(s) qui attend(ent) l'approbation de la modification"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(44, 382)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(226, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Cet ODC sera traité en mode exécutoire"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 408)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(292, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Activités qui précèdent l'exécution du changement"
        '
        'txtNoAvis
        '
        Me.txtNoAvis.Location = New System.Drawing.Point(230, 8)
        Me.txtNoAvis.Name = "txtNoAvis"
        Me.txtNoAvis.Size = New System.Drawing.Size(54, 21)
        Me.txtNoAvis.TabIndex = 1
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(230, 36)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(278, 21)
        Me.txtDescription.TabIndex = 3
        '
        'DTPAvis
        '
        Me.DTPAvis.Location = New System.Drawing.Point(230, 64)
        Me.DTPAvis.Name = "DTPAvis"
        Me.DTPAvis.Size = New System.Drawing.Size(170, 21)
        Me.DTPAvis.TabIndex = 5
        '
        'DtpAvisReception
        '
        Me.DtpAvisReception.Location = New System.Drawing.Point(230, 92)
        Me.DtpAvisReception.Name = "DtpAvisReception"
        Me.DtpAvisReception.Size = New System.Drawing.Size(170, 21)
        Me.DtpAvisReception.TabIndex = 7
        '
        'cboDIT
        '
        Me.cboDIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDIT.FormattingEnabled = True
        Me.cboDIT.Location = New System.Drawing.Point(230, 120)
        Me.cboDIT.Name = "cboDIT"
        Me.cboDIT.Size = New System.Drawing.Size(278, 21)
        Me.cboDIT.TabIndex = 9
        '
        'ChkApprProfessionnels
        '
        Me.ChkApprProfessionnels.AutoSize = True
        Me.ChkApprProfessionnels.Checked = True
        Me.ChkApprProfessionnels.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkApprProfessionnels.Enabled = False
        Me.ChkApprProfessionnels.Location = New System.Drawing.Point(27, 151)
        Me.ChkApprProfessionnels.Name = "ChkApprProfessionnels"
        Me.ChkApprProfessionnels.Size = New System.Drawing.Size(240, 17)
        Me.ChkApprProfessionnels.TabIndex = 10
        Me.ChkApprProfessionnels.Text = "Prévoir Approbation des professionnels"
        Me.ChkApprProfessionnels.UseVisualStyleBackColor = True
        '
        'ChkApprClient
        '
        Me.ChkApprClient.AutoSize = True
        Me.ChkApprClient.Checked = True
        Me.ChkApprClient.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkApprClient.Enabled = False
        Me.ChkApprClient.Location = New System.Drawing.Point(27, 175)
        Me.ChkApprClient.Name = "ChkApprClient"
        Me.ChkApprClient.Size = New System.Drawing.Size(226, 17)
        Me.ChkApprClient.TabIndex = 11
        Me.ChkApprClient.Text = "Prévoir Approbation du propriétaire"
        Me.ChkApprClient.UseVisualStyleBackColor = True
        '
        'TrvActivites
        '
        Me.TrvActivites.CheckBoxes = True
        Me.TrvActivites.Location = New System.Drawing.Point(27, 221)
        Me.TrvActivites.Name = "TrvActivites"
        Me.TrvActivites.Size = New System.Drawing.Size(481, 150)
        Me.TrvActivites.TabIndex = 13
        '
        'ChkExecutoire
        '
        Me.ChkExecutoire.AutoSize = True
        Me.ChkExecutoire.Location = New System.Drawing.Point(27, 382)
        Me.ChkExecutoire.Name = "ChkExecutoire"
        Me.ChkExecutoire.Size = New System.Drawing.Size(15, 14)
        Me.ChkExecutoire.TabIndex = 14
        Me.ChkExecutoire.UseVisualStyleBackColor = True
        '
        'TrvPredecesseurs
        '
        Me.TrvPredecesseurs.CheckBoxes = True
        Me.TrvPredecesseurs.Enabled = False
        Me.TrvPredecesseurs.Location = New System.Drawing.Point(27, 426)
        Me.TrvPredecesseurs.Name = "TrvPredecesseurs"
        Me.TrvPredecesseurs.Size = New System.Drawing.Size(481, 150)
        Me.TrvPredecesseurs.TabIndex = 17
        '
        'cmbOK
        '
        Me.cmbOK.Location = New System.Drawing.Point(125, 592)
        Me.cmbOK.Name = "cmbOK"
        Me.cmbOK.Size = New System.Drawing.Size(75, 23)
        Me.cmbOK.TabIndex = 18
        Me.cmbOK.Text = "OK"
        Me.cmbOK.UseVisualStyleBackColor = True
        '
        'cmbAnnuler
        '
        Me.cmbAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbAnnuler.Location = New System.Drawing.Point(335, 592)
        Me.cmbAnnuler.Name = "cmbAnnuler"
        Me.cmbAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmbAnnuler.TabIndex = 19
        Me.cmbAnnuler.Text = "Annuler"
        Me.cmbAnnuler.UseVisualStyleBackColor = True
        '
        'frmODC
        '
        Me.AcceptButton = Me.cmbOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.cmbAnnuler
        Me.ClientSize = New System.Drawing.Size(535, 630)
        Me.Controls.Add(Me.cmbAnnuler)
        Me.Controls.Add(Me.cmbOK)
        Me.Controls.Add(Me.TrvPredecesseurs)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ChkExecutoire)
        Me.Controls.Add(Me.TrvActivites)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ChkApprClient)
        Me.Controls.Add(Me.ChkApprProfessionnels)
        Me.Controls.Add(Me.cboDIT)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DtpAvisReception)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.DTPAvis)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNoAvis)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmODC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Avis de changement"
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
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNoAvis As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents DTPAvis As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpAvisReception As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboDIT As System.Windows.Forms.ComboBox
    Friend WithEvents ChkApprProfessionnels As System.Windows.Forms.CheckBox
    Friend WithEvents ChkApprClient As System.Windows.Forms.CheckBox
    Friend WithEvents TrvActivites As System.Windows.Forms.TreeView
    Friend WithEvents ChkExecutoire As System.Windows.Forms.CheckBox
    Friend WithEvents TrvPredecesseurs As System.Windows.Forms.TreeView
    Friend WithEvents cmbOK As System.Windows.Forms.Button
    Friend WithEvents cmbAnnuler As System.Windows.Forms.Button
End Class
