<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHeures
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
        Me.lblAvertissement = New System.Windows.Forms.Label()
        Me.cmbOptions = New System.Windows.Forms.Button()
        Me.ccmbAnnuler = New System.Windows.Forms.Button()
        Me.livHeures = New System.Windows.Forms.ListView()
        Me.LblOuverture = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblAvertissement
        '
        Me.lblAvertissement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvertissement.Location = New System.Drawing.Point(48, 20)
        Me.lblAvertissement.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblAvertissement.Name = "lblAvertissement"
        Me.lblAvertissement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAvertissement.Size = New System.Drawing.Size(654, 51)
        Me.lblAvertissement.TabIndex = 0
        Me.lblAvertissement.Text = "Il y a divergence entre les heures de travail prévus par le calendrier du projet " &
    "() et celles prévues dans les options de projet"
        Me.lblAvertissement.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmbOptions
        '
        Me.cmbOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOptions.Location = New System.Drawing.Point(229, 309)
        Me.cmbOptions.Name = "cmbOptions"
        Me.cmbOptions.Size = New System.Drawing.Size(75, 23)
        Me.cmbOptions.TabIndex = 2
        Me.cmbOptions.Text = "Corriger"
        Me.cmbOptions.UseVisualStyleBackColor = True
        '
        'ccmbAnnuler
        '
        Me.ccmbAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ccmbAnnuler.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccmbAnnuler.Location = New System.Drawing.Point(435, 309)
        Me.ccmbAnnuler.Name = "ccmbAnnuler"
        Me.ccmbAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.ccmbAnnuler.TabIndex = 3
        Me.ccmbAnnuler.Text = "Annuler"
        Me.ccmbAnnuler.UseVisualStyleBackColor = True
        '
        'livHeures
        '
        Me.livHeures.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.livHeures.HideSelection = False
        Me.livHeures.Location = New System.Drawing.Point(95, 55)
        Me.livHeures.Name = "livHeures"
        Me.livHeures.Size = New System.Drawing.Size(550, 200)
        Me.livHeures.TabIndex = 4
        Me.livHeures.UseCompatibleStateImageBehavior = False
        Me.livHeures.View = System.Windows.Forms.View.Details
        '
        'LblOuverture
        '
        Me.LblOuverture.AutoSize = True
        Me.LblOuverture.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOuverture.Location = New System.Drawing.Point(79, 273)
        Me.LblOuverture.Name = "LblOuverture"
        Me.LblOuverture.Size = New System.Drawing.Size(0, 16)
        Me.LblOuverture.TabIndex = 5
        '
        'frmHeures
        '
        Me.AcceptButton = Me.cmbOptions
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.ccmbAnnuler
        Me.ClientSize = New System.Drawing.Size(750, 344)
        Me.Controls.Add(Me.LblOuverture)
        Me.Controls.Add(Me.livHeures)
        Me.Controls.Add(Me.ccmbAnnuler)
        Me.Controls.Add(Me.cmbOptions)
        Me.Controls.Add(Me.lblAvertissement)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "frmHeures"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Avertissement"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblAvertissement As System.Windows.Forms.Label
    Friend WithEvents cmbOptions As System.Windows.Forms.Button
    Friend WithEvents ccmbAnnuler As System.Windows.Forms.Button
    Friend WithEvents livHeures As System.Windows.Forms.ListView
    Friend WithEvents LblOuverture As System.Windows.Forms.Label
End Class
