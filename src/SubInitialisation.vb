' Fills an MS Project project with resources and defines the resource filters on the application.
' AjouterRessources first has CreerListeRessource fill the global gRessources array, then adds
' each entry with its group and type. It then copies each of six role names into its global and
' passes it to AjouterConsultant with a role label and a group. The Verification flag is set to
' True for the whole add sequence. CreerFiltresRessources works on MsApp and uses chained
' FilterEdit calls to rebuild three named filters.
Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module SubInitialisation

    'Purporse : Ajouter les ressources nécéssaires
    Public Sub AjouterRessources(Projet As MSProject.Project)
        ' gRessources must be filled before the loop; the loop reads it from index 1 up to its
        ' upper bound, so index 0 is never added.
        CreerListeRessource()
        ' Verification stays True from here until the last AjouterConsultant call returns.
        Verification = True
        For i As Integer = 1 To UBound(gRessources)
            Projet.Resources.Add(gRessources(i).Nomfr)
            ' The resource just added is fetched again by its French name to set Group and Type.
            With Projet.Resources(gRessources(i).Nomfr)
                .Group = gRessources(i).Groupe
                .Type = gRessources(i).Type
            End With
        Next i

        'Définir les ressources particulières comme des ressources de groupe "Consultant"
        gstrArchitecte = strArchitecte
        ' Each role name is first copied into its global, and that global is passed on with a
        ' fixed role label and group.
        AjouterConsultant(Projet, gstrArchitecte, "Architecte", strGroupeConsultant)

        gstrIngStruct = strStructure
        AjouterConsultant(Projet, gstrIngStruct, "Structure", strGroupeConsultant)

        gstrIngMec = strMecanique
        AjouterConsultant(Projet, gstrIngMec, "Mecanique", strGroupeConsultant)

        gstrIngElec = strElectricite
        AjouterConsultant(Projet, gstrIngElec, "Electrique", strGroupeConsultant)

        gstrProp = strProp
        ' The owner and EG roles get their own groups rather than strGroupeConsultant.
        AjouterConsultant(Projet, gstrProp, "Proprietaire", strGroupeProprio)

        gstrEG = strEG
        AjouterConsultant(Projet, gstrEG, "EG", strGroupeEG)

        Verification = False

    End Sub

    ''' <summary>
    ''' Create with OverwriteExisting replaces any earlier filter of the same name, so running this
    ''' again rebuilds the filters instead of adding duplicate criteria.
    ''' </summary>
    Public Sub CreerFiltresRessources()
        With MsApp

            ' First row: resource type equals strCout.
            .FilterEdit(Name:=filtResCoutVentile, TaskFilter:=False, _
                                                   Create:=True, OverwriteExisting:=True, _
                                                   FieldName:=.FieldConstantToFieldName(MSProject.PjField.pjResourceType), Test:=strEgal, _
                                                   Value:=strCout, ShowInMenu:=True, ShowSummaryTasks:=False)


            ' Parenthesis opens a new group joined by strEt, and the strOu rows after it stay
            ' inside that group. The result reads: type = cost AND (group = budget OR specialised
            ' OR staff OR supplier OR EG).
            .FilterEdit(Name:=filtResCoutVentile, TaskFilter:=False, _
                                                      Parenthesis:=True, _
                                                       NewFieldName:=.FieldConstantToFieldName(MSProject.PjField.pjResourceGroup), Test:=strEgal, _
                                                       Value:=strGroupeBudget, _
                                                       Operation:=strEt, ShowSummaryTasks:=False)


            .FilterEdit(Name:=filtResCoutVentile, TaskFilter:=False, _
                                                     NewFieldName:=.FieldConstantToFieldName(MSProject.PjField.pjResourceGroup), Test:=strEgal, _
                                                     Value:=strGroupeSpecialise, Operation:=strOu, ShowSummaryTasks:=False)


            .FilterEdit(Name:=filtResCoutVentile, TaskFilter:=False, _
                                                     NewFieldName:=.FieldConstantToFieldName(MSProject.PjField.pjResourceGroup), Test:=strEgal, _
                                                     Value:=strGroupePersonnel, Operation:=strOu, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtResCoutVentile, TaskFilter:=False, _
                                                     NewFieldName:=.FieldConstantToFieldName(MSProject.PjField.pjResourceGroup), Test:=strEgal, _
                                                     Value:=strGroupeFournisseur, Operation:=strOu, ShowSummaryTasks:=False)


            .FilterEdit(Name:=filtResCoutVentile, TaskFilter:=False, _
                                                     NewFieldName:=.FieldConstantToFieldName(MSProject.PjField.pjResourceGroup), Test:=strEgal, _
                                                     Value:=strGroupeEG, Operation:=strOu, ShowSummaryTasks:=False)


            ' The material filter keeps consumable resources whose material label differs from
            ' "$"; both tests must hold because they are joined by strEt.
            .FilterEdit(Name:=filtResMateriel, TaskFilter:=False, _
                                                           Create:=True, OverwriteExisting:=True, _
                                                           FieldName:=.FieldConstantToFieldName(MSProject.PjField.pjResourceType), Test:=strEgal, _
                                                           Value:=strConsommable, ShowInMenu:=True, ShowSummaryTasks:=False)


            .FilterEdit(Name:=filtResMateriel, TaskFilter:=False, _
                                                           NewFieldName:=.FieldConstantToFieldName(MSProject.PjField.pjResourceMaterialLabel), Test:=strDif, _
                                                           Value:="$", Operation:=strEt, ShowSummaryTasks:=False)


            ' The work filter has a single test: resource type equals strTravail.
            .FilterEdit(Name:=filtResTravail, TaskFilter:=False, _
                                                           Create:=True, OverwriteExisting:=True, _
                                                           FieldName:=.FieldConstantToFieldName(MSProject.PjField.pjResourceType), Test:=strEgal, _
                                                           Value:=strTravail, ShowInMenu:=True, ShowSummaryTasks:=False)

        End With

    End Sub

End Module
