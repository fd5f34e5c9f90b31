<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDateDeFin
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents optFinProjet As System.Windows.Forms.RadioButton
    Friend WithEvents OptActivite As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.optFinProjet = New System.Windows.Forms.RadioButton()
        Me.OptActivite = New System.Windows.Forms.RadioButton()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.TrvActivites = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'optFinProjet
        '
        Me.optFinProjet.AutoSize = True
        Me.optFinProjet.Checked = True
        Me.optFinProjet.Location = New System.Drawing.Point(74, 34)
        Me.optFinProjet.Name = "optFinProjet"
        Me.optFinProjet.Size = New System.Drawing.Size(163, 17)
        Me.optFinProjet.TabIndex = 0
        Me.optFinProjet.TabStop = True
        Me.optFinProjet.Text = "Suivre la date de fin du projet"
        Me.optFinProjet.UseVisualStyleBackColor = True
        '
        'OptActivite
        '
        Me.OptActivite.AutoSize = True
        Me.OptActivite.Location = New System.Drawing.Point(74, 70)
        Me.OptActivite.Name = "OptActivite"
        Me.OptActivite.Size = New System.Drawing.Size(175, 17)
        Me.OptActivite.TabIndex = 1
        Me.OptActivite.TabStop = True
        Me.OptActivite.Text = "Suivre la date de fin de l'activité"
        Me.OptActivite.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(219, 243)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'TrvActivites
        '
        Me.TrvActivites.CheckBoxes = True
        Me.TrvActivites.Enabled = False
        Me.TrvActivites.Location = New System.Drawing.Point(74, 146)
        Me.TrvActivites.Name = "TrvActivites"
        Me.TrvActivites.Size = New System.Drawing.Size(396, 86)
        Me.TrvActivites.TabIndex = 4
        '
        'frmDateDeFin
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(531, 301)
        Me.Controls.Add(Me.TrvActivites)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.OptActivite)
        Me.Controls.Add(Me.optFinProjet)
        Me.Name = "frmDateDeFin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Suivre la date de fin"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TrvActivites As TreeView
#End Region
End Class
