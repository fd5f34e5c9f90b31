' Builds the task filters and the task and resource groups that the rest of the module applies to
' views. Every filter is created through MsApp.FilterEdit, and each group is created in
' MsApp.ActiveProject, so a project must be open when these routines run. A call with Create:=True
' and OverwriteExisting:=True replaces any filter of that name and sets its first criterion. Later
' calls that pass FieldName:="" and a NewFieldName append one more criterion row, joined to the
' rows before it by strET or strOU. Groups are deleted when they already exist and then re-added,
' so running these routines again does not fail on a duplicate name.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject
Partial Module SubInitialisation

    ''' <summary>
    ''' Builds every task filter in turn; within one filter the order of the calls is the order of
    ''' its criterion rows, so the Create:=True call must come first.
    ''' </summary>
    Public Sub CreerFiltresTaches()

        With MsApp

            .FilterEdit(Name:=filtOctroiContrat, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=.FieldConstantToFieldName(PjField.pjTaskSummary), Test:=strEgal, Value:=strNON, ShowInMenu:=False, ShowSummaryTasks:=False)

            ' Appends a second row, so filtOctroiContrat keeps only non-summary tasks whose
            ' TypeAct is "4".
            .FilterEdit(Name:=filtOctroiContrat, TaskFilter:=True, FieldName:="", NewFieldName:=TypeAct, Test:=strEgal, Value:="4", Operation:=strET, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtAutoRapport, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=TypeAct, Test:=strEgal, Value:="0", ShowInMenu:=False, ShowSummaryTasks:=False)

            ' Joined by strET, so the first branch of filtAutoRapport needs TypeAct "0" on a
            ' non-summary task whose finish and start meet the two fixed date bounds below.
            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=.FieldConstantToFieldName(PjField.pjTaskSummary), Test:=strEgal, Value:=strNON, Operation:=strET, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=.FieldConstantToFieldName(PjField.pjTaskFinish), Test:=strEQUp, Value:="2017-03-07", Operation:=strET, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=.FieldConstantToFieldName(PjField.pjTaskStart), Test:=strEQLow, Value:="2017-03-21", Operation:=strET, ShowSummaryTasks:=False)

            ' The strOU row opens a second branch for TypeAct "3"; the two date rows after it
            ' repeat the same bounds so that this branch is limited by them as well.
            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=TypeAct, Test:=strEgal, Value:="3", Operation:=strOU, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=.FieldConstantToFieldName(PjField.pjTaskFinish), Test:=strEQUp, Value:="2017-03-07", Operation:=strET, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=.FieldConstantToFieldName(PjField.pjTaskStart), Test:=strEQLow, Value:="2017-03-21", Operation:=strET, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtClient, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=.FieldConstantToFieldName(PjField.pjTaskSummary), Test:=strEgal, Value:=strOUI, ShowInMenu:=False, ShowSummaryTasks:=False)

            ' Combined with the summary test above, filtClient keeps summary tasks whose outline
            ' level passes the strEQLow test against 2.
            .FilterEdit(Name:=filtClient, TaskFilter:=True, FieldName:="", NewFieldName:=pjProjNiveauHierarchique, Test:=strEQLow, Value:="2", Operation:=strET, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtDA, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=TypeAct, Test:=strEgal, Value:="1", ShowInMenu:=False, ShowSummaryTasks:=False)

            ' strOU widens filtDA: a task with TypeAct "1" passes, and so does one with "11".
            .FilterEdit(Name:=filtDA, TaskFilter:=True, FieldName:="", NewFieldName:=TypeAct, Test:=strEgal, Value:="11", Operation:=strOU, ShowSummaryTasks:=False)

            .FilterEdit(Name:=FiltDASection, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=TypeAct, Test:=strEgal, Value:="1", ShowInMenu:=False, ShowSummaryTasks:=False)

            ' Two strOU rows let FiltDASection accept TypeAct "1", "2" or "3".
            .FilterEdit(Name:=FiltDASection, TaskFilter:=True, FieldName:="", NewFieldName:=TypeAct, Test:=strEgal, Value:="2", Operation:=strOU, ShowSummaryTasks:=False)

            .FilterEdit(Name:=FiltDASection, TaskFilter:=True, FieldName:="", NewFieldName:=TypeAct, Test:=strEgal, Value:="3", Operation:=strOU, ShowSummaryTasks:=False)

            ' filtDIT and filtODC are the only filters built here with ShowInMenu:=True.
            .FilterEdit(Name:=filtDIT, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=TypeAct, Test:=strEgal, Value:="5", ShowInMenu:=True, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtES, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=.FieldConstantToFieldName(PjField.pjTaskSummary), Test:=strEgal, Value:=strNON, ShowInMenu:=False, ShowSummaryTasks:=False)

            ' Keeps non-summary tasks whose resource names contain strSousEntrepreneur.
            .FilterEdit(Name:=filtES, TaskFilter:=True, FieldName:="", NewFieldName:=.FieldConstantToFieldName(PjField.pjTaskResourceNames), Test:=strContient, Value:=strSousEntrepreneur, Operation:=strET, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtESFixe, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=MsApp.FieldConstantToFieldName(PjField.pjTaskSummary), Test:=strEgal, Value:=strNON, ShowInMenu:=False, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtESFixe, TaskFilter:=True, FieldName:="", NewFieldName:=MsApp.FieldConstantToFieldName(PjField.pjTaskResourceNames), Test:=strContient, Value:="", Operation:=strET, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtResumConsultants, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=.FieldConstantToFieldName(PjField.pjTaskSummary), Test:=strEgal, Value:=strOUI, ShowInMenu:=False, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtResumConsultants, TaskFilter:=True, FieldName:="", NewFieldName:=pjProjNiveauHierarchique, Test:=strEQLow, Value:="3", Operation:=strET, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtODC, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=TypeAct, Test:=strEgal, Value:="6", ShowInMenu:=True, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtDemandePaiement, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=NoItemPaie, Test:=strEQUp, Value:="1", ShowInMenu:=False, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtPourcent, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=.FieldConstantToFieldName(PjField.pjTaskActualStart), Test:=strDif, Value:=strNC, ShowInMenu:=False, ShowSummaryTasks:=False)

            ' filtChaine is the only filter here built with ShowSummaryTasks:=True, so summary
            ' rows stay visible around the matching tasks.
            .FilterEdit(Name:=filtChaine, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=Chaine, Test:=strEgal, Value:=strOUI, ShowInMenu:=False, ShowSummaryTasks:=True)

            .FilterEdit(Name:=filtVentilationClient, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=NoItemPaie, Test:=strEQUp, Value:=1, ShowInMenu:=False, ShowSummaryTasks:=False)

            .FilterEdit(Name:=filtPrepVentilation, Create:=True, OverwriteExisting:=True, TaskFilter:=True, FieldName:=TypeAct, Test:=strEgal, Value:=0, ShowInMenu:=False, ShowSummaryTasks:=False)

        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the resource group grResES in the active project, with assignments shown under
    ''' their resources.
    ''' </summary>
    Public Sub CreerGroupesRessources()

        With MsApp.ActiveProject
            ' Removing any existing group first lets ResourceGroups.Add use the same name without
            ' clashing.
            If ExisteGroupementRessource(grResES) Then .ResourceGroups(grResES).Delete()
            ' Add creates the group with NomResMontantSC as its first criterion; the
            ' GroupCriteria.Add calls below append further levels after it.
            .ResourceGroups.Add(grResES, NomResMontantSC)
            .ResourceGroups(grResES).GroupAssignments = True
            .ResourceGroups(grResES).GroupCriteria.Add(NomResMontantSC, True)
            .ResourceGroups(grResES).GroupCriteria.Add(MsApp.FieldConstantToFieldName(PjField.pjResourceName), True)
            ' Criteria 1 and 2 are set to group on resource values rather than assignment values;
            ' the resource-name criterion added last keeps its default.
            .ResourceGroups(grResES).GroupCriteria(2).Assignment = False
            .ResourceGroups(grResES).GroupCriteria(1).Assignment = False
        End With

    End Sub
    ''' <summary>
    ''' Rebuilds each task group in the active project. Each block removes the old group when
    ''' ExisteGroupement finds it, adds the group with its first field, then appends or adjusts
    ''' later criteria. GroupCriteria(1) always refers to the criterion created by TaskGroups.Add.
    ''' </summary>
    Public Sub CreerGroupesTaches()
        With MsApp.ActiveProject
            If ExisteGroupement(grES) Then .TaskGroups(grES).Delete()
            .TaskGroups.Add(grES, SCDonne)
            ' Groups on SansRetard in one-week intervals counted from the project start date, with
            ' a black Segoe UI 10 bold heading on an aqua cell.
            .TaskGroups(grES).GroupCriteria.Add(SansRetard, True, "Segoe UI", 10, True, False, False, PjColor.pjBlack, PjColor.pjAqua, , PjGroupOn.pjGroupOnDateWeek, .ProjectStart, 1)

            If ExisteGroupement(grDemandePaiement) Then .TaskGroups(grDemandePaiement).Delete()
            ' Groups first by budget cost, then by NoItemPaie as the second level.
            .TaskGroups.Add(grDemandePaiement, MsApp.FieldConstantToFieldName(PjField.pjTaskBudgetCost))

            .TaskGroups(grDemandePaiement).GroupCriteria.Add(NoItemPaie, True)

            If ExisteGroupement(grSectionDevis) Then .TaskGroups(grSectionDevis).Delete()
            .TaskGroups.Add(grSectionDevis, SectionDevis)
            ' Keeps summary rows visible inside the grouping by SectionDevis.
            .TaskGroups(grSectionDevis).ShowSummary = True

            If ExisteGroupement(grMAJ) Then .TaskGroups(grMAJ).Delete()
            .TaskGroups.Add(grMAJ, TypeAct)
            ' Sorts the TypeAct levels in descending order; resource names then subdivide each
            ' TypeAct level.
            .TaskGroups(grMAJ).GroupCriteria(1).Ascending = False
            .TaskGroups(grMAJ).GroupCriteria.Add(MsApp.FieldConstantToFieldName(PjField.pjTaskResourceNames), True)

            If ExisteGroupement(grRapportChantier) Then .TaskGroups(grRapportChantier).Delete()
            .TaskGroups.Add(grRapportChantier, TypeAct)

            If ExisteGroupement(grOctroiSC) Then .TaskGroups(grOctroiSC).Delete()

            If ExisteGroupement(GrDASection) Then .TaskGroups(GrDASection).Delete()
            .TaskGroups.Add(GrDASection, SectionDevis)
            ' Tasks are grouped by SectionDevis, then by NoDessin within each section.
            .TaskGroups(GrDASection).GroupCriteria.Add(NoDessin, True)

            If ExisteGroupement(GrApprovisionnement) Then .TaskGroups(GrApprovisionnement).Delete()
            .TaskGroups.Add(GrApprovisionnement, Surveiller)
            ' Sorts Surveiller in descending order, then subdivides each level by Lumieres and
            ' then by SectionDevis.
            .TaskGroups(GrApprovisionnement).GroupCriteria(1).Ascending = False
            .TaskGroups(GrApprovisionnement).GroupCriteria.Add(Lumieres, True)
            .TaskGroups(GrApprovisionnement).GroupCriteria.Add(SectionDevis, True)

            If ExisteGroupement(grPrepVentilation) Then .TaskGroups(grPrepVentilation).Delete()
            ' A single-level group on resource names.
            .TaskGroups.Add(grPrepVentilation, MsApp.FieldConstantToFieldName(PjField.pjTaskResourceNames))

        End With
    End Sub
End Module
