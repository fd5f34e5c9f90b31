<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDateDetat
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
    Friend WithEvents lblTitreDate As System.Windows.Forms.Label
    Friend WithEvents dtpEtat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbOK As System.Windows.Forms.Button
    Friend WithEvents cmbAnnuler As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblTitreDate = New System.Windows.Forms.Label()
        Me.dtpEtat = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbOK = New System.Windows.Forms.Button()
        Me.cmbAnnuler = New System.Windows.Forms.Button()
        Me.spmSemAv = New System.Windows.Forms.NumericUpDown()
        Me.spmSemAp = New System.Windows.Forms.NumericUpDown()
        CType(Me.spmSemAv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spmSemAp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitreDate
        '
        Me.lblTitreDate.AutoSize = True
        Me.lblTitreDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitreDate.Location = New System.Drawing.Point(137, 20)
        Me.lblTitreDate.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblTitreDate.Name = "lblTitreDate"
        Me.lblTitreDate.Size = New System.Drawing.Size(139, 13)
        Me.lblTitreDate.TabIndex = 0
        Me.lblTitreDate.Text = "État du chantier en date du"
        '
        'dtpEtat
        '
        Me.dtpEtat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEtat.Location = New System.Drawing.Point(116, 80)
        Me.dtpEtat.Margin = New System.Windows.Forms.Padding(5)
        Me.dtpEtat.Name = "dtpEtat"
        Me.dtpEtat.Size = New System.Drawing.Size(180, 21)
        Me.dtpEtat.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(111, 138)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(191, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Afficher toutes les activités exécutées"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(154, 174)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "semaines avant la date d'état"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(198, 215)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "et"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(150, 253)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "semaines après la date d'état"
        '
        'cmbOK
        '
        Me.cmbOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOK.Location = New System.Drawing.Point(82, 314)
        Me.cmbOK.Name = "cmbOK"
        Me.cmbOK.Size = New System.Drawing.Size(82, 31)
        Me.cmbOK.TabIndex = 12
        Me.cmbOK.Text = "OK"
        Me.cmbOK.UseVisualStyleBackColor = True
        '
        'cmbAnnuler
        '
        Me.cmbAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbAnnuler.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAnnuler.Location = New System.Drawing.Point(249, 314)
        Me.cmbAnnuler.Name = "cmbAnnuler"
        Me.cmbAnnuler.Size = New System.Drawing.Size(82, 31)
        Me.cmbAnnuler.TabIndex = 13
        Me.cmbAnnuler.Text = "Annuler"
        Me.cmbAnnuler.UseVisualStyleBackColor = True
        '
        'spmSemAv
        '
        Me.spmSemAv.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spmSemAv.Location = New System.Drawing.Point(99, 172)
        Me.spmSemAv.Name = "spmSemAv"
        Me.spmSemAv.Size = New System.Drawing.Size(49, 21)
        Me.spmSemAv.TabIndex = 14
        Me.spmSemAv.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'spmSemAp
        '
        Me.spmSemAp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spmSemAp.Location = New System.Drawing.Point(95, 251)
        Me.spmSemAp.Name = "spmSemAp"
        Me.spmSemAp.Size = New System.Drawing.Size(49, 21)
        Me.spmSemAp.TabIndex = 15
        Me.spmSemAp.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'frmDateDetat
        '
        Me.AcceptButton = Me.cmbOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.cmbAnnuler
        Me.ClientSize = New System.Drawing.Size(413, 372)
        Me.Controls.Add(Me.spmSemAp)
        Me.Controls.Add(Me.spmSemAv)
        Me.Controls.Add(Me.cmbAnnuler)
        Me.Controls.Add(Me.cmbOK)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpEtat)
        Me.Controls.Add(Me.lblTitreDate)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "frmDateDetat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Date de la mise à jour"
        Me.TopMost = True
        CType(Me.spmSemAv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spmSemAp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents spmSemAv As NumericUpDown
    Friend WithEvents spmSemAp As NumericUpDown
#End Region
End Class
