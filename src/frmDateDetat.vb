' Asks for a status date and a number of weeks before and after it, and stores them in the shared
' DateDEtat, SemAvant and SemApres. Cancel stays True unless cmbOK is clicked.
Partial Public Class frmDateDetat
    Inherits System.Windows.Forms.Form

    Private Sub frmDateDetat_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Text = captfrmDateDetat
        lblTitreDate.Text = lbltitreDetatfrmDateDetat
        Label2.Text = lbl2frmfrmDateDetat
        Label3.Text = lbl3frmfrmDateDetat
        Label4.Text = lbl4frmfrmDateDetat
        Label5.Text = lbl5frmfrmDateDetat
        cmbAnnuler.Text = strAnnuler

        ' Defaults are the project's current date, 0 weeks before and 3 weeks after.
        dtpEtat.Value = CDate(MsApp.ActiveProject.CurrentDate)
        spmSemAp.Text = "3"
        spmSemAv.Text = "0"

    End Sub
    Private Sub cmbOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOK.Click

        DateDEtat = dtpEtat.Value
        ' The counts are read from Value, not from the Text set at load, and are converted to
        ' Integer.
        SemAvant = CInt(spmSemAv.Value)
        SemApres = CInt(spmSemAp.Value)
        Cancel = False
        Me.Close()

    End Sub


    Private Sub frmDateDetat_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Set on every activation so that only a click on cmbOK leaves Cancel False; cmbAnnuler
        ' and the close box leave it True.
        Cancel = True
    End Sub


    Private Sub cmbAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAnnuler.Click
        Cancel = True
        Me.Close()
    End Sub
End Class
