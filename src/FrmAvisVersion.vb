' Shows a version notice whose caption and button texts come from shared strings, and reports the
' user's choice through the Cancel flag, which only the cancel button sets to True.
Imports Microsoft.Office.Interop
Public Class FrmAvisVersion

    Private Sub FrmAvisVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
10:        Me.Text = captfrmAvisVersion
        CmbReinit.Text = strOK
        CmbAnnuler.Text = strAnnuler
        CmbMiseAJour.Text = strMiseAJour
        ' Reset on each load, so closing with OK reports False.
        Cancel = False

    End Sub

    Private Sub CmbReinit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbReinit.Click
10:        Me.Close()

    End Sub

    Private Sub CmbLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
10:        Me.Close()

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub CmbAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbAnnuler.Click
10:        Cancel = True
20:        Me.Close()

    End Sub

    ''' <summary>
    ''' Opens the update address with the system's default handler but leaves the form open for a
    ''' final choice.
    ''' </summary>
    Private Sub CmbMiseAJour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbMiseAJour.Click
10:        System.Diagnostics.Process.Start(MiseAjourAdresse)
    End Sub
End Class
