<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDIT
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
        Me.txtDITNo = New System.Windows.Forms.TextBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.DTPEmis = New System.Windows.Forms.DateTimePicker()
        Me.cobCons = New System.Windows.Forms.ComboBox()
        Me.cmbOK = New System.Windows.Forms.Button()
        Me.cmbAnnuler = New System.Windows.Forms.Button()
        Me.LivActivites = New System.Windows.Forms.ListView()
        Me.ID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Nom = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TrvActivites = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(76, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "No:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(76, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Description:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(76, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Date émise:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(76, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Consultant:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(76, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(186, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Activité(s) retardées(s) par cette DIT"
        '
        'txtDITNo
        '
        Me.txtDITNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDITNo.Location = New System.Drawing.Point(178, 8)
        Me.txtDITNo.Name = "txtDITNo"
        Me.txtDITNo.Size = New System.Drawing.Size(54, 21)
        Me.txtDITNo.TabIndex = 5
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.Location = New System.Drawing.Point(178, 35)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(278, 21)
        Me.txtDescription.TabIndex = 6
        '
        'DTPEmis
        '
        Me.DTPEmis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPEmis.Location = New System.Drawing.Point(178, 68)
        Me.DTPEmis.Name = "DTPEmis"
        Me.DTPEmis.Size = New System.Drawing.Size(170, 21)
        Me.DTPEmis.TabIndex = 7
        '
        'cobCons
        '
        Me.cobCons.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cobCons.FormattingEnabled = True
        Me.cobCons.Location = New System.Drawing.Point(178, 97)
        Me.cobCons.Name = "cobCons"
        Me.cobCons.Size = New System.Drawing.Size(278, 21)
        Me.cobCons.TabIndex = 8
        '
        'cmbOK
        '
        Me.cmbOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOK.Location = New System.Drawing.Point(97, 422)
        Me.cmbOK.Name = "cmbOK"
        Me.cmbOK.Size = New System.Drawing.Size(75, 23)
        Me.cmbOK.TabIndex = 10
        Me.cmbOK.Text = "OK"
        Me.cmbOK.UseVisualStyleBackColor = True
        '
        'cmbAnnuler
        '
        Me.cmbAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbAnnuler.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAnnuler.Location = New System.Drawing.Point(319, 422)
        Me.cmbAnnuler.Name = "cmbAnnuler"
        Me.cmbAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmbAnnuler.TabIndex = 11
        Me.cmbAnnuler.Text = "Annuler"
        Me.cmbAnnuler.UseVisualStyleBackColor = True
        '
        'LivActivites
        '
        Me.LivActivites.CheckBoxes = True
        Me.LivActivites.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Nom})
        Me.LivActivites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LivActivites.FullRowSelect = True
        Me.LivActivites.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LivActivites.HideSelection = False
        Me.LivActivites.Location = New System.Drawing.Point(2, 403)
        Me.LivActivites.Name = "LivActivites"
        Me.LivActivites.Size = New System.Drawing.Size(44, 42)
        Me.LivActivites.TabIndex = 13
        Me.LivActivites.UseCompatibleStateImageBehavior = False
        Me.LivActivites.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        Me.ID.Text = ""
        Me.ID.Width = 50
        '
        'Nom
        '
        Me.Nom.Text = ""
        Me.Nom.Width = 399
        '
        'TrvActivites
        '
        Me.TrvActivites.CheckBoxes = True
        Me.TrvActivites.LabelEdit = True
        Me.TrvActivites.Location = New System.Drawing.Point(61, 166)
        Me.TrvActivites.Name = "TrvActivites"
        Me.TrvActivites.Size = New System.Drawing.Size(353, 237)
        Me.TrvActivites.TabIndex = 14
        '
        'frmDIT
        '
        Me.AcceptButton = Me.cmbOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.cmbAnnuler
        Me.ClientSize = New System.Drawing.Size(491, 457)
        Me.Controls.Add(Me.TrvActivites)
        Me.Controls.Add(Me.LivActivites)
        Me.Controls.Add(Me.cmbAnnuler)
        Me.Controls.Add(Me.cmbOK)
        Me.Controls.Add(Me.cobCons)
        Me.Controls.Add(Me.DTPEmis)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.txtDITNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmDIT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ajouter une DIT"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtDITNo As TextBox
    Friend WithEvents txtDescription As TextBox
    Friend WithEvents DTPEmis As DateTimePicker
    Friend WithEvents cobCons As ComboBox
    Friend WithEvents cmbOK As Button
    Friend WithEvents cmbAnnuler As Button
    Friend WithEvents LivActivites As ListView
    Friend WithEvents ID As ColumnHeader
    Friend WithEvents Nom As ColumnHeader
    Friend WithEvents TrvActivites As TreeView
End Class
