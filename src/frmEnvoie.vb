''' <summary>
''' Shows a dialog whose two labels and caption are filled from Langues when it loads. Each
''' activation clears the Cancel flag, and the OK button closes and then disposes the form.
''' </summary>
Public Class frmEnvoie

    Private Sub frmEnvoie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Label1.Text = Langues.lbl1frmEnvoie
        Me.Label2.Text = Langues.lbl2frmEnvoie
        Me.Text = Langues.captfrmEnvoie


    End Sub

    Private Sub frmEnvoie_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Cleared on every activation so that a cancel from an earlier showing does not carry
        ' over.
        Cancel = False
    End Sub

    Private Sub cmdAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cancel = True
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub


End Class
