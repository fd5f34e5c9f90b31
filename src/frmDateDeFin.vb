' Lets the user pick a reference finish date. It is either the active project's finish or the
' finish of one activity ticked in a tree of the project's tasks. Load fills the tree and disables
' it until the activity option is chosen. OK writes the shared FinProjet, FinProjetPrecedente and
' ActiviteFinale, and clears Cancel only when the choice is valid.
Partial Public Class frmDateDeFin
    Inherits System.Windows.Forms.Form

    Private Sub frmDateDeFin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = captfrmDateDeFin
        optFinProjet.Text = optFinProjetfrmDateDeFin
        OptActivite.Text = optActivitefrmDateDeFin

        OptActivite.Checked = False

        TrvActivites.BeginUpdate()
        TrvActivites.Nodes.Clear()
        ' Node keys are task IDs as text. The root is the project summary task, and its outline
        ' children become its child nodes.
        TrvActivites.Nodes.Add(MsApp.ActiveProject.ProjectSummaryTask.ID.ToString(), MsApp.ActiveProject.ProjectSummaryTask.Name)
        Dim activity As Microsoft.Office.Interop.MSProject.Task
        For Each activity In MsApp.ActiveProject.ProjectSummaryTask.OutlineChildren
            CreerNoeud(TrvActivites.Nodes(0).Nodes.Add(CStr(activity.ID), activity.Name), activity)
        Next activity

        TrvActivites.EndUpdate()
        TrvActivites.Nodes(0).Expand()
        TrvActivites.Enabled = False
        ' Only OK clears it, so closing the window follows nothing.
        Cancel = True
    End Sub


    Private Sub OptActivite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptActivite.CheckedChanged
        If OptActivite.Checked = True Then
            TrvActivites.Enabled = True
        Else
            TrvActivites.Enabled = False
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Reset first so that the activity path leaves FinProjet False.
        FinProjet = False
        If optFinProjet.Checked = True Then
            FinProjet = True
            FinProjetPrecedente = CDate(MsApp.ActiveProject.ProjectFinish)
        Else
            Dim ActTrouves As New Collection
            TreeActSelected(TrvActivites.Nodes(0), ActTrouves)
            If ActTrouves.Count <> 1 Then
                ' None or several ticked: the form stays open for the user to correct the choice.
                MsgBox("Vous ne pouvez choisir qu'une seule activité")
                Exit Sub
            Else
                ' The single collected entry indexes the project's Tasks collection to fetch the
                ' chosen activity.
                ActiviteFinale = MsApp.ActiveProject.Tasks(ActTrouves(1))
            End If
            FinProjetPrecedente = CDate(ActiviteFinale.Finish)
        End If
        Cancel = False
        Me.Close()
    End Sub
End Class
