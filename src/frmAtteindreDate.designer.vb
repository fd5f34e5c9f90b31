<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAtteindreDate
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
        Me.DTPDate = New System.Windows.Forms.DateTimePicker()
        Me.cmbOK = New System.Windows.Forms.Button()
        Me.cmbAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'DTPDate
        '
        Me.DTPDate.Location = New System.Drawing.Point(55, 25)
        Me.DTPDate.Name = "DTPDate"
        Me.DTPDate.Size = New System.Drawing.Size(200, 20)
        Me.DTPDate.TabIndex = 0
        '
        'cmbOK
        '
        Me.cmbOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmbOK.Location = New System.Drawing.Point(55, 91)
        Me.cmbOK.Name = "cmbOK"
        Me.cmbOK.Size = New System.Drawing.Size(75, 23)
        Me.cmbOK.TabIndex = 1
        Me.cmbOK.Text = "OK"
        Me.cmbOK.UseVisualStyleBackColor = True
        '
        'cmbAnnuler
        '
        Me.cmbAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbAnnuler.Location = New System.Drawing.Point(180, 91)
        Me.cmbAnnuler.Name = "cmbAnnuler"
        Me.cmbAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmbAnnuler.TabIndex = 2
        Me.cmbAnnuler.Text = "Annuler"
        Me.cmbAnnuler.UseVisualStyleBackColor = True
        '
        'frmAtteindreDate
        '
        Me.AcceptButton = Me.cmbOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.cmbAnnuler
        Me.ClientSize = New System.Drawing.Size(314, 145)
        Me.Controls.Add(Me.cmbAnnuler)
        Me.Controls.Add(Me.cmbOK)
        Me.Controls.Add(Me.DTPDate)
        Me.Name = "frmAtteindreDate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Atteindre une date"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DTPDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbOK As System.Windows.Forms.Button
    Friend WithEvents cmbAnnuler As System.Windows.Forms.Button
End Class
