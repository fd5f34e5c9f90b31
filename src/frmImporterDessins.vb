Imports Microsoft.Office.Interop.MSProject

Public Class frmImporterDessins
    Private Sub frmImporterDessins_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim myTask As Object

        Cancel = False

        Label1.Text = Langues.lbl1frmImporterDessins
        Label2.Text = Langues.lbl2frmImporterDessins
        Label3.Text = Langues.lbl3frmImporterDessins
        Label4.Text = Langues.lbl4frmImporterDessins
        Label5.Text = Langues.lbl5frmImporterDessins
        Label6.Text = Langues.lbl6frmImporterDessins
        Label7.Text = Langues.lbl7frmImporterDessins
        Label8.Text = Langues.lbl8frmImporterDessins
        Me.Text = Langues.captfrmImporterDessins
        cmdParcourir.Text = Langues.strParcourir
        cmdAnnuler.Text = Langues.strAnnuler
        txtNomFichier.Text = Replace(MsApp.ActiveProject.FullName, "mpp", "xlsx")

        ' Lecture de la structure de travail et créer l'arbre 
        TrvActivites.BeginUpdate()
        TrvActivites.Nodes.Clear()
        TrvActivites.Nodes.Add(MsApp.ActiveProject.ProjectSummaryTask.ID.ToString, MsApp.ActiveProject.ProjectSummaryTask.Name)
        For Each myTask In MsApp.ActiveProject.ProjectSummaryTask.OutlineChildren  'Verifier si c'est une macro ou une activité ou pas
            ' Each child node is keyed by its task ID, like the root node.
            CreerNoeud(TrvActivites.Nodes(0).Nodes.Add(myTask.ID, myTask.Name), myTask)
        Next

        TrvActivites.EndUpdate()
        TrvActivites.Nodes(0).Expand()

        txtNomFichier.Text = ""
        ' Defaults are 5 for the warning, 15 for approval and 5 for contract award.
        txtPreavis.Text = "5"
        txtApprobation.Text = "15"
        TxtOctroi.Text = "5"
        ' Swaps the last three characters of the project path for "xlsx", so "plan.mpp" gives
        ' "plan.xlsx" as the default file name.
        txtNomFichier.Text = Microsoft.VisualBasic.Left(MsApp.ActiveProject.FullName, Len(MsApp.ActiveProject.FullName) - 3) & "xlsx"

    End Sub

    Private Sub cmdAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnuler.Click
        ' Escape lands here as well, because this button is the form's CancelButton.
        Cancel = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter runs this too, since cmdOK is the AcceptButton; the form closes only when every check
    ''' passes.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Dim IdActCollection As Collection

        IdActCollection = New Collection 'Pour selectionner un item dans un TVW ou LV et b) Obtenir le ou les ID de ces items pour les mettre dans un collection.

        'Obtenir le nom du fichier Excel qui contient la liste des dessins
        If String.IsNullOrEmpty(txtNomFichier.Text) Then
            ' Each value is stored as soon as its check passes, so an exit further down leaves the
            ' earlier globals already changed.
            MsgBox(Langues.Err1frmImporterDessins, vbCritical)
            Exit Sub
        Else

            'Enregistrer le nom du fichier Excel dans le dossier projet
            gstrNomFichierExcel = txtNomFichier.Text
        End If
        'Obtenir la durée d'approbation des dessins par l'acheteur
        If String.IsNullOrEmpty(txtApprobation.Text) Then
            ' Only empty text is refused; any other text is stored unchanged.
            MsgBox(Langues.Err2frmImporterDessins, vbCritical)
            Exit Sub
        Else

            'Enregistrer la durée dans le dossier projet
            gstrDureeApprobation = txtApprobation.Text
        End If

        'Obtenir la durée de prévenance 
        If String.IsNullOrEmpty(txtPreavis.Text) Then
            MsgBox(Langues.Err3frmImporterDessins, vbCritical)
            Exit Sub
        Else

            'Enregistrer la durée dans le dossier Projet
            gstrPreavis = txtPreavis.Text
        End If

        'Obtenir la durée pour octroi de contrat 
        If String.IsNullOrEmpty(TxtOctroi.Text) Then
            MsgBox(Langues.Err7frmImporterDessins, vbCritical)
            Exit Sub
        Else

            'Enregistrer la durée dans le dossier Projet
            gstrDureeOctroi = TxtOctroi.Text
        End If

        TreeActSelected(Me.TrvActivites.Nodes(0), IdActCollection)
        ' Exactly one checked task is accepted; with none, focus goes back to the tree, and more
        ' than one is refused.
        If IdActCollection.Count = 0 Then
            MsgBox(Langues.Err4frmImporterDessins, vbCritical)
            Me.TrvActivites.Focus()
            Exit Sub
        ElseIf IdActCollection.Count > 1 Then
            MsgBox(Langues.Err6frmImporterDessins, vbCritical)
            Exit Sub
        Else
            ' Collection indexes start at 1, so this reads the only selected ID and stores that
            ' task's name.
            gstrPredecesseurOSC = MsApp.ActiveProject.Tasks(IdActCollection(1)).Name
        End If

        ' Verifier que le filchier existe
        If My.Computer.FileSystem.FileExists(txtNomFichier.Text) = False Then
            ' The file is checked last, after every global above has been set.
            MsgBox(Langues.Err5frmImporterDessins, vbCritical)
            Exit Sub
        Else

            Me.Close()
        End If
    End Sub

    Private Sub cmdParcourir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParcourir.Click
        Dim objFileDlg As OpenFileDialog

        objFileDlg = New OpenFileDialog()
        objFileDlg.Filter = "Excel Worksheets|*.xlsx"
        objFileDlg.InitialDirectory = MsApp.ActiveProject.Path
        objFileDlg.FilterIndex = 1
        If objFileDlg.ShowDialog = DialogResult.OK Then
            ' Copier le Path name en TextBox
            txtNomFichier.Text = objFileDlg.FileName
        Else
            ' Cancelling the browse clears the path, so OK then stops at the empty file name
            ' check.
            txtNomFichier.Text = ""
        End If
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub txtPreavis_TextChanged(sender As Object, e As EventArgs) Handles txtPreavis.TextChanged

    End Sub
End Class
