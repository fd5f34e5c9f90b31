''' <summary>
''' A dialog that builds a drawing revision from the task selected in the Microsoft Project instance
''' held in General.MsApp. On load it localises captions and converts three values from Project
''' minutes into days using HoursPerDay: the preparation task's duration, its first successor's
''' duration, and the next successor's total slack. OK compares the entered durations with that
''' slack, then hands the values to Dessins_Atelier.DessinRev.
''' </summary>
Public Class frmRevision

    Private Sub frmRevision_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Text = Langues.CaptfrmRevision
        Label1.Text = Langues.lbl1frmRevision
        Label2.Text = Langues.strJours
        Label3.Text = Langues.strJours
        Label4.Text = Langues.lbl4frmRevision
        Label5.Text = Langues.lbl5frmRevision
        Label6.Text = Langues.lbl6frmRevision
        Label7.Text = Langues.lbl7frmRevision
        Label8.Text = Langues.strJours
        cmdAnnuler.Text = Langues.strAnnuler

        txtNoDessin.Text = General.MsApp.ActiveSelection.Tasks(1).GetField(General.NoDessinID) & " Rev. " & spbNoRevision.Text

        ' Example: 960 minutes is 16 hours, so at 8 hours per day the field shows 2 days.
        spbDureePreparation.Text = (General.MsApp.ActiveSelection.Tasks(1).Duration / 60) / General.MsApp.ActiveProject.HoursPerDay
        spbDureeApprobation.Text = (General.MsApp.ActiveSelection.Tasks(1).SuccessorTasks(1).Duration / 60) / General.MsApp.ActiveProject.HoursPerDay
        lblDureeMax.Text = (General.MsApp.ActiveSelection.Tasks(1).SuccessorTasks(1).SuccessorTasks(1).TotalSlack / 60) / General.MsApp.ActiveProject.HoursPerDay
    End Sub

    Private Sub frmRevision_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' This resets General.Cancel whenever the form is activated, so only the cancel button
        ' leaves it True.
        General.Cancel = False
    End Sub

    Private Sub spbNoRevision_TextChanged(sender As Object, e As EventArgs) Handles spbNoRevision.TextChanged
        txtNoDessin.Text = General.MsApp.ActiveSelection.Tasks(1).GetField(General.NoDessinID) & " Rev. " & spbNoRevision.Text
    End Sub

    Private Sub cmdAnnuler_Click(sender As Object, e As EventArgs) Handles cmdAnnuler.Click
        General.Cancel = True
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' This is the slack in days minus both durations, with each value rounded by CInt. For
        ' example, 5 − 2 − 3 gives 0, which still prompts.
        Dim X As Object = CInt((General.MsApp.ActiveSelection.Tasks(1).SuccessorTasks(1).SuccessorTasks(1).TotalSlack / 60) / General.MsApp.ActiveProject.HoursPerDay) - CInt(spbDureePreparation.Text) - CInt(spbDureeApprobation.Text)
        If X <= 0 Then
            X = -X
            ' X is shown as a positive number of overrun days. Yes aborts the revision; No goes
            ' ahead anyway.
            If MsgBox(Langues.msg1frmRevision & X & Langues.msg2frmRevision, vbYesNo) = vbYes Then Exit Sub
        End If
        Dessins_Atelier.DessinRev(CInt(spbNoRevision.Text), txtNoDessin.Text, spbDureePreparation.Text, spbDureeApprobation.Text)
        Me.Close()
    End Sub

End Class
