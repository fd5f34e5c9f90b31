<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarreAvancement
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
        Me.PrbAvancement = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'PrbAvancement
        '
        Me.PrbAvancement.Location = New System.Drawing.Point(24, 24)
        Me.PrbAvancement.Name = "PrbAvancement"
        Me.PrbAvancement.Size = New System.Drawing.Size(351, 23)
        Me.PrbAvancement.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PrbAvancement.TabIndex = 0
        '
        'frmBarreAvancement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(399, 71)
        Me.Controls.Add(Me.PrbAvancement)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "frmBarreAvancement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmBarreAvancement"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PrbAvancement As System.Windows.Forms.ProgressBar
End Class
