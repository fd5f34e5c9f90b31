''' <summary>
''' Sets the title, label and three button captions from shared strings on load. Continue hides the
''' form, then calls MiseAJour.Annuler_Mise_a_Jour. Save calls MiseAJour.Sauvegarder_Mise_a_Jour.
''' Cancel sets the shared Cancel flag to True and calls neither. Each button then closes the form.
''' </summary>
Public Class FrmAvisMAJ
    Private Sub FrmAvisMAJ_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = CapfrmAvisMAJ
        Label1.Text = Label1frmAvisMAJ
        CmdContinuer.Text = strContinuer
        CmdEnregistrer.Text = strEnregistrer
        CMDAnnuler.Text = strAnnuler

    End Sub
    Private Sub CmdContinuer_Click(sender As Object, e As EventArgs) Handles CmdContinuer.Click
        Me.Hide()
        MiseAJour.Annuler_Mise_a_Jour()
        Me.Close()

    End Sub

    Private Sub CmdEnregistrer_Click(sender As Object, e As EventArgs) Handles CmdEnregistrer.Click
        MiseAJour.Sauvegarder_Mise_a_Jour()
        Me.Close()
    End Sub

    Private Sub CMDAnnuler_Click(sender As Object, e As EventArgs) Handles CMDAnnuler.Click
        Cancel = True
        Me.Close()
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
End Class
