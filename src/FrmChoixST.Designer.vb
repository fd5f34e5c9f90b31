<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChoixST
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
        Me.lstExistants = New System.Windows.Forms.ListBox()
        Me.lstSelectionnes = New System.Windows.Forms.ListBox()
        Me.cmbAjouter = New System.Windows.Forms.Button()
        Me.cmbSupprimer = New System.Windows.Forms.Button()
        Me.cmbTousST = New System.Windows.Forms.Button()
        Me.cmbTousES = New System.Windows.Forms.Button()
        Me.cmbTousFO = New System.Windows.Forms.Button()
        Me.cmbOK = New System.Windows.Forms.Button()
        Me.cmbAnnuler = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lstExistants
        '
        Me.lstExistants.FormattingEnabled = True
        Me.lstExistants.Location = New System.Drawing.Point(40, 90)
        Me.lstExistants.Name = "lstExistants"
        Me.lstExistants.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstExistants.Size = New System.Drawing.Size(184, 199)
        Me.lstExistants.Sorted = True
        Me.lstExistants.TabIndex = 0
        '
        'lstSelectionnes
        '
        Me.lstSelectionnes.FormattingEnabled = True
        Me.lstSelectionnes.Location = New System.Drawing.Point(410, 90)
        Me.lstSelectionnes.Name = "lstSelectionnes"
        Me.lstSelectionnes.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSelectionnes.Size = New System.Drawing.Size(184, 199)
        Me.lstSelectionnes.TabIndex = 1
        '
        'cmbAjouter
        '
        Me.cmbAjouter.Location = New System.Drawing.Point(257, 96)
        Me.cmbAjouter.Name = "cmbAjouter"
        Me.cmbAjouter.Size = New System.Drawing.Size(111, 23)
        Me.cmbAjouter.TabIndex = 2
        Me.cmbAjouter.Text = "Ajouter"
        Me.cmbAjouter.UseVisualStyleBackColor = True
        '
        'cmbSupprimer
        '
        Me.cmbSupprimer.Location = New System.Drawing.Point(257, 137)
        Me.cmbSupprimer.Name = "cmbSupprimer"
        Me.cmbSupprimer.Size = New System.Drawing.Size(111, 23)
        Me.cmbSupprimer.TabIndex = 3
        Me.cmbSupprimer.Text = "Supprimer"
        Me.cmbSupprimer.UseVisualStyleBackColor = True
        '
        'cmbTousST
        '
        Me.cmbTousST.Location = New System.Drawing.Point(257, 178)
        Me.cmbTousST.Name = "cmbTousST"
        Me.cmbTousST.Size = New System.Drawing.Size(111, 23)
        Me.cmbTousST.TabIndex = 4
        Me.cmbTousST.Text = "Tous les S/T"
        Me.cmbTousST.UseVisualStyleBackColor = True
        '
        'cmbTousES
        '
        Me.cmbTousES.Location = New System.Drawing.Point(257, 219)
        Me.cmbTousES.Name = "cmbTousES"
        Me.cmbTousES.Size = New System.Drawing.Size(111, 23)
        Me.cmbTousES.TabIndex = 5
        Me.cmbTousES.Text = "Tous les ES"
        Me.cmbTousES.UseVisualStyleBackColor = True
        '
        'cmbTousFO
        '
        Me.cmbTousFO.Location = New System.Drawing.Point(257, 260)
        Me.cmbTousFO.Name = "cmbTousFO"
        Me.cmbTousFO.Size = New System.Drawing.Size(111, 23)
        Me.cmbTousFO.TabIndex = 6
        Me.cmbTousFO.Text = "Tous les FO"
        Me.cmbTousFO.UseVisualStyleBackColor = True
        '
        'cmbOK
        '
        Me.cmbOK.Location = New System.Drawing.Point(204, 350)
        Me.cmbOK.Name = "cmbOK"
        Me.cmbOK.Size = New System.Drawing.Size(75, 23)
        Me.cmbOK.TabIndex = 7
        Me.cmbOK.Text = "Transmettre"
        Me.cmbOK.UseVisualStyleBackColor = True
        '
        'cmbAnnuler
        '
        Me.cmbAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbAnnuler.Location = New System.Drawing.Point(355, 349)
        Me.cmbAnnuler.Name = "cmbAnnuler"
        Me.cmbAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmbAnnuler.TabIndex = 8
        Me.cmbAnnuler.Text = "Annuler"
        Me.cmbAnnuler.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(113, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(483, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Label2"
        '
        'FrmChoixST
        '
        Me.AcceptButton = Me.cmbOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmbAnnuler
        Me.ClientSize = New System.Drawing.Size(661, 400)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbAnnuler)
        Me.Controls.Add(Me.cmbOK)
        Me.Controls.Add(Me.cmbTousFO)
        Me.Controls.Add(Me.cmbTousES)
        Me.Controls.Add(Me.cmbTousST)
        Me.Controls.Add(Me.cmbSupprimer)
        Me.Controls.Add(Me.cmbAjouter)
        Me.Controls.Add(Me.lstSelectionnes)
        Me.Controls.Add(Me.lstExistants)
        Me.Name = "FrmChoixST"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmChoixST"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstExistants As System.Windows.Forms.ListBox
    Friend WithEvents lstSelectionnes As System.Windows.Forms.ListBox
    Friend WithEvents cmbAjouter As System.Windows.Forms.Button
    Friend WithEvents cmbSupprimer As System.Windows.Forms.Button
    Friend WithEvents cmbTousST As System.Windows.Forms.Button
    Friend WithEvents cmbTousES As System.Windows.Forms.Button
    Friend WithEvents cmbTousFO As System.Windows.Forms.Button
    Friend WithEvents cmbOK As System.Windows.Forms.Button
    Friend WithEvents cmbAnnuler As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
