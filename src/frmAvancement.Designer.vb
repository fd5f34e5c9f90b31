<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAvancement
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
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblDessin = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblAvancement = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(55, 39)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(288, 39)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "Selon le nombre de dessins et la rapidité de votre appareil, cette oprération peu" & _
    "t prendre plusieurs minutes"
        '
        'lblDessin
        '
        Me.lblDessin.AutoSize = True
        Me.lblDessin.Location = New System.Drawing.Point(61, 114)
        Me.lblDessin.Name = "lblDessin"
        Me.lblDessin.Size = New System.Drawing.Size(39, 13)
        Me.lblDessin.TabIndex = 1
        Me.lblDessin.Text = "Label1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(248, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "sur"
        '
        'lblAvancement
        '
        Me.lblAvancement.AutoSize = True
        Me.lblAvancement.Location = New System.Drawing.Point(193, 114)
        Me.lblAvancement.Name = "lblAvancement"
        Me.lblAvancement.Size = New System.Drawing.Size(39, 13)
        Me.lblAvancement.TabIndex = 3
        Me.lblAvancement.Text = "Label3"
        '
        'lblTotal
        '
        Me.lblTotal.Location = New System.Drawing.Point(275, 114)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(58, 13)
        Me.lblTotal.TabIndex = 4
        Me.lblTotal.Text = "LabelTotal"
        '
        'frmAvancement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(399, 158)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblAvancement)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblDessin)
        Me.Controls.Add(Me.lblDescription)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "frmAvancement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAvancement"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblDessin As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblAvancement As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
End Class
