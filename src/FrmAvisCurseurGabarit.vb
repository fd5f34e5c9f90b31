''' <summary>
''' Shows a message whose text and two button captions come from shared strings on load. Both
''' buttons close the form, but only the return button first sets the shared Cancel flag to True.
''' </summary>
Public Class FrmAvisCurseurGabarit
    Private Sub FrmAvisCurseurGabarit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.LblMessage.Text = lblMessagefrmAvisCurseurGabarit
        CmbContiuer.Text = strContinuer
        CmbRetour.Text = strRetour
    End Sub
    Private Sub CmbContiuer_Click(sender As Object, e As EventArgs) Handles CmbContiuer.Click
        Close()
    End Sub

    Private Sub CmbRetour_Click(sender As Object, e As EventArgs) Handles CmbRetour.Click
        Cancel = True
        Me.Close()
    End Sub

    Private Sub LblMessage_Click(sender As Object, e As EventArgs) Handles LblMessage.Click

    End Sub
End Class
