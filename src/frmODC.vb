''' <summary>
''' Change order notice: number, description, issue and reception dates, the request it follows,
''' the tasks that wait for it and, when executory, the tasks that precede its execution.
''' AJouterODC reads the controls after ShowDialog.
''' </summary>
Public Class frmODC

    Private Sub frmODC_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim TK As Microsoft.Office.Interop.MSProject.Task

        'Charger les langues
        Label1.Text = lbl1frmODC
        Label2.Text = lbl2frmODC
        Label3.Text = lbl3frmODC
        Label4.Text = lbl4frmODC
        Label5.Text = lbl5frmODC
        Label6.Text = lbl6frmODC
        Label7.Text = lbl7frmODC
        Label8.Text = lbl8frmODC
        ChkApprProfessionnels.Text = chkApprProfessionnelsfrmODC
        ChkApprClient.Text = chkApprClientfrmODC
        cmbAnnuler.Text = strAnnuler
        Me.Text = CaptfrmODC
        ' Only OK clears it, so Annuler and the title-bar X add no change order.
        Cancel = True

        TrvActivites.BeginUpdate()
        TrvPredecesseurs.BeginUpdate()
        TrvActivites.Nodes.Clear()
        TrvPredecesseurs.Nodes.Clear()

        ' Both trees hold the whole outline under the project summary task, with each node key
        ' the task ID as text, so checked nodes can be mapped back to tasks.
        TrvActivites.Nodes.Add(MsApp.ActiveProject.ProjectSummaryTask.ID.ToString, _
            MsApp.ActiveProject.ProjectSummaryTask.Name)
        TrvPredecesseurs.Nodes.Add(MsApp.ActiveProject.ProjectSummaryTask.ID.ToString, _
            MsApp.ActiveProject.ProjectSummaryTask.Name)

        For Each TK In MsApp.ActiveProject.ProjectSummaryTask.OutlineChildren
            Call CreerNoeud(TrvActivites.Nodes(0).Nodes.Add(CStr(TK.ID), TK.Name), TK)
            Call CreerNoeud(TrvPredecesseurs.Nodes(0).Nodes.Add(CStr(TK.ID), TK.Name), TK)
        Next

        TrvActivites.EndUpdate()
        TrvPredecesseurs.EndUpdate()
        TrvActivites.Nodes(0).Expand()
        TrvPredecesseurs.Nodes(0).Expand()

        ' The requests are the level-2 type-5 tasks added by frmDIT. The blank first entry leaves
        ' the change order without a request.
        cboDIT.Items.Add("")
        For Each TK In MsApp.ActiveProject.Tasks
            ' Blank task rows come back as Nothing.
            If TK IsNot Nothing Then
                If TK.GetField(TypeActID) = 5 And TK.OutlineLevel = 2 Then
                    cboDIT.Items.Add(TK.Name)
                End If
            End If
        Next TK

        DTPAvis.Value = MsApp.ActiveProject.CurrentDate
        DtpAvisReception.Value = MsApp.ActiveProject.CurrentDate
    End Sub

    ''' <summary>
    ''' The predecessors tree is read only for an executory change order.
    ''' </summary>
    Private Sub ChkExecutoire_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkExecutoire.CheckedChanged
        TrvPredecesseurs.Enabled = ChkExecutoire.Checked
    End Sub

    Private Sub cmbOK_Click(sender As Object, e As EventArgs) Handles cmbOK.Click

        If String.IsNullOrEmpty(txtNoAvis.Text) Then
            MsgBox(msg2frmODC, MsgBoxStyle.Critical, strAvertissement)
            Exit Sub
        End If

        If String.IsNullOrEmpty(txtDescription.Text) Then
            MsgBox(msg3frmODC, MsgBoxStyle.Critical, strAvertissement)
            Exit Sub
        End If

        Cancel = False
        Me.Close()

    End Sub

    Private Sub cmbAnnuler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbAnnuler.Click

        Cancel = True
        Me.Close()

    End Sub

End Class
