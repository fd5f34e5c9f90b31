<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdessins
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSection = New System.Windows.Forms.TextBox()
        Me.txtNomDessin = New System.Windows.Forms.TextBox()
        Me.txtNoDessin = New System.Windows.Forms.TextBox()
        Me.cobSpecialite = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cobApprobation = New System.Windows.Forms.ComboBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.chkFiche = New System.Windows.Forms.CheckBox()
        Me.chkEchantillon = New System.Windows.Forms.CheckBox()
        Me.chkDessin = New System.Windows.Forms.CheckBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbljoursfab = New System.Windows.Forms.Label()
        Me.txtDureeFab = New System.Windows.Forms.TextBox()
        Me.txtDureePrep = New System.Windows.Forms.TextBox()
        Me.lblFab = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdSpecialite = New System.Windows.Forms.Button()
        Me.cmdTous = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnnuler = New System.Windows.Forms.Button()
        Me.livActivites = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.TrvActivites = New System.Windows.Forms.TreeView()
        Me.Frame2.SuspendLayout
        Me.Frame3.SuspendLayout
        Me.SuspendLayout
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(289, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "No Dessins:"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(13, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nom du dessins:"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(16, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sous-traitant:"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(610, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Successeur (s)"
        '
        'txtSection
        '
        Me.txtSection.Location = New System.Drawing.Point(115, 43)
        Me.txtSection.Name = "txtSection"
        Me.txtSection.Size = New System.Drawing.Size(153, 20)
        Me.txtSection.TabIndex = 5
        '
        'txtNomDessin
        '
        Me.txtNomDessin.Location = New System.Drawing.Point(115, 81)
        Me.txtNomDessin.Name = "txtNomDessin"
        Me.txtNomDessin.Size = New System.Drawing.Size(356, 20)
        Me.txtNomDessin.TabIndex = 6
        '
        'txtNoDessin
        '
        Me.txtNoDessin.Location = New System.Drawing.Point(359, 42)
        Me.txtNoDessin.Name = "txtNoDessin"
        Me.txtNoDessin.Size = New System.Drawing.Size(112, 20)
        Me.txtNoDessin.TabIndex = 7
        '
        'cobSpecialite
        '
        Me.cobSpecialite.FormattingEnabled = true
        Me.cobSpecialite.Location = New System.Drawing.Point(115, 117)
        Me.cobSpecialite.Name = "cobSpecialite"
        Me.cobSpecialite.Size = New System.Drawing.Size(163, 21)
        Me.cobSpecialite.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(19, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Approbation par:"
        '
        'cobApprobation
        '
        Me.cobApprobation.FormattingEnabled = true
        Me.cobApprobation.Location = New System.Drawing.Point(115, 151)
        Me.cobApprobation.Name = "cobApprobation"
        Me.cobApprobation.Size = New System.Drawing.Size(163, 21)
        Me.cobApprobation.TabIndex = 10
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.chkFiche)
        Me.Frame2.Controls.Add(Me.chkEchantillon)
        Me.Frame2.Controls.Add(Me.chkDessin)
        Me.Frame2.Location = New System.Drawing.Point(22, 221)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(200, 100)
        Me.Frame2.TabIndex = 12
        Me.Frame2.TabStop = false
        Me.Frame2.Text = "Prévoir pour cet item"
        '
        'chkFiche
        '
        Me.chkFiche.AutoSize = true
        Me.chkFiche.Location = New System.Drawing.Point(7, 68)
        Me.chkFiche.Name = "chkFiche"
        Me.chkFiche.Size = New System.Drawing.Size(128, 17)
        Me.chkFiche.TabIndex = 2
        Me.chkFiche.Text = "Fiche(s) Technique(s)"
        Me.chkFiche.UseVisualStyleBackColor = true
        '
        'chkEchantillon
        '
        Me.chkEchantillon.AutoSize = true
        Me.chkEchantillon.Location = New System.Drawing.Point(7, 44)
        Me.chkEchantillon.Name = "chkEchantillon"
        Me.chkEchantillon.Size = New System.Drawing.Size(89, 17)
        Me.chkEchantillon.TabIndex = 1
        Me.chkEchantillon.Text = "Échantillon(s)"
        Me.chkEchantillon.UseVisualStyleBackColor = true
        '
        'chkDessin
        '
        Me.chkDessin.AutoSize = true
        Me.chkDessin.Location = New System.Drawing.Point(7, 20)
        Me.chkDessin.Name = "chkDessin"
        Me.chkDessin.Size = New System.Drawing.Size(108, 17)
        Me.chkDessin.TabIndex = 0
        Me.chkDessin.Text = "Dessin(s) d'atelier"
        Me.chkDessin.UseVisualStyleBackColor = true
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.lbljoursfab)
        Me.Frame3.Controls.Add(Me.txtDureeFab)
        Me.Frame3.Controls.Add(Me.txtDureePrep)
        Me.Frame3.Controls.Add(Me.lblFab)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Location = New System.Drawing.Point(305, 221)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(166, 100)
        Me.Frame3.TabIndex = 13
        Me.Frame3.TabStop = false
        Me.Frame3.Text = "Durée à prévoir"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(122, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "jours"
        '
        'lbljoursfab
        '
        Me.lbljoursfab.AutoSize = true
        Me.lbljoursfab.Location = New System.Drawing.Point(123, 68)
        Me.lbljoursfab.Name = "lbljoursfab"
        Me.lbljoursfab.Size = New System.Drawing.Size(29, 13)
        Me.lbljoursfab.TabIndex = 4
        Me.lbljoursfab.Text = "jours"
        '
        'txtDureeFab
        '
        Me.txtDureeFab.Location = New System.Drawing.Point(87, 65)
        Me.txtDureeFab.Name = "txtDureeFab"
        Me.txtDureeFab.Size = New System.Drawing.Size(29, 20)
        Me.txtDureeFab.TabIndex = 3
        '
        'txtDureePrep
        '
        Me.txtDureePrep.Location = New System.Drawing.Point(87, 27)
        Me.txtDureePrep.Name = "txtDureePrep"
        Me.txtDureePrep.Size = New System.Drawing.Size(29, 20)
        Me.txtDureePrep.TabIndex = 2
        '
        'lblFab
        '
        Me.lblFab.AutoSize = true
        Me.lblFab.Location = New System.Drawing.Point(6, 72)
        Me.lblFab.Name = "lblFab"
        Me.lblFab.Size = New System.Drawing.Size(59, 13)
        Me.lblFab.TabIndex = 1
        Me.lblFab.Text = "Fabrication"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(6, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Préparation"
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Location = New System.Drawing.Point(13, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Section du devis:"
        '
        'cmdSpecialite
        '
        Me.cmdSpecialite.Location = New System.Drawing.Point(532, 293)
        Me.cmdSpecialite.Name = "cmdSpecialite"
        Me.cmdSpecialite.Size = New System.Drawing.Size(155, 23)
        Me.cmdSpecialite.TabIndex = 16
        Me.cmdSpecialite.UseVisualStyleBackColor = true
        '
        'cmdTous
        '
        Me.cmdTous.Location = New System.Drawing.Point(721, 293)
        Me.cmdTous.Name = "cmdTous"
        Me.cmdTous.Size = New System.Drawing.Size(75, 23)
        Me.cmdTous.TabIndex = 17
        Me.cmdTous.Text = "Tous"
        Me.cmdTous.UseVisualStyleBackColor = true
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(254, 366)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 18
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = true
        '
        'cmdAnnuler
        '
        Me.cmdAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnuler.Location = New System.Drawing.Point(518, 366)
        Me.cmdAnnuler.Name = "cmdAnnuler"
        Me.cmdAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnuler.TabIndex = 19
        Me.cmdAnnuler.Text = "Annuler"
        Me.cmdAnnuler.UseVisualStyleBackColor = true
        '
        'livActivites
        '
        Me.livActivites.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.livActivites.FullRowSelect = true
        Me.livActivites.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.livActivites.HideSelection = false
        Me.livActivites.Location = New System.Drawing.Point(499, 70)
        Me.livActivites.Name = "livActivites"
        Me.livActivites.Size = New System.Drawing.Size(309, 204)
        Me.livActivites.TabIndex = 20
        Me.livActivites.UseCompatibleStateImageBehavior = false
        Me.livActivites.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 260
        '
        'TrvActivites
        '
        Me.TrvActivites.CheckBoxes = true
        Me.TrvActivites.Location = New System.Drawing.Point(499, 70)
        Me.TrvActivites.Name = "TrvActivites"
        Me.TrvActivites.Size = New System.Drawing.Size(309, 204)
        Me.TrvActivites.TabIndex = 21
        '
        'frmdessins
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.cmdAnnuler
        Me.ClientSize = New System.Drawing.Size(846, 413)
        Me.Controls.Add(Me.TrvActivites)
        Me.Controls.Add(Me.livActivites)
        Me.Controls.Add(Me.cmdAnnuler)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdTous)
        Me.Controls.Add(Me.cmdSpecialite)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cobApprobation)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cobSpecialite)
        Me.Controls.Add(Me.txtNoDessin)
        Me.Controls.Add(Me.txtNomDessin)
        Me.Controls.Add(Me.txtSection)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmdessins"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nouveau dessin d'atelier"
        Me.TopMost = true
        Me.Frame2.ResumeLayout(false)
        Me.Frame2.PerformLayout
        Me.Frame3.ResumeLayout(false)
        Me.Frame3.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtSection As TextBox
    Friend WithEvents txtNomDessin As TextBox
    Friend WithEvents txtNoDessin As TextBox
    Friend WithEvents cobSpecialite As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cobApprobation As ComboBox
    Friend WithEvents Frame2 As GroupBox
    Friend WithEvents chkFiche As CheckBox
    Friend WithEvents chkEchantillon As CheckBox
    Friend WithEvents chkDessin As CheckBox
    Friend WithEvents Frame3 As GroupBox
    Friend WithEvents Label9 As Label
    Friend WithEvents lbljoursfab As Label
    Friend WithEvents txtDureeFab As TextBox
    Friend WithEvents txtDureePrep As TextBox
    Friend WithEvents lblFab As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents cmdSpecialite As Button
    Friend WithEvents cmdTous As Button
    Friend WithEvents cmdOK As Button
    Friend WithEvents cmdAnnuler As Button
    Friend WithEvents livActivites As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents TrvActivites As TreeView
End Class
