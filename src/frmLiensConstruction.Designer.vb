<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiensConstruction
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblActivite = New System.Windows.Forms.Label()
        Me.cmdSpecialite = New System.Windows.Forms.Button()
        Me.cmdConstruction = New System.Windows.Forms.Button()
        Me.cmdSuivant = New System.Windows.Forms.Button()
        Me.cmdTerminer = New System.Windows.Forms.Button()
        Me.LivSuccesseurs = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TrvActivites = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(251, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = " à(aux) activité(s) :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(267, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Lier l'activité "
        '
        'lblActivite
        '
        Me.lblActivite.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivite.Location = New System.Drawing.Point(80, 43)
        Me.lblActivite.Name = "lblActivite"
        Me.lblActivite.Size = New System.Drawing.Size(442, 20)
        Me.lblActivite.TabIndex = 2
        Me.lblActivite.Text = "Nom Activité"
        Me.lblActivite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdSpecialite
        '
        Me.cmdSpecialite.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSpecialite.Location = New System.Drawing.Point(146, 116)
        Me.cmdSpecialite.Name = "cmdSpecialite"
        Me.cmdSpecialite.Size = New System.Drawing.Size(162, 23)
        Me.cmdSpecialite.TabIndex = 3
        Me.cmdSpecialite.Text = "Intervenant"
        Me.cmdSpecialite.UseVisualStyleBackColor = True
        '
        'cmdConstruction
        '
        Me.cmdConstruction.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConstruction.Location = New System.Drawing.Point(338, 116)
        Me.cmdConstruction.Name = "cmdConstruction"
        Me.cmdConstruction.Size = New System.Drawing.Size(118, 23)
        Me.cmdConstruction.TabIndex = 4
        Me.cmdConstruction.Text = "Constructions"
        Me.cmdConstruction.UseVisualStyleBackColor = True
        '
        'cmdSuivant
        '
        Me.cmdSuivant.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSuivant.Location = New System.Drawing.Point(103, 331)
        Me.cmdSuivant.Name = "cmdSuivant"
        Me.cmdSuivant.Size = New System.Drawing.Size(75, 23)
        Me.cmdSuivant.TabIndex = 5
        Me.cmdSuivant.Text = "Suivant"
        Me.cmdSuivant.UseVisualStyleBackColor = True
        '
        'cmdTerminer
        '
        Me.cmdTerminer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdTerminer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTerminer.Location = New System.Drawing.Point(413, 331)
        Me.cmdTerminer.Name = "cmdTerminer"
        Me.cmdTerminer.Size = New System.Drawing.Size(75, 23)
        Me.cmdTerminer.TabIndex = 6
        Me.cmdTerminer.Text = "Terminer"
        Me.cmdTerminer.UseVisualStyleBackColor = True
        '
        'LivSuccesseurs
        '
        Me.LivSuccesseurs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.LivSuccesseurs.FullRowSelect = True
        Me.LivSuccesseurs.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LivSuccesseurs.HideSelection = False
        Me.LivSuccesseurs.Location = New System.Drawing.Point(41, 145)
        Me.LivSuccesseurs.Name = "LivSuccesseurs"
        Me.LivSuccesseurs.Size = New System.Drawing.Size(527, 180)
        Me.LivSuccesseurs.TabIndex = 7
        Me.LivSuccesseurs.UseCompatibleStateImageBehavior = False
        Me.LivSuccesseurs.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 374
        '
        'TrvActivites
        '
        Me.TrvActivites.CheckBoxes = True
        Me.TrvActivites.LabelEdit = True
        Me.TrvActivites.Location = New System.Drawing.Point(41, 145)
        Me.TrvActivites.Name = "TrvActivites"
        Me.TrvActivites.Size = New System.Drawing.Size(527, 180)
        Me.TrvActivites.TabIndex = 9
        Me.TrvActivites.Visible = False
        '
        'frmLiensConstruction
        '
        Me.AcceptButton = Me.cmdSuivant
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.cmdTerminer
        Me.ClientSize = New System.Drawing.Size(603, 388)
        Me.Controls.Add(Me.TrvActivites)
        Me.Controls.Add(Me.LivSuccesseurs)
        Me.Controls.Add(Me.cmdTerminer)
        Me.Controls.Add(Me.cmdSuivant)
        Me.Controls.Add(Me.cmdConstruction)
        Me.Controls.Add(Me.cmdSpecialite)
        Me.Controls.Add(Me.lblActivite)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmLiensConstruction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lier approvisionnement avec Construction"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblActivite As System.Windows.Forms.Label
    Friend WithEvents cmdSpecialite As System.Windows.Forms.Button
    Friend WithEvents cmdConstruction As System.Windows.Forms.Button
    Friend WithEvents cmdSuivant As System.Windows.Forms.Button
    Friend WithEvents cmdTerminer As System.Windows.Forms.Button
    Friend WithEvents LivSuccesseurs As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TrvActivites As TreeView
End Class
