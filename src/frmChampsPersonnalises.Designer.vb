<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChampsPersonnalises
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

    Friend WithEvents TabSettings As System.Windows.Forms.TabControl
    Friend WithEvents TabEntreprise As System.Windows.Forms.TabPage
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents LblLogo As System.Windows.Forms.Label
    Friend WithEvents LblEntreprise As System.Windows.Forms.Label
    Friend WithEvents TabCouriel As System.Windows.Forms.TabPage
    Friend WithEvents LblTxtST As System.Windows.Forms.Label
    Friend WithEvents TabTermes As System.Windows.Forms.TabPage
    Friend WithEvents LblDIT As System.Windows.Forms.Label
    Friend WithEvents TabDelais As System.Windows.Forms.TabPage
    Friend WithEvents LblDelaiODC As System.Windows.Forms.Label
    Friend WithEvents LblAdresse As System.Windows.Forms.Label
    Friend WithEvents LblTxtDA As System.Windows.Forms.Label
    Friend WithEvents LblODC As System.Windows.Forms.Label
    Friend WithEvents LblDelaiDIT As System.Windows.Forms.Label
    Friend WithEvents LblDelaiLivr As System.Windows.Forms.Label
    Friend WithEvents LblDelaiDA As System.Windows.Forms.Label
    Friend WithEvents cmbLogo As System.Windows.Forms.Button
    Friend WithEvents txtLogo As System.Windows.Forms.TextBox
    Friend WithEvents RtbAdresseEntreprise As System.Windows.Forms.RichTextBox
    Friend WithEvents TxtNomEntreprise As System.Windows.Forms.TextBox
    Friend WithEvents FbdTemplatePath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents RtbCourrielTransmission As System.Windows.Forms.RichTextBox
    Friend WithEvents RtbCourielRappelDessins As System.Windows.Forms.RichTextBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents spnLivraison As NumericUpDown
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents spnODC As NumericUpDown
    Friend WithEvents spnDIT As NumericUpDown
    Friend WithEvents spnDA As NumericUpDown
    Friend WithEvents LblDelai As Label
    Friend WithEvents CmbTemplatesPath As Button
    Friend WithEvents txtTemplatePath As TextBox
    Friend WithEvents LblTemplate As Label
    Friend WithEvents CboCompteCourriel As ComboBox
    Friend WithEvents LblCompte As Label
    Friend WithEvents TxtODC As TextBox
    Friend WithEvents TxtDIT As TextBox
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        CmbOK = New System.Windows.Forms.Button()
        CmbAnnuler = New System.Windows.Forms.Button()
        TabSettings = New System.Windows.Forms.TabControl()
        TabEntreprise = New System.Windows.Forms.TabPage()
        CmbTemplatesPath = New System.Windows.Forms.Button()
        txtTemplatePath = New System.Windows.Forms.TextBox()
        LblTemplate = New System.Windows.Forms.Label()
        RtbAdresseEntreprise = New System.Windows.Forms.RichTextBox()
        TxtNomEntreprise = New System.Windows.Forms.TextBox()
        cmbLogo = New System.Windows.Forms.Button()
        txtLogo = New System.Windows.Forms.TextBox()
        LblAdresse = New System.Windows.Forms.Label()
        PicLogo = New System.Windows.Forms.PictureBox()
        LblLogo = New System.Windows.Forms.Label()
        LblEntreprise = New System.Windows.Forms.Label()
        TabCouriel = New System.Windows.Forms.TabPage()
        CboCompteCourriel = New System.Windows.Forms.ComboBox()
        LblCompte = New System.Windows.Forms.Label()
        RtbCourrielTransmission = New System.Windows.Forms.RichTextBox()
        RtbCourielRappelDessins = New System.Windows.Forms.RichTextBox()
        LblTxtDA = New System.Windows.Forms.Label()
        LblTxtST = New System.Windows.Forms.Label()
        TabTermes = New System.Windows.Forms.TabPage()
        TxtODC = New System.Windows.Forms.TextBox()
        TxtDIT = New System.Windows.Forms.TextBox()
        LblODC = New System.Windows.Forms.Label()
        LblDIT = New System.Windows.Forms.Label()
        TabDelais = New System.Windows.Forms.TabPage()
        Label24 = New System.Windows.Forms.Label()
        Label23 = New System.Windows.Forms.Label()
        Label22 = New System.Windows.Forms.Label()
        Label21 = New System.Windows.Forms.Label()
        spnLivraison = New System.Windows.Forms.NumericUpDown()
        spnODC = New System.Windows.Forms.NumericUpDown()
        spnDIT = New System.Windows.Forms.NumericUpDown()
        spnDA = New System.Windows.Forms.NumericUpDown()
        LblDelai = New System.Windows.Forms.Label()
        LblDelaiDIT = New System.Windows.Forms.Label()
        LblDelaiLivr = New System.Windows.Forms.Label()
        LblDelaiDA = New System.Windows.Forms.Label()
        LblDelaiODC = New System.Windows.Forms.Label()
        FbdTemplatePath = New System.Windows.Forms.FolderBrowserDialog()
        FontDialog1 = New System.Windows.Forms.FontDialog()
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        TabSettings.SuspendLayout()
        TabEntreprise.SuspendLayout()
        CType(PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        TabCouriel.SuspendLayout()
        TabTermes.SuspendLayout()
        TabDelais.SuspendLayout()
        CType(spnLivraison, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(spnODC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(spnDIT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(spnDA, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' CmbOK
        ' 
        CmbOK.Location = New System.Drawing.Point(243, 500)
        CmbOK.Name = "CmbOK"
        CmbOK.Size = New System.Drawing.Size(75, 23)
        CmbOK.TabIndex = 23
        CmbOK.Text = "OK"
        CmbOK.UseVisualStyleBackColor = True
        ' 
        ' CmbAnnuler
        ' 
        CmbAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        CmbAnnuler.Location = New System.Drawing.Point(486, 500)
        CmbAnnuler.Name = "CmbAnnuler"
        CmbAnnuler.Size = New System.Drawing.Size(75, 23)
        CmbAnnuler.TabIndex = 24
        CmbAnnuler.Text = "Annuler"
        CmbAnnuler.UseVisualStyleBackColor = True
        ' 
        ' TabSettings
        ' 
        TabSettings.Controls.Add(TabEntreprise)
        TabSettings.Controls.Add(TabCouriel)
        TabSettings.Controls.Add(TabTermes)
        TabSettings.Controls.Add(TabDelais)
        TabSettings.Location = New System.Drawing.Point(12, 12)
        TabSettings.Name = "TabSettings"
        TabSettings.SelectedIndex = 0
        TabSettings.Size = New System.Drawing.Size(712, 468)
        TabSettings.TabIndex = 25
        ' 
        ' TabEntreprise
        ' 
        TabEntreprise.Controls.Add(CmbTemplatesPath)
        TabEntreprise.Controls.Add(txtTemplatePath)
        TabEntreprise.Controls.Add(LblTemplate)
        TabEntreprise.Controls.Add(RtbAdresseEntreprise)
        TabEntreprise.Controls.Add(TxtNomEntreprise)
        TabEntreprise.Controls.Add(cmbLogo)
        TabEntreprise.Controls.Add(txtLogo)
        TabEntreprise.Controls.Add(LblAdresse)
        TabEntreprise.Controls.Add(PicLogo)
        TabEntreprise.Controls.Add(LblLogo)
        TabEntreprise.Controls.Add(LblEntreprise)
        TabEntreprise.Location = New System.Drawing.Point(4, 22)
        TabEntreprise.Name = "TabEntreprise"
        TabEntreprise.Size = New System.Drawing.Size(704, 442)
        TabEntreprise.TabIndex = 7
        TabEntreprise.Text = "Entreprise"
        TabEntreprise.UseVisualStyleBackColor = True
        ' 
        ' CmbTemplatesPath
        ' 
        CmbTemplatesPath.DialogResult = System.Windows.Forms.DialogResult.None
        CmbTemplatesPath.Location = New System.Drawing.Point(521, 293)
        CmbTemplatesPath.Name = "CmbTemplatesPath"
        CmbTemplatesPath.Size = New System.Drawing.Size(75, 23)
        CmbTemplatesPath.TabIndex = 15
        CmbTemplatesPath.Text = "Parcourir"
        CmbTemplatesPath.UseVisualStyleBackColor = True
        ' 
        ' txtTemplatePath
        ' 
        txtTemplatePath.Location = New System.Drawing.Point(38, 293)
        txtTemplatePath.Name = "txtTemplatePath"
        txtTemplatePath.Size = New System.Drawing.Size(457, 20)
        txtTemplatePath.TabIndex = 14
        ' 
        ' LblTemplate
        ' 
        LblTemplate.AutoSize = True
        LblTemplate.Location = New System.Drawing.Point(35, 265)
        LblTemplate.Name = "LblTemplate"
        LblTemplate.Size = New System.Drawing.Size(216, 13)
        LblTemplate.TabIndex = 13
        LblTemplate.Text = "Répertoire qui contient les modèles de projet"
        ' 
        ' RtbAdresseEntreprise
        ' 
        RtbAdresseEntreprise.Location = New System.Drawing.Point(41, 171)
        RtbAdresseEntreprise.Name = "RtbAdresseEntreprise"
        RtbAdresseEntreprise.Size = New System.Drawing.Size(454, 73)
        RtbAdresseEntreprise.TabIndex = 9
        RtbAdresseEntreprise.Text = ""
        ' 
        ' TxtNomEntreprise
        ' 
        TxtNomEntreprise.Location = New System.Drawing.Point(41, 113)
        TxtNomEntreprise.Name = "TxtNomEntreprise"
        TxtNomEntreprise.Size = New System.Drawing.Size(454, 20)
        TxtNomEntreprise.TabIndex = 8
        ' 
        ' cmbLogo
        ' 
        cmbLogo.Location = New System.Drawing.Point(406, 44)
        cmbLogo.Name = "cmbLogo"
        cmbLogo.Size = New System.Drawing.Size(75, 23)
        cmbLogo.TabIndex = 7
        cmbLogo.Text = "Parcourir"
        cmbLogo.UseVisualStyleBackColor = True
        ' 
        ' txtLogo
        ' 
        txtLogo.Location = New System.Drawing.Point(41, 47)
        txtLogo.Name = "txtLogo"
        txtLogo.Size = New System.Drawing.Size(348, 20)
        txtLogo.TabIndex = 6
        ' 
        ' LblAdresse
        ' 
        LblAdresse.AutoSize = True
        LblAdresse.Location = New System.Drawing.Point(38, 149)
        LblAdresse.Name = "LblAdresse"
        LblAdresse.Size = New System.Drawing.Size(113, 13)
        LblAdresse.TabIndex = 5
        LblAdresse.Text = "Adresse de l'entreprise"
        ' 
        ' PicLogo
        ' 
        PicLogo.Location = New System.Drawing.Point(521, 22)
        PicLogo.Name = "PicLogo"
        PicLogo.Size = New System.Drawing.Size(157, 150)
        PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PicLogo.TabIndex = 4
        PicLogo.TabStop = False
        ' 
        ' LblLogo
        ' 
        LblLogo.AutoSize = True
        LblLogo.Location = New System.Drawing.Point(102, 22)
        LblLogo.Name = "LblLogo"
        LblLogo.Size = New System.Drawing.Size(191, 13)
        LblLogo.TabIndex = 2
        LblLogo.Text = "Fichier contenant le logo de l'entreprise"
        ' 
        ' LblEntreprise
        ' 
        LblEntreprise.AutoSize = True
        LblEntreprise.Location = New System.Drawing.Point(38, 97)
        LblEntreprise.Name = "LblEntreprise"
        LblEntreprise.Size = New System.Drawing.Size(97, 13)
        LblEntreprise.TabIndex = 3
        LblEntreprise.Text = "Nom de l'entreprise"
        ' 
        ' TabCouriel
        ' 
        TabCouriel.Controls.Add(CboCompteCourriel)
        TabCouriel.Controls.Add(LblCompte)
        TabCouriel.Controls.Add(RtbCourrielTransmission)
        TabCouriel.Controls.Add(RtbCourielRappelDessins)
        TabCouriel.Controls.Add(LblTxtDA)
        TabCouriel.Controls.Add(LblTxtST)
        TabCouriel.Location = New System.Drawing.Point(4, 22)
        TabCouriel.Name = "TabCouriel"
        TabCouriel.Size = New System.Drawing.Size(704, 442)
        TabCouriel.TabIndex = 3
        TabCouriel.Text = "Courriel"
        TabCouriel.UseVisualStyleBackColor = True
        ' 
        ' CboCompteCourriel
        ' 
        CboCompteCourriel.FormattingEnabled = True
        CboCompteCourriel.Location = New System.Drawing.Point(187, 40)
        CboCompteCourriel.Name = "CboCompteCourriel"
        CboCompteCourriel.Size = New System.Drawing.Size(330, 21)
        CboCompteCourriel.TabIndex = 12
        ' 
        ' LblCompte
        ' 
        LblCompte.AutoSize = True
        LblCompte.Location = New System.Drawing.Point(30, 40)
        LblCompte.Name = "LblCompte"
        LblCompte.Size = New System.Drawing.Size(121, 13)
        LblCompte.TabIndex = 11
        LblCompte.Text = "Compte courriel à utiliser"
        ' 
        ' RtbCourrielTransmission
        ' 
        RtbCourrielTransmission.Location = New System.Drawing.Point(25, 111)
        RtbCourrielTransmission.Name = "RtbCourrielTransmission"
        RtbCourrielTransmission.Size = New System.Drawing.Size(597, 104)
        RtbCourrielTransmission.TabIndex = 4
        RtbCourrielTransmission.Text = ""
        ' 
        ' RtbCourielRappelDessins
        ' 
        RtbCourielRappelDessins.Location = New System.Drawing.Point(25, 234)
        RtbCourielRappelDessins.Name = "RtbCourielRappelDessins"
        RtbCourielRappelDessins.Size = New System.Drawing.Size(600, 118)
        RtbCourielRappelDessins.TabIndex = 3
        RtbCourielRappelDessins.Text = ""
        ' 
        ' LblTxtDA
        ' 
        LblTxtDA.AutoSize = True
        LblTxtDA.Location = New System.Drawing.Point(37, 218)
        LblTxtDA.Name = "LblTxtDA"
        LblTxtDA.Size = New System.Drawing.Size(230, 13)
        LblTxtDA.TabIndex = 2
        LblTxtDA.Text = "Texte pour rappel de remise de dessins d'atelier"
        ' 
        ' LblTxtST
        ' 
        LblTxtST.AutoSize = True
        LblTxtST.Location = New System.Drawing.Point(46, 95)
        LblTxtST.Name = "LblTxtST"
        LblTxtST.Size = New System.Drawing.Size(287, 13)
        LblTxtST.TabIndex = 0
        LblTxtST.Text = "Texte pour la transmission de l'échéancier aux sous-tratants"
        ' 
        ' TabTermes
        ' 
        TabTermes.Controls.Add(TxtODC)
        TabTermes.Controls.Add(TxtDIT)
        TabTermes.Controls.Add(LblODC)
        TabTermes.Controls.Add(LblDIT)
        TabTermes.Location = New System.Drawing.Point(4, 22)
        TabTermes.Name = "TabTermes"
        TabTermes.Size = New System.Drawing.Size(704, 442)
        TabTermes.TabIndex = 5
        TabTermes.Text = "Terminologie"
        TabTermes.UseVisualStyleBackColor = True
        ' 
        ' TxtODC
        ' 
        TxtODC.Location = New System.Drawing.Point(338, 99)
        TxtODC.Name = "TxtODC"
        TxtODC.Size = New System.Drawing.Size(133, 20)
        TxtODC.TabIndex = 12
        ' 
        ' TxtDIT
        ' 
        TxtDIT.Location = New System.Drawing.Point(338, 33)
        TxtDIT.Name = "TxtDIT"
        TxtDIT.Size = New System.Drawing.Size(133, 20)
        TxtDIT.TabIndex = 11
        ' 
        ' LblODC
        ' 
        LblODC.AutoSize = True
        LblODC.Location = New System.Drawing.Point(24, 99)
        LblODC.Name = "LblODC"
        LblODC.Size = New System.Drawing.Size(259, 13)
        LblODC.TabIndex = 10
        LblODC.Text = "Abréviation à utiliser pour les changements au contrat"
        ' 
        ' LblDIT
        ' 
        LblDIT.AutoSize = True
        LblDIT.Location = New System.Drawing.Point(29, 33)
        LblDIT.Name = "LblDIT"
        LblDIT.Size = New System.Drawing.Size(216, 13)
        LblDIT.TabIndex = 0
        LblDIT.Text = "Nom à utiliser pour les questions techniques "
        ' 
        ' TabDelais
        ' 
        TabDelais.Controls.Add(Label24)
        TabDelais.Controls.Add(Label23)
        TabDelais.Controls.Add(Label22)
        TabDelais.Controls.Add(Label21)
        TabDelais.Controls.Add(spnLivraison)
        TabDelais.Controls.Add(spnODC)
        TabDelais.Controls.Add(spnDIT)
        TabDelais.Controls.Add(spnDA)
        TabDelais.Controls.Add(LblDelai)
        TabDelais.Controls.Add(LblDelaiDIT)
        TabDelais.Controls.Add(LblDelaiLivr)
        TabDelais.Controls.Add(LblDelaiDA)
        TabDelais.Controls.Add(LblDelaiODC)
        TabDelais.Location = New System.Drawing.Point(4, 22)
        TabDelais.Name = "TabDelais"
        TabDelais.Size = New System.Drawing.Size(704, 442)
        TabDelais.TabIndex = 6
        TabDelais.Text = "Délais "
        TabDelais.UseVisualStyleBackColor = True
        ' 
        ' Label24
        ' 
        Label24.AutoSize = True
        Label24.Location = New System.Drawing.Point(491, 162)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(32, 13)
        Label24.TabIndex = 22
        Label24.Text = "Jours"
        ' 
        ' Label23
        ' 
        Label23.AutoSize = True
        Label23.Location = New System.Drawing.Point(265, 130)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(32, 13)
        Label23.TabIndex = 21
        Label23.Text = "Jours"
        ' 
        ' Label22
        ' 
        Label22.AutoSize = True
        Label22.Location = New System.Drawing.Point(265, 104)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(32, 13)
        Label22.TabIndex = 20
        Label22.Text = "Jours"
        ' 
        ' Label21
        ' 
        Label21.AutoSize = True
        Label21.Location = New System.Drawing.Point(265, 78)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(32, 13)
        Label21.TabIndex = 19
        Label21.Text = "Jours"
        ' 
        ' spnLivraison
        ' 
        spnLivraison.AutoSize = True
        spnLivraison.Location = New System.Drawing.Point(449, 160)
        spnLivraison.Name = "spnLivraison"
        spnLivraison.Size = New System.Drawing.Size(41, 20)
        spnLivraison.TabIndex = 18
        ToolTip1.SetToolTip(spnLivraison, "Tool tip Tampon")
        ' 
        ' spnODC
        ' 
        spnODC.AutoSize = True
        spnODC.Location = New System.Drawing.Point(210, 123)
        spnODC.Name = "spnODC"
        spnODC.Size = New System.Drawing.Size(41, 20)
        spnODC.TabIndex = 17
        ToolTip1.SetToolTip(spnODC, "ODC")
        ' 
        ' spnDIT
        ' 
        spnDIT.AutoSize = True
        spnDIT.Location = New System.Drawing.Point(210, 97)
        spnDIT.Name = "spnDIT"
        spnDIT.Size = New System.Drawing.Size(41, 20)
        spnDIT.TabIndex = 16
        ToolTip1.SetToolTip(spnDIT, "DIT")
        ' 
        ' spnDA
        ' 
        spnDA.AutoSize = True
        spnDA.Location = New System.Drawing.Point(210, 71)
        spnDA.Name = "spnDA"
        spnDA.Size = New System.Drawing.Size(41, 20)
        spnDA.TabIndex = 15
        ToolTip1.SetToolTip(spnDA, "dfgafgfg")
        ' 
        ' LblDelai
        ' 
        LblDelai.AutoSize = True
        LblDelai.Location = New System.Drawing.Point(55, 34)
        LblDelai.Name = "LblDelai"
        LblDelai.Size = New System.Drawing.Size(352, 13)
        LblDelai.TabIndex = 14
        LblDelai.Text = "Délais à utilisr pour allumer la lumière jaune  dans les affichages suivants :"
        ' 
        ' LblDelaiDIT
        ' 
        LblDelaiDIT.AutoSize = True
        LblDelaiDIT.Location = New System.Drawing.Point(51, 104)
        LblDelaiDIT.Name = "LblDelaiDIT"
        LblDelaiDIT.Size = New System.Drawing.Size(109, 13)
        LblDelaiDIT.TabIndex = 13
        LblDelaiDIT.Text = "Questions techniques"
        ' 
        ' LblDelaiLivr
        ' 
        LblDelaiLivr.AutoSize = True
        LblDelaiLivr.Location = New System.Drawing.Point(51, 162)
        LblDelaiLivr.Name = "LblDelaiLivr"
        LblDelaiLivr.Size = New System.Drawing.Size(383, 13)
        LblDelaiLivr.TabIndex = 12
        LblDelaiLivr.Text = "Tampon à prévoir entre la livraison des matériaux et leur installation au chantier. "
        ' 
        ' LblDelaiDA
        ' 
        LblDelaiDA.AutoSize = True
        LblDelaiDA.Location = New System.Drawing.Point(51, 78)
        LblDelaiDA.Name = "LblDelaiDA"
        LblDelaiDA.Size = New System.Drawing.Size(83, 13)
        LblDelaiDA.TabIndex = 11
        LblDelaiDA.Text = "Dessins d'atelier"
        ' 
        ' LblDelaiODC
        ' 
        LblDelaiODC.AutoSize = True
        LblDelaiODC.Location = New System.Drawing.Point(51, 130)
        LblDelaiODC.Name = "LblDelaiODC"
        LblDelaiODC.Size = New System.Drawing.Size(115, 13)
        LblDelaiODC.TabIndex = 10
        LblDelaiODC.Text = "Ordre de changements"
        ToolTip1.SetToolTip(LblDelaiODC, "tooltipODC")
        ' 
        ' FbdTemplatePath
        ' 
        FbdTemplatePath.Description = "Choisr un répertoire pour les modèles"
        FbdTemplatePath.RootFolder = System.Environment.SpecialFolder.ApplicationData
        ' 
        ' OpenFileDialog1
        ' 
        OpenFileDialog1.FileName = "OpenFileDialog1"
        ' 
        ' frmChampsPersonnalises
        ' 
        AcceptButton = CmbOK
        AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        CancelButton = CmbAnnuler
        ClientSize = New System.Drawing.Size(736, 535)
        Controls.Add(TabSettings)
        Controls.Add(CmbAnnuler)
        Controls.Add(CmbOK)
        Name = "frmChampsPersonnalises"
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Text = "Paramètres"
        TopMost = True
        TabSettings.ResumeLayout(False)
        TabEntreprise.ResumeLayout(False)
        TabEntreprise.PerformLayout()
        CType(PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        TabCouriel.ResumeLayout(False)
        TabCouriel.PerformLayout()
        TabTermes.ResumeLayout(False)
        TabTermes.PerformLayout()
        TabDelais.ResumeLayout(False)
        TabDelais.PerformLayout()
        CType(spnLivraison, System.ComponentModel.ISupportInitialize).EndInit()
        CType(spnODC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(spnDIT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(spnDA, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents CmbOK As Button
    Friend WithEvents CmbAnnuler As Button
End Class
