''' <summary>
''' A form that, on load, sets its caption from captfrmAtteindreDate and nothing else.
''' </summary>
Public Class frmAtteindreDate

    Private Sub frmAtteindreDate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = captfrmAtteindreDate
    End Sub

    Private Sub cmbOK_Click(sender As Object, e As EventArgs) Handles cmbOK.Click

    End Sub
End Class
