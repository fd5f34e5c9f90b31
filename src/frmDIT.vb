' Creates a Microsoft Project task for a new DIT entry from what the user enters in this dialog.
' On load, the tree is filled with the active project's outline under its summary task, and the
' combo is filled with resources of group "CO". On OK, the fields are checked and the activities
' selected in the tree are collected by TreeActSelected. The task is then added, the chosen
' resource is assigned, and the task is linked finish-to-start to each selected activity. Cancel
' sets a Cancel flag held outside the form before closing.
Imports System.Windows.Forms
Imports Construction_2017.General
Imports Construction_2017.Langues
Imports Microsoft.Office.Interop.MSProject

Public Class frmDIT

    Private Sub frmDIT_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim MPR As Resource
        Dim TK As Microsoft.Office.Interop.MSProject.Task
        
        'Charger les langues
        Label1.Text = lbl1frmDIT
        Label2.Text = lbl2frmDIT
        Label3.Text = lbl3frmDIT
        Label4.Text = lbl4frmDIT
        Label5.Text = lbl5frmDIT
        cmbAnnuler.Text = strAnnuler
        Me.Text = captfrmDIT

        'Début de la mise à jour de trvActivites
        trvActivites.BeginUpdate()

        'Supprimer le contenu de trvActivites 
        trvActivites.Nodes.Clear()

        'Ajouter la rubrique du sommaire à trvActivites 
        trvActivites.Nodes.Add(MsApp.ActiveProject.ProjectSummaryTask.ID.ToString, _
            MsApp.ActiveProject.ProjectSummaryTask.Name)

        For Each TK In MsApp.ActiveProject.ProjectSummaryTask.OutlineChildren
            ' Each top-level child goes under the root summary node, keyed by its task ID, and
            ' creerNoeud receives both the new node and its task.
            Call creerNoeud(trvActivites.Nodes(0).Nodes.Add(CStr(TK.ID), TK.Name), TK)
        Next

        'Fin de la mise à jour de TrVActivites
        trvActivites.EndUpdate()
        trvActivites.Nodes(0).Expand()

        ' Without a "CO" group, loading stops here, so DTPEmis never receives the project's
        ' current date.
        If ExisteGroupe("CO") Then
            For Each MPR In MsApp.ActiveProject.Resources

                If MPR.Group = "CO" Then
                    cobCons.Items.Add(MPR.Name)
                End If
            Next MPR
        Else
            MsgBox(msgExisteGroupeCO)
            Exit Sub
        End If
       DTPEmis.Value = MsApp.ActiveProject.CurrentDate
    End Sub


    Private Sub cmbOK_Click(sender As Object, e As EventArgs) Handles cmbOK.Click

        Dim TK As Microsoft.Office.Interop.MSProject.Task
        Dim NomTache As String
        Dim NumAct As Long

        Dim Activites As New Collection 'pour tacher les activites


        If String.IsNullOrEmpty(txtDITNo.Text) Then
            MsgBox(Msg1frmDIT, MsgBoxStyle.Critical, strAvertissement)
            Exit Sub
        End If

        If String.IsNullOrEmpty(txtDescription.Text) Then
            MsgBox(Msg2frmDIT, MsgBoxStyle.Critical, strAvertissement)
            Exit Sub
        End If

        If String.IsNullOrEmpty(cobCons.Text) Then
            MsgBox(Msg3frmDIT, MsgBoxStyle.Critical, strAvertissement)
            Exit Sub
        End If

        ' The walk starts at the summary node, and Activites collects numbers that are later used
        ' as indexes into ActiveProject.Tasks.
        TreeActSelected(trvActivites.Nodes(0), Activites)

        If Activites.Count = 0 Then
            MsgBox(Msg4frmDIT, MsgBoxStyle.Critical, strAvertissement)
            Exit Sub
        End If

        NomTache = NomDIT + " No " + txtDITNo.Text + " " + txtDescription.Text

        ' When NextActiviteID is zero, the task is appended at the end; otherwise that value is
        ' passed as the insertion position.
        if NextActiviteID = 0 then 
            TK = MsApp.ActiveProject.Tasks.Add(NomTache)
        else
            TK = MsApp.ActiveProject.Tasks.Add(NomTache,NextActiviteID)
        End If
        
        TK.SetField(TypeActID, "5")

        TK.OutlineLevel = 2


        If cobCons.Text.Length <> 0 Then
            TK.Assignments.Add(, MsApp.ActiveProject.Resources(cobCons.Text).ID)
        End If
       
        ' LinkSuccessors makes each selected activity a successor, so it cannot start until the
        ' new task finishes.
        For Each NumAct In Activites
            TK.LinkSuccessors(MsApp.ActiveProject.Tasks(NumAct), PjTaskLinkType.pjFinishToStart)
        Next

        ' Only the date part of the emission date is used, and it is adjusted by
        ' CorrigerDateDuJour before becoming the actual start.
        TK.ActualStart = CorrigerDateDuJour(DTPEmis.Value.Date, True)
        Me.Close()
        Return

    End Sub

    Private Sub cmbAnnuler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbAnnuler.Click

        trvActivites.Dispose()
        ' Cancel is not declared in this form, so setting it here leaves the cancellation visible
        ' beyond the dialog.
        Cancel = True

        Me.Close()

    End Sub

End Class
