''' <summary>
''' Lets the user edit the email body text and see the available MAPI accounts. Load sets the
''' localized captions, and each activation fills in default text if the box is empty and rebuilds
''' the account list. OK stores the text and closes. Callers read General.Cancel afterwards to tell
''' OK from a cancel.
''' </summary>
Public Class frmTexteCourriel

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
    Private Sub frmTexteCourriel_Load(sender As Object, e As EventArgs) Handles Me.Load

        Label1.Text = Langues.lbl1frmTexteCourriel
        Label2.Text = Langues.lbl2frmtexteCourriel
        Me.Text = Langues.captfrmTexteCourriel
        cmbAnnuler.Text = Langues.strAnnuler


    End Sub

    Private Sub frmTexteCourriel_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim compte As vbMAPI_Account

        ' Activated runs on every return of focus, so Cancel is set each time; only OK clears it, so
        ' Annuler, Escape and the title-bar X leave it True.
        General.Cancel = True
        ' Text typed earlier survives reactivation, because the default only fills an empty box.
        If String.IsNullOrEmpty(rtbTexteCourriel.Text) Then
            rtbTexteCourriel.Text = Langues.textefrmTexteCourriel
        End If

        ' The list is cleared first so that repeated activations do not duplicate account names.
        cobComptes.Items.Clear()
        For Each compte In Courrielmapi.Session.Accounts

            cobComptes.Items.Add(compte.Name)

        Next
        ' The account at index 1 is preselected.
        cobComptes.Text = Courrielmapi.Session.Accounts(1).Name

    End Sub

    Private Sub cmbOK_Click(sender As Object, e As EventArgs) Handles cmbOK.Click
        ' The text goes both to the user settings and to the string that Courrielmapi reads.
        My.Settings.TexteCourriel = rtbTexteCourriel.Text
        Courrielmapi.strTexteCourriel = rtbTexteCourriel.Text
        General.Cancel = False
        Me.Close()

    End Sub

    Private Sub cmbAnnuler_Click(sender As Object, e As EventArgs) Handles cmbAnnuler.Click
        General.Cancel = True
        Me.Close()

    End Sub

    Private Sub cobComptes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cobComptes.SelectedIndexChanged

    End Sub

    Private Sub rtbTexteCourriel_TextChanged(sender As Object, e As EventArgs) Handles rtbTexteCourriel.TextChanged

    End Sub
End Class
