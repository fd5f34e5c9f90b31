<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmChaine
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ChkPred = New System.Windows.Forms.CheckBox()
        Me.ChkPredEnt = New System.Windows.Forms.CheckBox()
        Me.ChkSuc = New System.Windows.Forms.CheckBox()
        Me.ChkSucEnt = New System.Windows.Forms.CheckBox()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.CmdAnnuler = New System.Windows.Forms.Button()
        Me.OptHighlight = New System.Windows.Forms.RadioButton()
        Me.OptFilter = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'ChkPred
        '
        Me.ChkPred.AutoSize = True
        Me.ChkPred.Location = New System.Drawing.Point(46, 32)
        Me.ChkPred.Name = "ChkPred"
        Me.ChkPred.Size = New System.Drawing.Size(96, 17)
        Me.ChkPred.TabIndex = 0
        Me.ChkPred.Text = "Prédécesseurs"
        Me.ChkPred.UseVisualStyleBackColor = True
        '
        'ChkPredEnt
        '
        Me.ChkPredEnt.AutoSize = True
        Me.ChkPredEnt.Location = New System.Drawing.Point(46, 80)
        Me.ChkPredEnt.Name = "ChkPredEnt"
        Me.ChkPredEnt.Size = New System.Drawing.Size(170, 17)
        Me.ChkPredEnt.TabIndex = 1
        Me.ChkPredEnt.Text = "Prédécesseurs d'entraînement"
        Me.ChkPredEnt.UseVisualStyleBackColor = True
        '
        'ChkSuc
        '
        Me.ChkSuc.AutoSize = True
        Me.ChkSuc.Location = New System.Drawing.Point(46, 123)
        Me.ChkSuc.Name = "ChkSuc"
        Me.ChkSuc.Size = New System.Drawing.Size(87, 17)
        Me.ChkSuc.TabIndex = 2
        Me.ChkSuc.Text = "Successeurs"
        Me.ChkSuc.UseVisualStyleBackColor = True
        '
        'ChkSucEnt
        '
        Me.ChkSucEnt.AutoSize = True
        Me.ChkSucEnt.Location = New System.Drawing.Point(46, 166)
        Me.ChkSucEnt.Name = "ChkSucEnt"
        Me.ChkSucEnt.Size = New System.Drawing.Size(135, 17)
        Me.ChkSucEnt.TabIndex = 3
        Me.ChkSucEnt.Text = "Successeurs entraînés"
        Me.ChkSucEnt.UseVisualStyleBackColor = True
        '
        'CmdOK
        '
        Me.CmdOK.Location = New System.Drawing.Point(37, 259)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(75, 23)
        Me.CmdOK.TabIndex = 4
        Me.CmdOK.Text = "OK"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'CmdAnnuler
        '
        Me.CmdAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdAnnuler.Location = New System.Drawing.Point(141, 259)
        Me.CmdAnnuler.Name = "CmdAnnuler"
        Me.CmdAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.CmdAnnuler.TabIndex = 5
        Me.CmdAnnuler.Text = "Annuler"
        Me.CmdAnnuler.UseVisualStyleBackColor = True
        '
        'OptHighlight
        '
        Me.OptHighlight.AutoSize = True
        Me.OptHighlight.Location = New System.Drawing.Point(49, 204)
        Me.OptHighlight.Name = "OptHighlight"
        Me.OptHighlight.Size = New System.Drawing.Size(74, 17)
        Me.OptHighlight.TabIndex = 6
        Me.OptHighlight.Text = "Accentuer"
        Me.OptHighlight.UseVisualStyleBackColor = True
        '
        'OptFilter
        '
        Me.OptFilter.AutoSize = True
        Me.OptFilter.Checked = True
        Me.OptFilter.Location = New System.Drawing.Point(153, 204)
        Me.OptFilter.Name = "OptFilter"
        Me.OptFilter.Size = New System.Drawing.Size(60, 17)
        Me.OptFilter.TabIndex = 7
        Me.OptFilter.TabStop = True
        Me.OptFilter.Text = "Extraire"
        Me.OptFilter.UseVisualStyleBackColor = True
        '
        'frmChaine
        '
        Me.AcceptButton = Me.CmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdAnnuler
        Me.ClientSize = New System.Drawing.Size(262, 305)
        Me.Controls.Add(Me.OptFilter)
        Me.Controls.Add(Me.OptHighlight)
        Me.Controls.Add(Me.CmdAnnuler)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.ChkSucEnt)
        Me.Controls.Add(Me.ChkSuc)
        Me.Controls.Add(Me.ChkPredEnt)
        Me.Controls.Add(Me.ChkPred)
        Me.Name = "frmChaine"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chaine de liens"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChkPred As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPredEnt As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSuc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSucEnt As System.Windows.Forms.CheckBox
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents CmdAnnuler As System.Windows.Forms.Button
    Friend WithEvents OptHighlight As System.Windows.Forms.RadioButton
    Friend WithEvents OptFilter As System.Windows.Forms.RadioButton
End Class
