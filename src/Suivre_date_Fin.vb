' Toggles end-date tracking on each call: switching on shows a modal dialog and keeps tracking
' only if General.Cancel is False, then posts a status-bar message; switching off clears the
' status bar.
Imports MSProject = Microsoft.Office.Interop.MSProject

Module SUivre_date_Fin
    '-----------------------------------------------------------------------------
    Public ActiviteFinale, ActiviteASuivre As MSProject.Task  's'il y a une activité suivante
    Public FinProjetPrecedente As Date
    Public SuivreFinActif, FinProjet As Boolean
    '-----------------------------------------------------------------------------
    Public Sub SuivreFin()
        '+
        Dim FormSuivreFin As New frmDateDeFin
        '+
        SuivreFinActif = Not SuivreFinActif
        If SuivreFinActif = True Then
            FormSuivreFin.ShowDialog()
            ' Closed without OK, the dialog leaves Cancel True and tracking stays off.
            SuivreFinActif = Not General.Cancel
            If SuivreFinActif Then General.MsApp.StatusBar = Langues.gmsgSuivreFin
        Else
            General.MsApp.StatusBar = ""
        End If
        ' The form is created on every call, so it is disposed on both branches, even when it was
        ' never shown.
        FormSuivreFin.Dispose()
    End Sub
End Module
'-----------------------------------------------------------------------------
