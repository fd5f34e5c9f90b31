' A dialog that, when confirmed, walks every task of the active project. Each task whose TypeActID
' field equals gcstPreparationDessin and whose outline parent is not named strPrepDessins gets 11
' written to that field, along with its parent. It then adds a Boolean "Appro" document property,
' saves, and reports the outcome through Dessins_Atelier.AppExiste. Both buttons hide the form
' instead of closing it, so its instance stays alive.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core

Public Class FrmApprovisionnement

    Private Sub FrmApprovisionnement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = captfrmApprovisonnement
        Label1.Text = lbl1frmApprovisionnement
        Label2.Text = lbl2frmApprovisionnement
        CmdCreerAppro.Text = cmdExistefrmApprovisonnement
        CmdAnnuler.Text = strAnnuler
    End Sub

    Private Sub CmdCreerAppro_Click(sender As Object, e As EventArgs) Handles CmdCreerAppro.Click

        Dim TskE As MSProject.Task

        For Each TskE In MsApp.ActiveProject.Tasks
            ' The Tasks collection of a Project file holds Nothing for blank rows, which is why
            ' this check is needed.
            If TskE IsNot Nothing Then
                If TskE.GetField(TypeActID) = gcstPreparationDessin And TskE.OutlineParent.Name <> strPrepDessins Then
                    ' Several matching children under one parent each write the same value to that
                    ' parent.
                    TskE.OutlineParent.SetField(TypeActID, 11)
                    TskE.SetField(TypeActID, 11)
                End If

            End If

        Next
        ' The property is added before SaveAs, so it is saved together with the retyped tasks.
        CType(MsApp.ActiveProject.CustomDocumentProperties, DocumentProperties).Add("Appro", False, DocProperties.offPropertyTypeBoolean, True)
        MsApp.ActiveProject.SaveAs()
        Dessins_Atelier.AppExiste = True
        Me.Hide()
    End Sub

    Private Sub CmdAnnuler_Click(sender As Object, e As EventArgs) Handles CmdAnnuler.Click
        ' Cancelling leaves the project untouched and only reports False.
        Dessins_Atelier.AppExiste = False
        Me.Hide()
    End Sub
End Class
