' Settings dialog for the add-in. On load it shows localized captions from Langues, lists the mail
' accounts of a new MAPI session, and fills its fields from My.Settings, the MS Project
' PersonalTemplates registry value and Langues. Most controls write their value into My.Settings,
' or the registry for the templates path, from their change handlers, so edits are stored in
' memory before OK. OK saves them and, unless the last task has TypeActID 5 or 6, renames the DIT
' and ODC items in Langues, the project properties, the ribbon and the views. Cancel only hides
' the form.
Imports MSP = Microsoft.Office.Tools


Friend Class frmChampsPersonnalises

    Private Sub frmChampsPersonnalises_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Langues.CaptFrmChampspersonnalises
        Me.TabEntreprise.Text = Langues.frmCPTabEntreprise
        Me.TabCouriel.Text = Langues.frmCPTabCouriel
        Me.TabTermes.Text = Langues.frmCPTAbTermes
        Me.TabDelais.Text = Langues.frmCPTabDelais
        Me.TabSettings.Text = Langues.FrmCPTabSettings

        Me.LblEntreprise.Text = Langues.LblEntreprisefrmChampsPers
        Me.LblAdresse.Text = Langues.LblAdressefrmchampspers
        Me.LblTemplate.Text = Langues.LblTemplatefrmChampsPers
        Me.LblLogo.Text = Langues.LblLogofrmChampsPers
        Me.LblCompte.Text = Langues.LblComptefrmChampsPers

        Me.LblTxtST.Text = Langues.LblTxtSTfrmChampsPers
        Me.LblTxtDA.Text = Langues.LblTxtDAfrmChampsPers
        Me.LblDIT.Text = Langues.LblDITfrmChampsPers
        Me.LblODC.Text = Langues.LblODCfrmChampsPers
        Me.LblDelai.Text = Langues.LblDelaifrmChampsPers
        Me.LblDelaiDA.Text = Langues.LblDelaiDAfrmChampsPers
        Me.LblDelaiDIT.Text = Langues.LblDelaiDITfrmChampsPers
        Me.LblDelaiODC.Text = Langues.LblDelaiODCfrmChampsPers
        Me.LblDelaiLivr.Text = Langues.LblDelaiLivrfrmChampsPers
        Me.Label21.Text = Langues.strJours
        Me.Label22.Text = Langues.strJours
        Me.Label23.Text = Langues.strJours
        Me.Label24.Text = Langues.strJours

        Me.CboCompteCourriel.Items.Clear()
        ' A new session is created on each load and replaces whatever Courrielmapi.Session held
        ' before.
        Courrielmapi.Session = vbMAPI_Globals.vbMAPI_Init.NewSession()
        Courrielmapi.Session.LogOn("", "", True, True, 0, False)
        For Each acc As Object In Courrielmapi.Session.Accounts
            Me.CboCompteCourriel.Items.Add(acc.Name)
        Next
        ' The account stored in the settings is preselected, else the first account.
        Me.CboCompteCourriel.Text = If(Me.CboCompteCourriel.Items.Contains(My.Settings.CompteCourriel), My.Settings.CompteCourriel, Courrielmapi.Session.Accounts(1).Name)
        Me.CmbAnnuler.Text = Langues.strAnnuler
        Me.cmbLogo.Text = Langues.strParcourir
        Me.CmbTemplatesPath.Text = Langues.strParcourir

        ' These start from the current names in Langues, and CmbOK_Click compares them with the
        ' same values to tell whether the user renamed them.
        Me.TxtDIT.Text = Langues.NomDIT
        Me.TxtODC.Text = Langues.NomODC

        Me.TxtNomEntreprise.Text = My.Settings.NomEntreprise
        Me.RtbAdresseEntreprise.Text = My.Settings.AdresseEntreprise

        ' A missing key or value gives Nothing, shown as an empty box. If this assignment changes
        ' the text, it raises txtTemplatePath_TextChanged, which writes the same value back to the
        ' registry.
        Me.txtTemplatePath.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\MS Project\Options\Save", "PersonalTemplates", Nothing))
        Me.txtLogo.Text = My.Settings.LogoFileName
        Me.PicLogo.ImageLocation = Me.txtLogo.Text


        ' An empty or missing saved transmission text falls back to the default text. Its
        ' TextChanged handler then copies the text shown into My.Settings.TexteCourriel.
        Me.RtbCourrielTransmission.Text = If(String.IsNullOrEmpty(My.Settings.TexteCourriel), Langues.textefrmTexteCourriel, My.Settings.TexteCourriel)

        ' If this assignment changes the text, it raises RtbCourielRappelDessins_TextChanged. That
        ' handler stores the shown text, so a fallback default becomes the saved reminder text.
        If String.IsNullOrEmpty(My.Settings.TexteRappelDessins) Then
            Me.RtbCourielRappelDessins.Text = Langues.frmChampsPersonnalisésRappelDessins
        Else
            Me.RtbCourielRappelDessins.Text = My.Settings.TexteRappelDessins
        End If

        ' If an assignment changes a value, it raises that spinner's ValueChanged handler, which
        ' writes the same delay back to My.Settings.
        Me.spnDA.Value = My.Settings.DelaiDessins
        Me.spnDIT.Value = My.Settings.DelaiDIT
        Me.spnODC.Value = My.Settings.DelaiODC
        Me.spnLivraison.Value = My.Settings.DelaiLivraison

    End Sub

    ''' <summary>
    ''' Hiding undoes nothing: the values the change handlers wrote stay in My.Settings in memory,
    ''' and the templates path is already in the registry.
    ''' </summary>
    Private Sub CmbAnnuler_Click(sender As Object, e As EventArgs) Handles CmbAnnuler.Click
        Me.Hide()
    End Sub

    Private Sub CmbOK_Click(sender As Object, e As EventArgs) Handles CmbOK.Click
        ' A name is stored only when it differs from the current Langues name. For example,
        ' leaving TxtDIT as loaded keeps My.Settings.NomDIT as it was.
        If Me.TxtDIT.Text <> Langues.NomDIT Then
            My.Settings.NomDIT = Me.TxtDIT.Text
            My.Settings.Save()
        End If
        If Me.TxtODC.Text <> Langues.NomODC Then
            My.Settings.NomODC = Me.TxtODC.Text
            My.Settings.Save()
        End If
        ' This unconditional Save also persists the values the change handlers wrote, such as the
        ' delays, texts, logo and mail account.
        My.Settings.Save()


        ' When the last task's TypeActID field is 5 or 6, only a message is shown and none of the
        ' renaming below runs, whatever the user answers. A project with no task, or whose last row
        ' is blank, is renamed.
        Dim Derniere As Microsoft.Office.Interop.MSProject.Task = If(MsApp.ActiveProject.Tasks.Count > 0, MsApp.ActiveProject.Tasks.Item(MsApp.ActiveProject.Tasks.Count), Nothing)
        If Derniere IsNot Nothing AndAlso (Derniere.GetField(TypeActID) = 6 Or Derniere.GetField(TypeActID) = 5) Then
            MsgBox(Langues.frmCPTMsgFin, MsgBoxStyle.OkCancel)
        Else
            ' The old names are kept before Langues is overwritten so that Replace can find them
            ' in the ribbon texts. With old name "A", new name "B" and a label "Inscrire A", the
            ' label becomes "Inscrire B". A text without "A" is left unchanged.
            Dim oldDIT As String = Langues.NomDIT
            Dim oldODC As String = Langues.NomODC
            Langues.NomDIT = Me.TxtDIT.Text
            Langues.NomODC = Me.TxtODC.Text

            ' The new names go into the project's DIT and ODC custom document properties, which
            ' are saved with the project file.
            Dim dp As Microsoft.Office.Core.DocumentProperties = MsApp.ActiveProject.CustomDocumentProperties
            dp.Item("DIT").Value = Langues.NomDIT
            dp.Item("ODC").Value = Langues.NomODC


            Globals.Ribbons.RubanConstruction.InscrireDIT.Label = Replace(Langues.InscrireDITLabel, oldDIT, Langues.NomDIT)
            Globals.Ribbons.RubanConstruction.InscrireDIT.ScreenTip = Replace(Langues.InscrireDITScreenTip, oldDIT, Langues.NomDIT)
            Globals.Ribbons.RubanConstruction.InscrireDIT.SuperTip = Replace(Langues.InscrireDITSuperTip, oldDIT, Langues.NomDIT)
            ' Both ribbon buttons are enabled here, whatever their state was before.
            Globals.Ribbons.RubanConstruction.InscrireDIT.Enabled = True

            Globals.Ribbons.RubanConstruction.InscrireDODC.Label = Replace(Langues.InscrireDODCLabel, oldODC, Langues.NomODC)
            Globals.Ribbons.RubanConstruction.InscrireDODC.ScreenTip = Replace(Langues.InscrireDODCScreenTip, oldODC, Langues.NomODC)
            Globals.Ribbons.RubanConstruction.InscrireDODC.SuperTip = Replace(Langues.InscrireDODCSuperTip, oldODC, Langues.NomODC)
            Globals.Ribbons.RubanConstruction.InscrireDODC.Enabled = True

            ' When VueExiste reports no view with the new name, one is made by copying the view
            ' named by Langues.vueODC or Langues.vueDIT. An existing view with that name is left
            ' as it is.
            If VueExiste(Langues.NomODC) = False Then
                MsApp.ActiveProject.Views.Copy(Langues.vueODC, Langues.NomODC)
            End If
            If VueExiste(Langues.NomDIT) = False Then
                MsApp.ActiveProject.Views.Copy(Langues.vueDIT, Langues.NomDIT)
            End If
        End If

        ' txtTemplatePath_TextChanged has already written this path. It is written again here on
        ' both branches, even when nothing was renamed.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\MS Project\Options\Save", "PersonalTemplates", txtTemplatePath.Text)


        ' OK closes the form, while Cancel only hides it.
        Me.Close()

    End Sub

    ''' <summary>
    ''' A cancelled dialog keeps the path and the saved logo setting.
    ''' </summary>
    Private Sub cmbLogo_Click(sender As Object, e As EventArgs) Handles cmbLogo.Click
        ' The dialog opens in the process's current directory, not in the folder of the current
        ' logo.
        Dim fichier As New System.Windows.Forms.OpenFileDialog
        fichier.Filter = "Toutes les images (*.emf;*.wmf;*.jpg;*.jpeg;*.jfif;*.jpe;*.png;*.bmp;*.dib;*.emz;*.wmz;*.pcz;*.tif;*.tiff;*.svg;*.pct;*.pict;*.wpg)|*.emf;*.wmf;*.jpg;*.jpeg;*.jfif;*.jpe;*.png;*.bmp;*.dib;*.emz;*.wmz;*.pcz;*.tif;*.tiff;*.svg;*.pct;*.pict;*.wpg"
        fichier.InitialDirectory = System.Environment.CurrentDirectory
        fichier.FilterIndex = 1
        If fichier.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtLogo.Text = fichier.FileName
            ' The setting changes in memory at once and reaches disk when OK calls
            ' My.Settings.Save. Cancel does not restore the previous file name.
            My.Settings.LogoFileName = Me.txtLogo.Text
            Me.PicLogo.ImageLocation = Me.txtLogo.Text
        End If
    End Sub

    Private Sub RtbCourielRappelDessins_MouseDown(sender As Object, e As MouseEventArgs) Handles RtbCourielRappelDessins.MouseDown
        ' FontDialog1 is shared with RtbCourrielTransmission and keeps its last Font, so it opens
        ' on the font last chosen in either box. The font applies only to this box and is not
        ' written to My.Settings.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.RtbCourielRappelDessins.Font = FontDialog1.Font
            End If

        End If
    End Sub

    Private Sub RtbCourrielTransmission_TextChanged(sender As Object, e As EventArgs) Handles RtbCourrielTransmission.TextChanged
        ' The setting is overwritten on every change, keystroke by keystroke, and also by the
        ' assignment made in Load.
        My.Settings.TexteCourriel = RtbCourrielTransmission.Text

    End Sub

    Private Sub RtbCourrielTransmission_MouseDown(sender As Object, e As MouseEventArgs) Handles RtbCourrielTransmission.MouseDown
        ' Same right-click font choice as the reminder box, through the same shared FontDialog1.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.RtbCourrielTransmission.Font = FontDialog1.Font
            End If

        End If
    End Sub

    ''' <summary>
    ''' A cancelled dialog keeps the path. A chosen folder is written to the registry at once
    ''' through TextChanged.
    ''' </summary>
    Private Sub CmbTemplatesPath_Click(sender As Object, e As EventArgs) Handles CmbTemplatesPath.Click
        Dim fichier As New System.Windows.Forms.FolderBrowserDialog
        fichier.ShowNewFolderButton = False
        If fichier.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtTemplatePath.Text = fichier.SelectedPath
        End If
    End Sub

    Private Sub TabCouriel_TabIndexChanged(sender As Object, e As EventArgs) Handles CboCompteCourriel.SelectedIndexChanged
        ' Runs when the CboCompteCourriel selection changes, including when Load's preselection
        ' selects an item. With no selected item, CStr gives Nothing, and Nothing is stored.
        My.Settings.CompteCourriel = CStr(CboCompteCourriel.SelectedItem)
    End Sub

    Private Sub spnDA_ValueChanged(sender As Object, e As EventArgs) Handles spnDA.ValueChanged
        ' CInt rounds the Decimal Value to the nearest integer, with halves going to even: 2.5
        ' gives 2 and 3.5 gives 4.
        My.Settings.DelaiDessins = CInt(spnDA.Value)
    End Sub

    Private Sub spnDIT_ValueChanged(sender As Object, e As EventArgs) Handles spnDIT.ValueChanged
        My.Settings.DelaiDIT = CInt(spnDIT.Value)
    End Sub

    Private Sub spnODC_ValueChanged(sender As Object, e As EventArgs) Handles spnODC.ValueChanged
        My.Settings.DelaiODC = CInt(spnODC.Value)
    End Sub

    Private Sub spnLivraison_ValueChanged(sender As Object, e As EventArgs) Handles spnLivraison.ValueChanged
        My.Settings.DelaiLivraison = CInt(spnLivraison.Value)
    End Sub

    Private Sub RtbCourielRappelDessins_TextChanged(sender As Object, e As EventArgs) Handles RtbCourielRappelDessins.TextChanged
        ' Like the other text handlers, it stores the text unchecked, so an emptied box saves an
        ' empty reminder text. Load then replaces it with the default on the next opening.
        My.Settings.TexteRappelDessins = Me.RtbCourielRappelDessins.Text
    End Sub

    Private Sub TxtNomEntreprise_TextChanged(sender As Object, e As EventArgs) Handles TxtNomEntreprise.TextChanged
        ' An emptied box stores an empty company name. Load shows it as is, with no fallback.
        My.Settings.NomEntreprise = TxtNomEntreprise.Text
    End Sub

    Private Sub RtbAdresseEntreprise_TextChanged(sender As Object, e As EventArgs) Handles RtbAdresseEntreprise.TextChanged
        My.Settings.AdresseEntreprise = RtbAdresseEntreprise.Text
    End Sub

    Private Sub txtTemplatePath_TextChanged(sender As Object, e As EventArgs) Handles txtTemplatePath.TextChanged
        ' Each change writes to HKCU at once, so typing a path writes every intermediate value,
        ' and Cancel does not restore the previous one.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\MS Project\Options\Save", "PersonalTemplates", txtTemplatePath.Text)

    End Sub
End Class
