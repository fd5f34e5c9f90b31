' Saves a copy of the active project with every task, resource and summary note cleared. The copy
' is protected by a password typed into frmMotDePasse. Afterwards, the original is reopened
' read-only and the copy is closed. While this runs, calculation is manual and
' Dessins_Atelier.CopieEnCours is True, and both are reset at the end.
Imports Microsoft.Office.Interop

Module nettoyerproprio
    Sub NettoyerProjet()
        'Objectif : effacer les notes des tâches et des Ressources avant envoi
        Dim t As MSProject.Task

        Dim r As MSProject.Resource
        Dim CheminTempCic As String
        Dim CheminPrincipal As String
        Dim dteProjetDate As DateTime
        Dim FrmMDP As New frmMotDePasse

        MsApp.Calculation = MSProject.PjCalculation.pjManual
        Dessins_Atelier.CopieEnCours = True
        With MsApp
            Dim calendrier As MSProject.Calendar
            calendrier = .ActiveProject.Calendar

            ' The start date is captured first so it can be written back before the save.
            dteProjetDate = .ActiveProject.ProjectStart

            CheminPrincipal = .ActiveProject.FullName
            ' Drops the last four characters of the full name and appends NomFichierProprio, e.g.
            ' "plan.mpp" becomes "plan" followed by NomFichierProprio.
            CheminTempCic = Strings.Left(.ActiveProject.FullName, Len(.ActiveProject.FullName) - 4) & NomFichierProprio
            'Enlever les notes
            For Each r In .ActiveProject.Resources
                ' Blank rows come back as Nothing in Resources.
                If Not r Is Nothing Then
                    r.Notes = ""
                End If
            Next

            For Each t In .ActiveProject.Tasks
                If Not t Is Nothing Then
                    t.Notes = ""
                End If
            Next
            .ActiveProject.ProjectSummaryTask.Notes = ""
            'Rétablir la date du projet
            .ActiveProject.ProjectStart = dteProjetDate
            FrmMDP.ShowDialog()
            ' The save writes the cleared notes only to the new path, so the original file on disk
            ' keeps its notes.
            MsApp.FileSaveAs(CheminTempCic, MSProject.PjFileFormat.pjMPP, , True, , , , , , , , , FrmMDP.TxtMotDePasse.Text, , , True, True)

            MsApp.FileOpenEx(Name:=CheminPrincipal, ReadOnly:=True)
            ' Activating the copy by its path makes FileCloseEx close it rather than the read-only
            ' original, and nothing is saved again.
            MsApp.Projects(CheminTempCic).Activate()
            'Fermer le fichier
            MsApp.FileCloseEx(MSProject.PjSaveType.pjDoNotSave)
        End With

        'Rétablir Calcul automatique
        MsApp.Calculation = MSProject.PjCalculation.pjAutomatic
        Dessins_Atelier.CopieEnCours = False
        MsgBox(msg1NettoyerProp & CheminTempCic)
        MsApp.ViewApply(vueDiagGantt)
    End Sub
End Module
