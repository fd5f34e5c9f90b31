''' <summary>
''' Dialog that lets the user choose which of twelve task attributes to include, one checkbox each,
''' and returns the choices through shared fields on General. Load gives every box a localized
''' caption from Langues and starts it checked. OK copies each box into its General flag and clears
''' General.Cancel. Annuler, or closing the form any other way, leaves Cancel True because Activated
''' resets it. A caller can tell an OK from a cancel by reading General.Cancel once the form has
''' closed.
''' </summary>
Public Class frmChoix
    Private Sub frmChoix_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Label1.Text = Langues.lbl1frmChoix
        chkPredecesseur.Text = Langues.chkPredecesseurfrmChoix
        chkPredecesseur.Checked = True
        chkSuccesseur.Text = Langues.chkSuccesseurfrmChoix
        chkSuccesseur.Checked = True
        chkManuel.Text = Langues.chkManuelfrmChoix
        chkManuel.Checked = True
        chkContrainte.Text = Langues.chkContraintefrmChoix
        chkContrainte.Checked = True
        chkIntervenant.Text = Langues.chkIntervenantfrmChoix
        chkIntervenant.Checked = True
        chkEstime.Text = Langues.chkestimefrmchoix
        chkEstime.Checked = True
        chkCalendrier.Text = Langues.chkCalendrierfrmChoix
        chkCalendrier.Checked = True
        chkDelai.Text = Langues.chkDelaifrmChoix
        chkDelai.Checked = True
        ChkTypeDuree.Text = Langues.chkTypeDureefrmchoix
        ChkTypeDuree.Checked = True
        ChkNivellement.Text = Langues.chknivellementfrmchoix
        ChkNivellement.Checked = True
        ChkFraction.Text = Langues.chkFractionnementfrmchoix
        ChkFraction.Checked = True
        ChkRessources.Text = Langues.ChkRessourcesfrmchoix
        ChkRessources.Checked = True
        ' Checking the master box here can raise its CheckedChanged handler, which re-checks all
        ' twelve boxes. They are already checked, so the end state is the same either way.
        ChkSelectTout.Checked = True
        ChkSelectTout.Text = Langues.chkSelectToutfrmChoix
        Me.Text = Langues.captfrmChoix
        cmbAnnuler.Text = Langues.strAnnuler

    End Sub

    Private Sub cmbOK_Click(sender As Object, e As EventArgs) Handles cmbOK.Click
        ' The box-to-flag mapping is by position, not by matching names: chkManuel feeds
        ' General.ModeTache and ChkFraction feeds General.Fractionnement. Keep these pairs aligned
        ' when adding or renaming options.
        General.Predecesseur = chkPredecesseur.Checked
        General.Successeur = chkSuccesseur.Checked
        General.Calendrier = chkCalendrier.Checked
        General.Contrainte = chkContrainte.Checked
        General.ModeTache = chkManuel.Checked
        General.Estime = chkEstime.Checked
        General.Intervenant = chkIntervenant.Checked
        General.Delai = chkDelai.Checked
        General.TypeDuree = ChkTypeDuree.Checked
        General.Nivellement = ChkNivellement.Checked
        General.Fractionnement = ChkFraction.Checked
        General.Ressources = ChkRessources.Checked

        ' Activated sets Cancel True, so this assignment is the only place it becomes False. The
        ' flags above are valid only when it is False.
        General.Cancel = False
        Me.Close()
    End Sub

    Private Sub cmbAnnuler_Click(sender As Object, e As EventArgs) Handles cmbAnnuler.Click
        ' Cancel is set again here so the result does not depend on Activated having fired.
        General.Cancel = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs each time the form gains focus, so Cancel stays True unless cmbOK is the last
    ''' action before closing.
    ''' </summary>
    Private Sub frmChoix_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        General.Cancel = True

    End Sub

    Private Sub chkCalendrier_CheckedChanged(sender As Object, e As EventArgs) Handles chkCalendrier.CheckedChanged

    End Sub

    Private Sub chkContrainte_CheckedChanged(sender As Object, e As EventArgs) Handles chkContrainte.CheckedChanged

    End Sub

    ''' <summary>
    ''' Changing the master box overwrites all twelve individual choices at once. Ticking or
    ''' unticking a single box never updates the master box, so it can read checked while some
    ''' options are cleared.
    ''' </summary>
    Private Sub ChkSelectTout_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSelectTout.CheckedChanged
        chkPredecesseur.Checked = ChkSelectTout.Checked
        chkSuccesseur.Checked = ChkSelectTout.Checked
        chkManuel.Checked = ChkSelectTout.Checked
        chkContrainte.Checked = ChkSelectTout.Checked
        chkIntervenant.Checked = ChkSelectTout.Checked
        chkEstime.Checked = ChkSelectTout.Checked
        chkCalendrier.Checked = ChkSelectTout.Checked
        chkDelai.Checked = ChkSelectTout.Checked
        ChkTypeDuree.Checked = ChkSelectTout.Checked
        ChkNivellement.Checked = ChkSelectTout.Checked
        ChkFraction.Checked = ChkSelectTout.Checked
        ChkRessources.Checked = ChkSelectTout.Checked
    End Sub

    Private Sub ChkRessources_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRessources.CheckedChanged

    End Sub

    Private Sub chkIntervenant_CheckedChanged(sender As Object, e As EventArgs) Handles chkIntervenant.CheckedChanged

    End Sub
End Class
