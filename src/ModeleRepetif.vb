Imports Microsoft.Office.Interop

Module ModeleRepetif

    Sub Repetermodele(NomFichier As String, NbrRepetition As Integer, DebutEtage As Integer, NomZone As String)
        'Sub qui gère l'insertion du modèle répétitif
        Dim NumLigne As Integer
        Dim plusNumLigne As Long
        Dim numLigneParent As Integer
        Dim IdParent As Long
        With MsApp
            ' The UniqueID stays fixed while row IDs shift with each insertion, so each pass finds
            ' the parent by it.
            IdParent = .ActiveCell.Task.UniqueID
            plusNumLigne = .ActiveCell.Task.ID
            .OutlineShowTasks(MSProject.PJTaskOutlineShowLevel.pjTaskOutlineShowLevel3, False)
            If Not String.IsNullOrEmpty(NomFichier) Then
                ' Nothing is inserted when NbrRepetition is below 1.
                For NumLigne = 1 To NbrRepetition
                    .Find(MsApp.FieldConstantToFieldName(MSProject.PjField.pjTaskUniqueID), strEgal, Str(IdParent))
                    ' The copy is inserted at the parent's row, so its first row has this ID.
                    numLigneParent = .ActiveCell.Task.ID
                    .ConsolidateProjects(NomFichier, False, False)
                    If NumLigne = 1 Then
                        .OutlineIndent()
                    Else : .OutlineOutdent()
                    End If
                    .OutlineShowAllTasks()
                    .SelectEnd()
                    .EditGoTo(.ActiveCell.Task.ID)
                    plusNumLigne = .ActiveCell.Task.ID - numLigneParent
                    ' The selection runs from the copy's first row (counted from the top) down to its last row.
                    .SelectTaskField(numLigneParent, strNom, False, , plusNumLigne, True)
                    ' Copy n gets floor DebutEtage - 1 + n. With DebutEtage 3 and three copies,
                    ' that gives 3, 4 and 5. Earlier copies no longer hold XXX, so only the new
                    ' one is numbered.
                    .ReplaceEx(strNom, strContient, "XXX", DebutEtage - 1 + NumLigne, True, True, False, , , True)
                    ' ZZZ is replaced only when a zone name is given.
                    If Not String.IsNullOrEmpty(NomZone) Then
                        .SelectTaskField(numLigneParent, strNom, False, , plusNumLigne, True)
                        .ReplaceEx(strNom, strContient, "ZZZ", NomZone, True, True, False, , , False)
                    End If
                Next
            End If
        End With
    End Sub
End Module
