''' <summary>
''' Lets the user pick, from the active Microsoft Project's resources in the specialised or supplier
''' group that have at least one assignment, the names to place in Courrielmapi.ListeTransmission.
''' Load fills lstExistants. The add and remove buttons, the double-clicks and the three "all"
''' buttons move names into lstSelectionnes, and each add checks Existe_dans_ListeBox so a name
''' appears only once. OK copies lstSelectionnes into the shared array, clears Cancel and hides the
''' form. Annuler sets Cancel and closes the form.
''' </summary>
Public Class FrmChoixST

    Private Sub frmChoixST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = Langues.lbl1frmChoixST
        Label2.Text = Langues.lbl2frmChoixST
        cmbAjouter.Text = Langues.cmbAjouterfrmChoixST
        cmbSupprimer.Text = Langues.cmbSupprimerfrmChoixST
        cmbTousST.Text = Langues.cmbTousSTfrmChoixST
        cmbTousES.Text = Langues.cmbTousESfrmChoixST
        cmbTousFO.Text = Langues.cmbTousFOfrmChoixST
        Me.Text = Langues.captfrmChoixST
        cmbOK.Text = Langues.cmbOKfrmChoixST
        cmbAnnuler.Text = Langues.strAnnuler

        ' Set on load; only OK clears it, so Annuler and the title-bar X send nothing.
        Cancel = True

        Dim RES As Microsoft.Office.Interop.MSProject.Resource
        For Each RES In MsApp.ActiveProject.Resources
            ' The parentheses matter because And binds tighter than Or. Without them, a
            ' specialised resource with no assignments would be listed.
            If (RES.Group = Langues.strGroupeSpecialise Or RES.Group = Langues.strGroupeFournisseur) And RES.Assignments.Count <> 0 Then
                lstExistants.Items.Add(RES.Name)
            End If
        Next RES

        ' Setting Sorted after filling still sorts the names already added.
        lstExistants.Sorted = True
    End Sub

    Public Sub Ajouter_ST()
        Dim ST As String

        ' With Sorted on, each added name goes straight into alphabetical place.
        lstSelectionnes.Sorted = True
        For Each ST In lstExistants.SelectedItems
            If Existe_dans_ListeBox(lstSelectionnes, ST) = False Then
                lstSelectionnes.Items.Add(ST)
            End If
        Next ST
    End Sub

    Public Sub Enlever_ST()
        Dim Cpt As Long

        ' Loops backwards because removing an item also drops it from SelectedItems. With three
        ' selected, indexes 2, 1, 0 stay valid, whereas going forward would skip items.
        For Cpt = lstSelectionnes.SelectedItems.Count - 1 To 0 Step -1
            lstSelectionnes.Items.Remove(lstSelectionnes.SelectedItems.Item(Cpt))
        Next Cpt
    End Sub

    Private Sub cmbAjouter_Click(sender As Object, e As EventArgs) Handles cmbAjouter.Click
        Ajouter_ST()
        ' Clearing the selection keeps an accidental second click from re-adding the same names.
        lstExistants.ClearSelected()
    End Sub
    Private Sub cmbSupprimer_Click(sender As Object, e As EventArgs) Handles cmbSupprimer.Click
        Enlever_ST()
    End Sub

    Private Sub cmbTousST_Click(sender As Object, e As EventArgs) Handles cmbTousST.Click
        Dim Cpt As Long

        lstSelectionnes.Sorted = True
        For Cpt = 0 To lstExistants.Items.Count - 1
            ' Copies every listed name, so it covers both groups at once.
            If Existe_dans_ListeBox(lstSelectionnes, lstExistants.Items(Cpt)) = False Then
                lstSelectionnes.Items.Add(lstExistants.Items(Cpt))
            End If
        Next Cpt
    End Sub

    Private Sub cmbTousES_Click(sender As Object, e As EventArgs) Handles cmbTousES.Click
        Dim RES As Microsoft.Office.Interop.MSProject.Resource

        lstSelectionnes.Sorted = True
        For Each RES In MsApp.ActiveProject.Resources
            ' Reads the project again rather than lstExistants, using the load test limited to one
            ' group.
            If RES.Group = Langues.strGroupeSpecialise And RES.Assignments.Count <> 0 And Existe_dans_ListeBox(lstSelectionnes, RES.Name) = False Then
                lstSelectionnes.Items.Add(RES.Name)
            End If
        Next RES
    End Sub

    Private Sub cmbTousFO_Click(sender As Object, e As EventArgs) Handles cmbTousFO.Click
        Dim RES As Microsoft.Office.Interop.MSProject.Resource

        lstSelectionnes.Sorted = True
        For Each RES In MsApp.ActiveProject.Resources
            If RES.Group = Langues.strGroupeFournisseur And RES.Assignments.Count <> 0 And Existe_dans_ListeBox(lstSelectionnes, RES.Name) = False Then
                lstSelectionnes.Items.Add(RES.Name)
            End If
        Next RES
    End Sub

    Private Sub cmbAnnuler_Click(sender As Object, e As EventArgs) Handles cmbAnnuler.Click
        'Ne transmet rien si Annulation
        Cancel = True
        Me.Close()
    End Sub

    Private Sub cmbOK_Click(sender As Object, e As EventArgs) Handles cmbOK.Click
        Dim cpt As Long

        'Transmet la liste des ST sélectionnés
        ReDim Courrielmapi.ListeTransmission(lstSelectionnes.Items.Count - 1)
        For cpt = 0 To lstSelectionnes.Items.Count - 1
            Courrielmapi.ListeTransmission(cpt) = lstSelectionnes.Items(cpt)
        Next cpt
        'Retour au Form principal
        Cancel = False
        ' Hides rather than closes, unlike Annuler.
        Me.Hide()
    End Sub
    Private Sub lstExistants_DoubleClick(sender As Object, e As EventArgs) Handles lstExistants.DoubleClick
        Ajouter_ST()
    End Sub
    Private Sub lstSelectionnes_DoubleClick(sender As Object, e As EventArgs) Handles lstSelectionnes.DoubleClick
        Enlever_ST()
    End Sub

End Class
