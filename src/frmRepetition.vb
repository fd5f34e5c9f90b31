Imports System.IO
Imports Microsoft.Office.Interop
Public Class frmRepetition
    Public NomRepertoire As String

    'Changement du texte suite à l'utilisation de langue externe
    Private Sub frmRepetition_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Langues.CaptFrmRepetition
        lblNomFichier.Text = Langues.lblNomFichierfrmRepetition
        'Va chercher la valeur du répertoire dans la base de registre
        NomRepertoire = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\MS Project\Options\Save", "PersonalTemplates", Nothing)
        LblNomZone.Text = Langues.LblNomZonefrmrepetition
        ' Twelve zone names: i 1 to 6 gives "A" to "F", and i 7 to 12 gives "1" to "6" (i = 7
        ' gives Chr(Asc("1"))).
        For i As Integer = 1 To 12
            If i < 7 Then
                'Valeur de A à F
                CboNomZone.Items.Add(Chr(i + Asc("A") - 1))
            Else
                'Valeur de 1 à 6
                CboNomZone.Items.Add(Chr(i + Asc("1") - 7))
            End If
        Next
        CboNomZone.SelectedItem = "A"c
        lblNbrEtagesSequence.Text = Langues.lblNombrEtagesSequencefrmRepetition
        SpnNombreEtagesSequence.Value = 1
        LblDebutSequenceEtage.Text = Langues.LblDebutSequenceEtagefrmrepetition
        SpnDebutEtage.Value = 1
        cmbInserer.Text = Langues.strInserer
        cmbAnnuler.Text = Langues.strAnnuler
        cmbParcourir.Text = Langues.strParcourir
        LblAvertissement.Text = Langues.lblAvertissementfrmrepetition
        lblavertissementdebutsequence.Text = Langues.lblavertissementdebutsequencefrmrepetition
    End Sub
    Private Sub cmbAnnuler_Click(sender As Object, e As EventArgs) Handles cmbAnnuler.Click
        Cancel = True
        ' Cancelling also restores automatic calculation, so the schedule is never left in manual
        ' mode.
        MsApp.Calculation = MSProject.PjCalculation.pjAutomatic
        Me.Hide()
    End Sub

    Private Sub cmbParcourir_Click(sender As Object, e As EventArgs) Handles cmbParcourir.Click
        Dim OpenFileDialog1 As New OpenFileDialog()

        'MODULE DE PARCOURS DES FICHIERS
        'Paramètres de la fenêtre
        OpenFileDialog1.Filter = "Projets|*.mpp"

        'la premiere fois on va dans le dernier default pour trouver le prochain répertoire.
        'doit prendre ce répertoire s'il existe
        OpenFileDialog1.InitialDirectory = NomRepertoire

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            'prend le nom du fichier et affiche le nom
            txtNomModele.Text = OpenFileDialog1.FileName
        Else
            txtNomModele.Text = ""
        End If

        'sauvegarde du répertoire
        If txtNomModele.Text <> "" Then
            ' The next browse opens in the folder of the last chosen template instead of the
            ' registry folder.
            NomRepertoire = Path.GetDirectoryName(txtNomModele.Text)
        End If
    End Sub

    Private Sub LblDebutEtage_Click(sender As Object, e As EventArgs) Handles LblDebutSequenceEtage.Click

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles LblAvertissement.Click

    End Sub

    ''' <summary>
    ''' Recalculation is paused before the template is repeated and set back to automatic once it
    ''' returns. If Repetermodele raises, the lines after it do not run and calculation stays
    ''' manual.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmbInserer.Click
        'nous permet de choisir le répertoire avec le lien
        'Cette procédure fonctionne que si le fichier modèle est le fichier activé
        MsApp.Calculation = MSProject.PjCalculation.pjManual

        SUivre_date_Fin.SuivreFinActif = False
        DessinAAjuster = 0
        CopieEnCours = True ' va empêcher les changements entre feuille, sauf si c'est moi qui les fais spécifiquement

        'processus comme sur la procédure originale
        Repetermodele(txtNomModele.Text, SpnNombreEtagesSequence.Value, SpnDebutEtage.Value, CboNomZone.SelectedItem)

        ' Only the floor count and file name are reset. The start floor and zone keep their values
        ' for the next insert.
        SpnNombreEtagesSequence.Value() = 1
        txtNomModele.Text = ""
        MsApp.Calculation = MSProject.PjCalculation.pjAutomatic

        ' The form is hidden, not closed, so NomRepertoire and the zone choice survive until the
        ' next show.
        Me.Hide()
    End Sub
End Class
