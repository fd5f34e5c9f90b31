' Resets a Project document: it applies the Gantt view, reinitialises fields and recreates
' everything, then enables the ribbon according to the document's custom properties and records
' Ver under "Macro". Calculation stays manual and CopieEnCours stays True during that stage, and
' both are restored before the result message. The project is saved only when ErreurChamps is
' still False.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.MSProject
Module reinitialiser
    Public NomProjet As String
    Public Sub Reinitialise(Projet As Microsoft.Office.Interop.MSProject.Project)
        Dim FenAppro As New frmAvancement
        Dim FenMessage As New frmMsgBox

        ErreurChamps = False

        ' A failure to apply the Gantt view is ignored so the reset still runs.
        On Error Resume Next
        MsApp.ViewApply(vueDiagGantt, True)
        On Error GoTo 0

        Sep = MsApp.ListSeparator

        FenMessage.Text = MsgReinitialiser

        FenMessage.Show()
        FenMessage.LblMessage.Text = msgCreerChamps
        FenMessage.Refresh()

        InitialiserChamps(Projet)
        FenMessage.Hide()
        CreerTout(True)

        CopieEnCours = True

        ' Calculation stays manual until the property and ribbon work is done.
        MsApp.Calculation = PjCalculation.pjManual

        FenMessage.Show()
        FenMessage.LblMessage.Text = MsgCorrigerChamps
        FenMessage.Refresh()


        ' The first run creates "Macro" as a string, and later runs only overwrite its value.
        If ExistePropriete(Projet, "Macro") Then
            DocProps = Projet.CustomDocumentProperties
            If ExistePropriete(Projet, "Appro") Then
                ActiverRuban(True, True, True)
                FenMessage.Hide()
                FenAppro.Close()
                FenAppro.Dispose()
                NvCalculDessin(False)
                FenMessage.Close()
            Else
                ActiverRuban(True, False, True)
            End If
            DocProps("Macro").Value = Ver
        Else
            ActiverRuban(True, False, True)
            DocProps = Projet.CustomDocumentProperties
            DocProps.Add("Macro", False, MsoDocProperties.msoPropertyTypeString, Ver)
        End If

        MsApp.Calculation = PjCalculation.pjAutomatic
        CopieEnCours = False

        ' The flag was cleared at the start, so only failures from this run skip saving.
        If ErreurChamps = False Then
            MsgBox(msg2Reinit, Microsoft.VisualBasic.MsgBoxStyle.Information, MsgReinitialiser)
            MsApp.FileSave()
        Else
            MsgBox(msg3Reinit, Microsoft.VisualBasic.MsgBoxStyle.Information, MsgReinitialiser)
        End If

        FenMessage.Dispose()
        FenAppro.Dispose()
    End Sub
End Module
