' Links the current MS Project task, as finish-to-start predecessor, to successors the user picks,
' then moves forward task by task until none is left. Candidates come from a list of non-summary
' tasks of type 0 sharing a specialty, or from a tree of the whole outline, and cmdSuivant reads
' whichever is enabled. Load needs lblActivite to already hold a task name, and results go back
' through the shared Cancel and LiensComplet flags.
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices

Public Class frmLiensConstruction

    ''' <summary>
    ''' Task being given successors; cmdSuivant replaces it as the walk advances.
    ''' </summary>
    Public Activite As MSProject.Task
    Public LigneItem As ListViewItem

    Private Sub frmLiensConstrution_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cancel = False
        Me.Text = captfrmLiensConstruction
        Label1.Text = lbl2frmLiensConstruction
        Label2.Text = lbl1frmLiensConstruction
        cmdConstruction.Text = cmdTousfrmLiensConstruction
        cmdTerminer.Text = strSuspendre
        cmdSuivant.Text = strSuivant
        Activite = MsApp.ActiveProject.Tasks(lblActivite.Text)
        Dim Spec As String
        ' A task of type gcstApprobationDessin takes its specialty from its first predecessor's
        ' resources instead of its own.
        If Activite.GetField(TypeActID) = gcstApprobationDessin Then
            Spec = Activite.PredecessorTasks(1).ResourceNames
        Else
            Spec = Activite.ResourceNames
        End If
        Creer_Liste_Successeurs(Spec)
        cmdSpecialite.Text = Spec
    End Sub
    Private Sub cmdSpecialite_Click(sender As Object, e As EventArgs) Handles cmdSpecialite.Click
        Creer_Liste_Successeurs(cmdSpecialite.Text)
    End Sub
    ''' <summary>
    ''' Matching is by substring, so a specialty "AB" also picks tasks whose resource names contain
    ''' "ABC"; hiding and disabling the tree makes cmdSuivant read the list.
    ''' </summary>
    Public Sub Creer_Liste_Successeurs(NomSpec As String)
        TrvActivites.Enabled = False
        TrvActivites.Visible = False
        LivSuccesseurs.Items.Clear()
        For Each ActeP As MSProject.Task In MsApp.ActiveProject.Tasks
            If ActeP IsNot Nothing Then
                If ActeP.Summary = False And InStr(ActeP.ResourceNames, NomSpec) <> 0 And ActeP.GetField(TypeActID) = 0 Then
                    ' Column 0 holds the ID, which cmdSuivant uses to find the task, and column 1
                    ' the name.
                    LigneItem = LivSuccesseurs.Items.Add(ActeP.ID)
                    LigneItem.SubItems.Add(ActeP.Name)
                End If
            End If
        Next
        LivSuccesseurs.Visible = True
        LivSuccesseurs.Enabled = True
        ' Selecting the first row lets a plain click on cmdSuivant link it; an empty list leaves
        ' nothing to link.
        If LivSuccesseurs.Items.Count <> 0 Then
            LivSuccesseurs.Items(0).Focused = True
            LivSuccesseurs.Items(0).Selected = True
        End If

    End Sub

    Private Sub cmdTerminer_Click(sender As Object, e As EventArgs) Handles cmdTerminer.Click
        If MsgBox(msg29DA, vbQuestion + vbYesNo) = vbYes Then
            ' Suspending only hides the form, restores the saved calculation mode and raises the
            ' shared Cancel flag.
            Cancel = True
            MsApp.Calculation = EtatCalcul
            Me.Hide()
        End If
    End Sub

    Private Sub cmdSuivant_Click(sender As Object, e As EventArgs) Handles cmdSuivant.Click
        Try
            If LivSuccesseurs.Enabled = True Then
                For I As Integer = 0 To LivSuccesseurs.SelectedItems.Count - 1    ' Faire les liens hors construction pour le successeur choisi
                    Activite.LinkSuccessors(MsApp.ActiveProject.Tasks(CInt(LivSuccesseurs.SelectedItems(I).Text)), MSProject.PjTaskLinkType.pjFinishToStart)

                Next
            Else
                Dim ColDep As New Collection
                ' TreeActSelected fills ColDep from the root node, and each element is used
                ' directly as a Tasks index.
                TreeActSelected(TrvActivites.Nodes(0), ColDep)
                For Each Element In ColDep
                    Activite.LinkSuccessors(MsApp.ActiveProject.Tasks(Element), MSProject.PjTaskLinkType.pjFinishToStart)

                Next
            End If
        Catch Ex As ExternalException
            MsgBox("Erreur " & Ex.Message)
        End Try
        ' Steps forward by ID, over blank rows, to the first task without successors, which becomes
        ' the next one to link; the walk stops at the last task.
        Dim NoTache As Long = Activite.ID
        ' Example: from task 5 with successors, a blank row 6 leaves Activite at 5 and the loop
        ' goes on, then task 7 without successors ends it; reaching Tasks.Count stops the walk
        ' even if that task has successors.
        While Activite.Successors <> "" And NoTache < MsApp.ActiveProject.Tasks.Count                  ' Rechercher la dernière activité de construction
            NoTache = NoTache + 1
            If MsApp.ActiveProject.Tasks(NoTache) IsNot Nothing Then Activite = MsApp.ActiveProject.Tasks(NoTache)
        End While
        If Activite.GetField(TypeActID) = 0 Then           ' On est arrivé à la dernière activité de construction
            ' A task named strPrepDessins is bypassed by jumping to the task right after
            ' strFabLiv, which is not checked again.
            If Activite.Name = strPrepDessins Then
                Activite = MsApp.ActiveProject.Tasks(MsApp.ActiveProject.Tasks(strFabLiv).ID + 1)
            Else
                MsgBox(msg1frmliensConstruction)
                LiensComplet = True
                Me.Close()
                Me.Dispose()
                Exit Sub
            End If
        End If
        lblActivite.Text = Activite.Name
        Dim Spec As String
        If Activite.GetField(TypeActID) = gcstApprobationDessin Then
            Spec = Activite.PredecessorTasks(1).ResourceNames
        Else
            Spec = Activite.ResourceNames
        End If
        Creer_Liste_Successeurs(Spec)
        cmdSpecialite.Text = Spec
    End Sub

    Private Sub cmdConstruction_Click(sender As Object, e As EventArgs) Handles cmdConstruction.Click
        LivSuccesseurs.Visible = False
        LivSuccesseurs.Enabled = False
        TrvActivites.Visible = True
        TrvActivites.Enabled = True
        TrvActivites.BeginUpdate()
        TrvActivites.Nodes.Clear()
        ' The root is keyed by the project summary task's ID; each top-level outline child becomes
        ' a child node keyed by its ID, and CreerNoeud adds its descendants.
        TrvActivites.Nodes.Add(MsApp.ActiveProject.ProjectSummaryTask.ID.ToString, MsApp.ActiveProject.ProjectSummaryTask.Name)
        For Each TacheCour In MsApp.ActiveProject.ProjectSummaryTask.OutlineChildren
            CreerNoeud(TrvActivites.Nodes(0).Nodes.Add(TacheCour.ID, TacheCour.Name), TacheCour)
        Next
        TrvActivites.EndUpdate()
        TrvActivites.Nodes(0).Expand()
    End Sub

End Class
