''' <summary>
''' Asks which predecessor and successor links to show, clears any existing highlight through MsApp,
''' then passes each of the four checkbox states to its matching highlight call. Success is reported
''' through the Cancel flag, and OK hides the form rather than closing it, unlike the cancel button.
''' </summary>
Public Class frmChaine
    Private Sub frmChaine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChkPred.Text = Langues.ChkPredfrmChaine
        ChkPredEnt.Text = Langues.ChkPredEntfrmChaine
        ChkSuc.Text = Langues.ChkSucfrmChaine
        ChkSucEnt.Text = Langues.ChkSucEntfrmChaine
        OptHighlight.Text = Langues.OptHighfrmChaine
        OptFilter.Text = Langues.OptFilterfrmChaine
        CmdOK.Text = strOK
        CmdAnnuler.Text = strAnnuler
        OptFilter.Checked = True
        Me.Text = CaptionfrmChaine
        ' Only OK clears it, so closing the window shows no chain.
        Cancel = True


    End Sub

    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click

        ' If clearing the old highlight fails, the form hides with Cancel True and none of the
        ' four highlight calls run.
        Try
            MsApp.RemoveHighlight()
        Catch
            MsgBox(ErrAffichagefrmChaine)
            Me.Hide()
            Cancel = True
            Exit Sub
        End Try

        MsApp.HighlightPredecessors(ChkPred.Checked)    ' Affiche tous les pred ou les extrait
        MsApp.HighlightDrivingPredecessors(ChkPredEnt.Checked)
        MsApp.HighlightSuccessors(ChkSuc.Checked)
        MsApp.HighlightDrivenSuccessors(ChkSucEnt.Checked)

        ' Cancel is cleared only after all four highlight calls have returned.
        Cancel = False
        Me.Hide()
    End Sub

    Private Sub CmdAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAnnuler.Click
        Cancel = True
        Me.close()
    End Sub

End Class
