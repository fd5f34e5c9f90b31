' Takes a unique ID typed by the user and passes it to MsApp.Find as an equality search on the
' task unique ID field. Activation clears the shared Cancel flag and the Cancel button sets it.
Imports Microsoft.Office.Interop.MSProject

Public Class frmAtteindreUnique
    Private Sub FrmAtteindreUnique_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = captfrmAtteindreUnique
        Label1.Text = lbl1frmAtteindreUnique
        cmbAnnuler.Text = strAnnuler
    End Sub

    Private Sub CmbOK_Click(sender As Object, e As EventArgs) Handles cmbOK.Click
        ' An empty box skips the search entirely but still reaches the Close below.
        If String.IsNullOrEmpty(txtNoUnique.Text) Then
            'rien faire
        Else


            'interop
            If Not IsNumeric(txtNoUnique.Text) OrElse MsApp.Find(MsApp.FieldConstantToFieldName(PjField.pjTaskUniqueID), strEgal, Str(txtNoUnique.Text), True, False) = False Then
                ' Shown when the entry is not a number or Find returns False.
                MsgBox("Project a parcouru tout le champ sans trouver de correspondance", MsgBoxStyle.Exclamation, "Microsoft Office Project")

            End If

        End If
        ' Reached on every OK path, whether the search ran, failed or was skipped.
        Me.Close()
    End Sub

    Private Sub FrmAtteindreUnique_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Reset on each activation so an earlier Cancel press does not carry over.
        Cancel = False
    End Sub

    Private Sub CmbAnnuler_Click(sender As Object, e As EventArgs) Handles cmbAnnuler.Click
        Cancel = True
        Me.Close()


    End Sub
End Class
