''' <summary>
''' Asks for the write-protection password of the owner copy. The caller reads TxtMotDePasse after
''' ShowDialog; an empty password saves the copy unprotected.
''' </summary>
Public Class frmMotDePasse
    Private Sub frmMotDePasse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = CaptFrmMotDePAsse
        Label1.Text = LblfrmMotDePasse
        cmbAnnuler.Text = strAnnuler
    End Sub

    Private Sub cmbOK_Click(sender As Object, e As EventArgs) Handles cmbOK.Click
        Cancel = False
        Me.Close()
    End Sub

    Private Sub cmbAnnuler_Click(sender As Object, e As EventArgs) Handles cmbAnnuler.Click
        Cancel = True
        Me.Close()
    End Sub
End Class
