' Lets the user pick an .xlsx file, opens it through XlApp, lists its sheets and offers columns A
' to Z for the code, name and cost fields. Controls unlock in order: a valid path fills and
' enables the sheet list, choosing a sheet enables NudDonnees, and changing that value enables the
' three column lists. TempWKS holds the workbook opened for the current path. Cancel records
' whether the user left through OK.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Public Class FrmUniformat
    ''' <summary>
    ''' Public, so code outside the form can reach the opened workbook after the dialog closes.
    ''' </summary>
    Public TempWKS As Workbook
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles LblNomFichier.Click

    End Sub

    Private Sub CmbParcourir_Click(sender As Object, e As EventArgs) Handles cmbParcourir.Click
        Dim Parcourir As New OpenFileDialog

        Parcourir.Filter = "Excel Worksheets|*.xlsx" 'Spécifie un filtre pour ne voir que les fichiers .xlsx
        Parcourir.InitialDirectory = MsApp.ActiveProject.Path 'spécifie le dossier par défaut
        Parcourir.FilterIndex = 1


        ' Cancelling the dialog empties the path; TextChanged ignores empty text, so any workbook
        ' already opened stays open.
        If Parcourir.ShowDialog = DialogResult.OK Then 'Affiche la boite de dialogue permettant de sélectionne le fichier excel
            TXtNomFichierUni.Text = Parcourir.FileName

        Else
            TXtNomFichierUni.Text = ""
        End If
    End Sub

    Private Sub FrmUniformat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Langues.CaptionfrmUniformat
        LblNomFichier.Text = Langues.LblNomFichierfrmUniformat
        LblFeuille.Text = Langues.LblFeuillefrmUniformat
        LblDonnees.Text = Langues.LblDonneesfrmUniformat
        LblColonne.Text = Langues.LblColonnefrmUniformat
        LblCodeUni.Text = Langues.LblCodeUnifrmUniformat
        LblNomUni.Text = Langues.LblNomUnifrmUniformat
        LblCoutUni.Text = Langues.LblCoutUnifrmUniformat
        CmdAnnuler.Text = Langues.strAnnuler
        cmbParcourir.Text = Langues.strParcourir

        'charge la liste déroulante avec les lettres (objets colonnes d'Excel en fait)
        For code As Integer = 65 To 90
            ' Codes 65 to 90 are the letters A to Z, so each list offers 26 single-letter columns
            ' and nothing from AA onward.
            CboCodeUni.Items.Add(Chr(code))
            CboNomUni.Items.Add(Chr(code))
            CboCoutUni.Items.Add(Chr(code))
            TXtNomFichierUni.Text = ""
        Next
        ' These stay disabled until NudDonnees changes value.
        CboCodeUni.Enabled = False
        CboNomUni.Enabled = False
        CboCoutUni.Enabled = False
        ' Only OK clears it, so Annuler and the window's close box import nothing.
        Cancel = True
    End Sub

    Private Sub TXtNomFichierUni_TextChanged(sender As Object, e As EventArgs) Handles TXtNomFichierUni.TextChanged
        Dim TempObj As Worksheet

        If String.IsNullOrEmpty(TXtNomFichierUni.Text) Then Exit Sub
        ' A typed path that does not exist opens nothing and leaves the sheet list as it was.
        If Not System.IO.File.Exists(TXtNomFichierUni.Text) Then Exit Sub
        ' A workbook opened for an earlier choice is closed before the new one opens.
        If TempWKS IsNot Nothing Then TempWKS.Close(SaveChanges:=False)
        TempWKS = XlApp.Workbooks.Open(TXtNomFichierUni.Text)
        CboFeuille.Items.Clear()
        ' Sheet names are added in the workbook's own order.
        For Each TempObj In TempWKS.Worksheets
            CboFeuille.Items.Add(TempObj.Name)
        Next
        CboFeuille.Enabled = True
    End Sub

    Private Sub CmdOk_Click(sender As Object, e As EventArgs) Handles CmdOk.Click
        Cancel = False
        Me.Close()

    End Sub

    Private Sub CboFeuille_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboFeuille.SelectedIndexChanged
        If Not String.IsNullOrEmpty(CboFeuille.Text) Then NudDonnees.Enabled = True

    End Sub

    Private Sub NudDonnees_ValueChanged(sender As Object, e As EventArgs) Handles NudDonnees.ValueChanged
        ' Any change of value unlocks all three lists, even one that returns to the earlier
        ' number.
        CboCodeUni.Enabled = True
        CboNomUni.Enabled = True
        CboCoutUni.Enabled = True
    End Sub

    Private Sub LblDonnees_Click(sender As Object, e As EventArgs) Handles LblDonnees.Click

    End Sub

    Private Sub LblNomUni_Click(sender As Object, e As EventArgs) Handles LblNomUni.Click

    End Sub

    Private Sub CmdAnnuler_Click(sender As Object, e As EventArgs) Handles CmdAnnuler.Click
        Cancel = True
        ' Hiding keeps the form and TempWKS alive, whereas OK closes the form.
        Me.Hide()
    End Sub
End Class
