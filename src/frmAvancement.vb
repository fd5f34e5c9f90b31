''' <summary>
''' Sets its third label's caption from a shared string on load.
''' </summary>
Public Class frmAvancement
    Private Sub frmAvancement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Label3.Text = lbl3frmAvancement
    End Sub

End Class
