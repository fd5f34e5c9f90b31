' A dialog that fills three combo boxes with the names of resources in the active Microsoft
' Project file, grouped by resource group. On OK it stores the three choices in shared globals and
' passes each one to AjouterConsultant with a role label and a two-letter code. The shared Cancel
' flag tells the caller whether OK finished.
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.Strings
Imports System.Resources
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Constants
Imports Microsoft.Office.Interop.MSProject


Public Class frmAjoutCOnsultants

    Private Sub frmAjoutCOnsultants_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Label1.Text = lbl1frmAjoutConsultants
        Label2.Text = lbl2frmAjoutConsultants
        Label6.Text = lbl6frmajoutconsultants
        Label7.Text = lbl7frmAjoutconsultants
        Me.Text = captfrmAjoutConsultants


        cmdAnnuler.Text = strAnnuler
        ' Set on every load; only OK clears it, so Annuler and the title-bar X cancel the job.
        Cancel = True

        Dim RscE As Resource

        ' A resource whose Group matches more than one group string is added to each matching
        ' list. Resources in no listed group are skipped.
        For Each RscE In MsApp.ActiveProject.Resources
            If RscE.Group = strGroupeConsultant Then
                cboArchitecte.Items.Add(RscE.Name)
            End If

            If RscE.Group = strGroupeProprio Then
                cboProprietaire.Items.Add(RscE.Name)
            End If

            If RscE.Group = strGroupeEG Then
                cboEG.Items.Add(RscE.Name)
            End If
        Next

    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

        ' Only cboArchitecte must be non-empty. The other two choices are passed on even when
        ' blank.
        If String.IsNullOrEmpty(cboArchitecte.Text) Then
            MsgBox(msg1frmAjoutConsultants)
            Exit Sub
        End If

        ' The globals are assigned before any AjouterConsultant call, so they keep the choices
        ' even if a later call throws.
        gstrArchitecte = cboArchitecte.Text

        gstrProp = cboProprietaire.Text

        gstrEG = cboEG.Text

        AjouterConsultant(MsApp.ActiveProject, gstrArchitecte, "Architecte", "CO")
        AjouterConsultant(MsApp.ActiveProject, gstrProp, "Proprietaire", "PR")
        AjouterConsultant(MsApp.ActiveProject, gstrEG, "EG", "PE")
        ' Cancel is cleared only after all three calls return, so a throw leaves it True.
        Cancel = False
        Me.Close()

    End Sub

    Private Sub cmdAnnuler_Click(sender As Object, e As EventArgs) Handles cmdAnnuler.Click
        Cancel = True
        Me.Close()
    End Sub

    Private Sub frmAjoutCOnsultants_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated


    End Sub

End Class
