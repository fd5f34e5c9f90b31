Imports MSProject = Microsoft.Office.Interop.MSProject


Partial Module SubInitialisation


    ''' <summary>
    ''' Rebuilds every custom task table the add-in uses. Each group starts with a call that creates
    ''' its table and overwrites any table of the same name. Changes users made to these tables are
    ''' therefore replaced each time this runs.
    ''' </summary>
    Public Sub CreerTablesTaches()

        ' General.MsApp must be set before this runs, or the first call throws. Only the first
        ' call of each group passes Create and OverwriteExisting as True, with the ID field as
        ' FieldName, which leaves a table holding just the ID column. Later calls pass their field
        ' as NewFieldName and leave ColumnPosition empty, so each one is appended on the right and
        ' the order of the calls is the order of the columns. Built-in fields go through
        ' FieldConstantToFieldName so the name matches the language of the running Project. An
        ' empty title keeps the field's own name. Date format pjDateDefault keeps the project's
        ' default format.
        With General.MsApp
            'Modification de la table "Client."
            .TableEditEx(Langues.tabClient, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The task name column is the only one here with text wrapping on, since it is the
            ' widest and longest field.
            .TableEditEx(Langues.tabClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.strNomTache, 40, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Start becomes the third column of the client table, after ID and task name. Start,
            ' duration and finish all use a width of 10 with right alignment. Moving any of these
            ' three calls moves its column, because position comes only from call order.
            .TableEditEx(Langues.tabClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskStart), "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Duration sits between start and finish here, so the client table reads start,
            ' duration, finish from left to right. The consultants table further down swaps the
            ' last two.
            .TableEditEx(Langues.tabClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Finish closes the date block at width 10. The percent-complete column that follows
            ' is a little wider, at 12.
            .TableEditEx(Langues.tabClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' A final False argument is ShowAddNewColumn, which hides Project's Add New Column
            ' placeholder in this table.
            .TableEditEx(Langues.tabClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskPercentComplete), "", 12, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)

            'Modification de la table "Consultants"
            .TableEditEx(Langues.tabConsultants, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The consultants table uses a 57-wide, left-aligned name column, while the client
            ' table's name column is 40 wide and right-aligned. Both wrap and both use the
            ' strNomTache title.
            .TableEditEx(Langues.tabConsultants, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.strNomTache, 57, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Start keeps the same width and alignment as in the client table, so the column order
            ' is the only difference in the date block between the two tables.
            .TableEditEx(Langues.tabConsultants, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskStart), "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Finish is added before Duration here, the reverse of the client table, because each
            ' call appends its column after the previous one.
            .TableEditEx(Langues.tabConsultants, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Duration lands after finish only because its call comes after the finish call.
            ' Swapping these two calls would give the client table's order again.
            .TableEditEx(Langues.tabConsultants, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Percent complete is the last column here and, like the closing call of the client
            ' table, passes False for ShowAddNewColumn.
            .TableEditEx(Langues.tabConsultants, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskPercentComplete), "", 12, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)

            'Modification de la table "coût".
            .TableEditEx(Langues.tabcoût, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Every call in this cost group passes pjLeft for the title alignment, so headings are
            ' left-aligned rather than centred as in the other tables.
            .TableEditEx(Langues.tabcoût, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.strNomTache, 24, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , True)
            ' Fixed cost opens the money columns. Each money column in this group, from fixed cost
            ' to remaining cost, is 11 wide and right-aligned.
            .TableEditEx(Langues.tabcoût, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFixedCost), "", 11, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' pjTaskCost is titled with strCoutTotal, so its header shows that text instead of the
            ' field's own name.
            .TableEditEx(Langues.tabcoût, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskCost), Langues.strCoutTotal, 11, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Baseline cost goes between total cost and cost variance, under the strPlanification
            ' title.
            .TableEditEx(Langues.tabcoût, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskBaselineCost), Langues.strPlanification, 11, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Project derives cost variance from cost and baseline cost, the two fields placed
            ' just before it. For a cost of 1200 and a baseline cost of 1000, this column shows
            ' 200.
            .TableEditEx(Langues.tabcoût, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskCostVariance), Langues.strVariation, 11, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Actual cost uses the strActual title. Together with remaining cost next to it, it
            ' splits the total cost shown three columns to the left.
            .TableEditEx(Langues.tabcoût, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualCost), Langues.strActual, 11, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Remaining cost closes the cost table. Project keeps it equal to cost minus actual
            ' cost, so a task with a cost of 1000 and an actual cost of 400 shows 600 here.
            .TableEditEx(Langues.tabcoût, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskRemainingCost), Langues.strRestant, 11, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False, False)

            'Modification de la table "Demande de paiement".
            .TableEditEx(Langues.tabDemandePaiement, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 10, MSProject.PjAlignment.pjRight, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' The task name here has an empty title and is 70 wide with wrapping, the widest
            ' column of the payment request table. The ID call that opens this group already
            ' passes False for ShowAddNewColumn.
            .TableEditEx(Langues.tabDemandePaiement, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), "", 70, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Task cost is shown as the amount to bill, under strTotalAFacturer and 21 wide. The
            ' actual cost column that ends this table uses the same width.
            .TableEditEx(Langues.tabDemandePaiement, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskCost), Langues.strTotalAFacturer, 21, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Fields from General are passed as names, not constants, so each must hold a field
            ' name or alias Project recognises in the open project.
            .TableEditEx(Langues.tabDemandePaiement, True, , , , , General.PourcentageAch, Langues.strPourcentageAcheve, 15, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Actual cost closes the payment request table under the strExecuteADate title. Like
            ' the ID call of this group, it passes False for ShowAddNewColumn.
            .TableEditEx(Langues.tabDemandePaiement, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualCost), Langues.strExecuteADate, 21, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)

            'Modification de la table "Dessins et Ateliers".
            .TableEditEx(Langues.tabDessinsAteliers, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 10, MSProject.PjAlignment.pjRight, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' Columns appear in call order, not in the order of the numbers in the vueDACol
            ' titles: col15 comes second and col16 comes before col14.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.Surveiller, Langues.vueDACol15, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' General.Lumieres is the only data column of this table with centred cells. It is 10
            ' wide and comes third, after ID and General.Surveiller.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.Lumieres, Langues.vueDACol2, 10, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.SectionDevis and General.NoDessin are 10 wide each and come before the task
            ' name. The section selection table further down reuses both fields without a title.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.SectionDevis, Langues.vueDACol3, 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The drawing number is the last field before the task name. Adding a call here would
            ' shift the name and each later column one place to the right.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.NoDessin, Langues.vueDACol4, 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The task name is titled with vueDACol5 rather than strNomTache, is 57 wide and
            ' left-aligned, and is the only column of this table that passes True for WrapText.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.vueDACol5, 57, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' General.DessinRequis opens a run of 15-wide, right-aligned columns that lasts to the
            ' end of this table. The one exception is General.EtatDessin, at 20.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.DessinRequis, Langues.vueDACol6, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            'On remplace "pjTaskActualStart par pjTaskActualFinish car c'est le temoin de completion.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), Langues.vueDACol7, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.SoumisArch, General.ARecevoirARch and General.RecuArch are added in that
            ' order, so their columns read left to right in the same sequence.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.SoumisArch, Langues.vueDACol8, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' If this call throws because Project does not know the field name held by
            ' General.ARecevoirARch, the exception leaves the Sub. The later columns and all the
            ' tables after this one are then not rebuilt, since the Sub has no error handling.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.ARecevoirARch, Langues.vueDACol9, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.RecuArch is titled with vueDACol10 and, like its neighbours, has
            ' right-aligned cells and a centred title.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.RecuArch, Langues.vueDACol10, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.EtatDessin is the only column after the task name that is 20 wide instead of
            ' 15.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.EtatDessin, Langues.vueDACol11, 20, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.RetourST, under vueDACol12, comes directly before the two delivery columns.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.RetourST, Langues.vueDACol12, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Planned delivery is added before required delivery, so it sits to its left in the
            ' table.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.LivPrev, Langues.vueDACol16, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' General.LivRequise, titled vueDACol14, follows the planned delivery column. The same
            ' field also feeds the site report table and the short-term plan table.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.LivRequise, Langues.vueDACol14, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.DureeFab, titled vueDACol17, is placed after both delivery dates and before
            ' the margin column.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.DureeFab, Langues.vueDACol17, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.MargeFab, titled vueDACol18, is the last column of the shop drawing table,
            ' so a new column for this table belongs after this call.
            .TableEditEx(Langues.tabDessinsAteliers, True, , , , , General.MargeFab, Langues.vueDACol18, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)

            'Modification de la table "Sélection Dessins et Ateliers".
            .TableEditEx(Langues.TabDASection, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 10, MSProject.PjAlignment.pjRight, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' The indicators column shows Project's task icons and takes no title.
            .TableEditEx(Langues.TabDASection, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskIndicators), "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.SectionDevis appears here with an empty title, so its header shows the
            ' field's own name or alias instead of the vueDACol3 title used in the shop drawing
            ' table.
            .TableEditEx(Langues.TabDASection, True, , , , , General.SectionDevis, "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.NoDessin likewise drops the vueDACol4 title it has in the shop drawing
            ' table, and keeps the same 10 width.
            .TableEditEx(Langues.TabDASection, True, , , , , General.NoDessin, "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The task name here is 57 wide, left-aligned and wrapping. It matches the shop
            ' drawing table's name column in everything but the title.
            .TableEditEx(Langues.TabDASection, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), "", 57, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Duration opens a run of seven 15-wide, right-aligned columns that lasts to the end
            ' of this table.
            .TableEditEx(Langues.TabDASection, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), "", 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Start and finish here are the scheduled dates. The actual dates follow in the next
            ' two calls.
            .TableEditEx(Langues.TabDASection, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskStart), "", 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Scheduled finish follows scheduled start, so each row shows the planned dates before
            ' the actual ones.
            .TableEditEx(Langues.TabDASection, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), "", 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Actual start comes after scheduled finish. If these calls are reordered, the planned
            ' and actual pairs no longer sit side by side.
            .TableEditEx(Langues.TabDASection, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualStart), "", 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Actual finish completes the actual pair and is followed by the two link columns.
            .TableEditEx(Langues.TabDASection, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), "", 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Predecessors and successors list linked tasks by their ID, the same number shown in
            ' the first column of this table.
            .TableEditEx(Langues.TabDASection, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskPredecessors), "", 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Successors is the last column. Only the first call of this group passes False for
            ' ShowAddNewColumn.
            .TableEditEx(Langues.TabDASection, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskSuccessors), "", 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)

            'Modification de la table "Demande de travaux intérimaire".
            .TableEditEx(Langues.tabDIT, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 10, MSProject.PjAlignment.pjRight, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' The ID column of this table is 10 wide and right-aligned, wider than the 5-wide
            ' centred ID used in the client, cost and report tables.
            .TableEditEx(Langues.tabDIT, True, , , , , General.LumDIT, Langues.strlLumieres, 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The task name here is 47 wide and passes False for WrapText, so long names do not
            ' wrap onto further lines in this table.
            .TableEditEx(Langues.tabDIT, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), "", 47, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Duration follows the name. Every column of this table after ID, including the light
            ' and name columns, has left-aligned cells.
            .TableEditEx(Langues.tabDIT, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), "", 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Actual start is shown under the strEmission title, 15 wide, directly after duration.
            .TableEditEx(Langues.tabDIT, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualStart), Langues.strEmission, 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The scheduled finish is shown under the required-date title, with its heading
            ' left-aligned (pjLeft) unlike its neighbours.
            .TableEditEx(Langues.tabDIT, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), Langues.strRequis, 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Actual finish follows the required date under strReponse. With actual start two
            ' columns earlier, each row shows both actual dates on either side of the scheduled
            ' finish.
            .TableEditEx(Langues.tabDIT, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), Langues.strReponse, 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Resource names are 20 wide and follow the three date columns.
            .TableEditEx(Langues.tabDIT, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskResourceNames), "", 20, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Free slack and total slack come next. Project calculates both from the schedule, so
            ' neither column accepts typed values.
            .TableEditEx(Langues.tabDIT, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFreeSlack), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Total slack follows free slack, and both are 15 wide.
            .TableEditEx(Langues.tabDIT, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskTotalSlack), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Successors is the last built-in field of this table, placed before the custom
            ' activity type column.
            .TableEditEx(Langues.tabDIT, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskSuccessors), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.TypeAct has an empty title, so the custom field's own name or alias is
            ' shown.
            .TableEditEx(Langues.tabDIT, True, , , , , General.TypeAct, "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False, False)

            'Modification de la table "E et S"
            .TableEditEx(Langues.tabES, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The task name in this table is 47 wide, wraps and is left-aligned, under the
            ' strNomTache title.
            .TableEditEx(Langues.tabES, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.strNomTache, 47, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Start, duration and finish follow in the same order and with the same widths as in
            ' the client table.
            .TableEditEx(Langues.tabES, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskStart), "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Duration stays between start and finish, 10 wide and right-aligned.
            .TableEditEx(Langues.tabES, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Finish closes the date block, before the progress column.
            .TableEditEx(Langues.tabES, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), "", 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.PourcentageAch is shown here under strAvancement, 15 wide and left-aligned.
            ' The payment request table shows the same field under strPourcentageAcheve with
            ' centred cells.
            .TableEditEx(Langues.tabES, True, , , , , General.PourcentageAch, Langues.strAvancement, 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Task cost is titled strCoutVentile and is 13 wide. It ends this table with
            ' ShowAddNewColumn set to False.
            .TableEditEx(Langues.tabES, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskCost), Langues.strCoutVentile, 13, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)

            'Modification de la table "Fournisseurs."
            .TableEditEx(Langues.tabFournisseurs, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The state column uses General.Surveiller, the same field the shop drawing table
            ' places second.
            .TableEditEx(Langues.tabFournisseurs, True, , , , , General.Surveiller, Langues.strEtat, 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The task name is 40 wide, right-aligned and wrapping, the same settings as the
            ' client table's name column but with an empty title.
            .TableEditEx(Langues.tabFournisseurs, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), "", 40, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Actual finish is titled strLivraison and is 10 wide. It ends the four-column
            ' suppliers table with ShowAddNewColumn set to False.
            .TableEditEx(Langues.tabFournisseurs, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), Langues.strLivraison, 10, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)

            'Modification de la table "Insertion rapport de chantier".
            .TableEditEx(Langues.tabInsRapportChantier, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Every call in this group passes False for HeaderAutoRowHeightAdjustment, so header
            ' height does not grow to fit long localised titles.
            .TableEditEx(Langues.tabInsRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), "", 55, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, False, , True)
            ' Actual start is titled strADebute and is 14 wide. The site report table below
            ' repeats the same title and width.
            .TableEditEx(Langues.tabInsRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualStart), Langues.strADebute, 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Actual finish under strTermineLe is right-aligned and 18 wide. The same field
            ' appears again two columns later under another title.
            .TableEditEx(Langues.tabInsRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), Langues.strTermineLe, 18, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Actual duration, titled strADure and 11 wide, sits between the two actual finish
            ' columns.
            .TableEditEx(Langues.tabInsRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualDuration), Langues.strADure, 11, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' pjTaskActualFinish is added a second time, titled strLivreLe. Both columns read one
            ' field, so they always show the same date for a task.
            .TableEditEx(Langues.tabInsRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), Langues.strLivreLe, 17, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, False, , False)
            ' Scheduled start opens the planned block under StrDebutPrev, so the actual values sit
            ' to the left of the planned ones.
            .TableEditEx(Langues.tabInsRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskStart), Langues.StrDebutPrev, 17, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Duration is titled strDureePrev and is 15 wide, placed between planned start and
            ' planned finish.
            .TableEditEx(Langues.tabInsRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), Langues.strDureePrev, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Finish, titled strFinPrev and 16 wide, closes the planned dates before the delivery
            ' and remarks columns.
            .TableEditEx(Langues.tabInsRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), Langues.strFinPrev, 16, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Planned delivery comes from General.LivPrev here, while the site report table below
            ' uses General.LivRequise under the same title.
            .TableEditEx(Langues.tabInsRapportChantier, True, , , , , General.LivPrev, Langues.strLivPrev, 17, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, False, , False)
            ' General.Commentaires, 36 wide and right-aligned under strRem, ends this table and
            ' hides the Add New Column placeholder.
            .TableEditEx(Langues.tabInsRapportChantier, True, , , , , General.Commentaires, Langues.strRem, 36, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False, False)

            'Modification de la table "Propriétés".
            .TableEditEx(Langues.tabPropriete, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 10, MSProject.PjAlignment.pjLeft, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' The name column is only 10 wide and does not wrap; the table is meant for the date
            ' and slack columns that follow.
            .TableEditEx(Langues.tabPropriete, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.strNomTache, 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Early start opens the calculated dates. Each column of this table, ID included, is
            ' 10 wide and left-aligned.
            .TableEditEx(Langues.tabPropriete, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskEarlyStart), "", 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Early finish pairs with early start. The late dates follow, so each row reads the
            ' early pair first and then the late pair.
            .TableEditEx(Langues.tabPropriete, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskEarlyFinish), "", 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Late start and late finish are calculated by Project, so these columns display
            ' values but do not take input.
            .TableEditEx(Langues.tabPropriete, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskLateStart), "", 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Late finish completes the late pair, before the two slack columns.
            .TableEditEx(Langues.tabPropriete, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskLateFinish), "", 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Free slack comes before total slack, and both are 10 wide.
            .TableEditEx(Langues.tabPropriete, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFreeSlack), "", 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Total slack is the last column and passes False for ShowAddNewColumn.
            .TableEditEx(Langues.tabPropriete, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskTotalSlack), "", 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, False, , False, False)

            'Modification de la table "Rapport de chantier".
            .TableEditEx(Langues.tabRapportChantier, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 3, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Every call in this site report group passes a row height of 3 instead of 1. A column
            ' added to this table should pass 3 as well so all calls agree.
            .TableEditEx(Langues.tabRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), "", 53, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 3, , MSProject.PjAlignment.pjLeft, False, , True)
            ' The columns from here match the report insertion table in field, title and width.
            ' The exceptions are the name column (53 here, 55 there), the delivery field and the
            ' row height.
            .TableEditEx(Langues.tabRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualStart), Langues.strADebute, 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 3, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Actual finish is under strTermineLe, 18 wide and right-aligned, as in the report
            ' insertion table.
            .TableEditEx(Langues.tabRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), Langues.strTermineLe, 18, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 3, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Actual duration, under strADure and 11 wide, sits between the two actual finish
            ' columns.
            .TableEditEx(Langues.tabRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualDuration), Langues.strADure, 11, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 3, , MSProject.PjAlignment.pjCenter, False, , False)
            ' This second actual finish column, under strLivreLe, reads the same field as the
            ' strTermineLe column two places to its left.
            .TableEditEx(Langues.tabRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), Langues.strLivreLe, 17, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 3, , MSProject.PjAlignment.pjLeft, False, , False)
            ' Planned start is under StrDebutPrev, right-aligned and 17 wide.
            .TableEditEx(Langues.tabRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskStart), Langues.StrDebutPrev, 17, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 3, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Planned duration is under strDureePrev and is 15 wide.
            .TableEditEx(Langues.tabRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), Langues.strDureePrev, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 3, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Planned finish is under strFinPrev and is 16 wide.
            .TableEditEx(Langues.tabRapportChantier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), Langues.strFinPrev, 16, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 3, , MSProject.PjAlignment.pjCenter, False, , False)
            ' Here the strLivPrev column reads General.LivRequise. Changing the field in this call
            ' leaves the report insertion table as it is.
            .TableEditEx(Langues.tabRapportChantier, True, , , , , General.LivRequise, Langues.strLivPrev, 17, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 3, , MSProject.PjAlignment.pjLeft, False, , False)
            ' General.Commentaires, 36 wide, ends the site report table with ShowAddNewColumn set
            ' to False and the same row height of 3 as the rest of the group.
            .TableEditEx(Langues.tabRapportChantier, True, , , , , General.Commentaires, Langues.strRem, 36, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 3, , MSProject.PjAlignment.pjCenter, False, , False, False)

            'Modification de la table "Ventilation client".
            .TableEditEx(Langues.tabVentilationClient, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Titles in this group are left-aligned up to the name column and centred from the
            ' cost column on.
            .TableEditEx(Langues.tabVentilationClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskIndicators), "", 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , True)
            ' The task name is 61 wide and wraps. It follows an indicators column that also passes
            ' True for WrapText.
            .TableEditEx(Langues.tabVentilationClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.strNomTache, 61, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , True)
            ' Task cost is titled strTotalAFacturer and is 16 wide, narrower than the 21-wide
            ' column with the same title in the payment request table.
            .TableEditEx(Langues.tabVentilationClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskCost), Langues.strTotalAFacturer, 16, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' From here to the end of this group, every call repeats False for ShowAddNewColumn.
            .TableEditEx(Langues.tabVentilationClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), "", 12, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' Start is 18 wide. Start, finish, total slack, predecessors, successors and resource
            ' names all use that width, while duration is 12.
            .TableEditEx(Langues.tabVentilationClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskStart), "", 18, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' Finish follows start directly, 18 wide and right-aligned.
            .TableEditEx(Langues.tabVentilationClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), "", 18, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' Total slack comes after the dates. Project calculates it, so it cannot be edited in
            ' this table.
            .TableEditEx(Langues.tabVentilationClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskTotalSlack), "", 18, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' Predecessors comes before successors, and both list linked tasks by ID.
            .TableEditEx(Langues.tabVentilationClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskPredecessors), "", 18, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' Successors is 18 wide, like the predecessors column before it.
            .TableEditEx(Langues.tabVentilationClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskSuccessors), "", 18, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' Resource names end the pay breakdown table. This is the last of seven calls in a row
            ' that pass False for ShowAddNewColumn.
            .TableEditEx(Langues.tabVentilationClient, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskResourceNames), "", 18, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)

            'Creation de la table "Vérifier échéancier"
            .TableEditEx(Langues.tabVerifierEcheancier, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' This table and the comparison table below share the same scheduling columns but
            ' place their code and text fields differently.
            .TableEditEx(Langues.tabVerifierEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskIndicators), "", 6, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' The task name is 57 wide and wraps, with a centred title. The comparison table uses
            ' the same settings.
            .TableEditEx(Langues.tabVerifierEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.strNomTache, 57, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' General.CodeVer and General.TexteVer follow the name column and keep their own field
            ' names, as their titles are empty.
            .TableEditEx(Langues.tabVerifierEcheancier, True, , , , , General.CodeVer, "", 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' The text column is 60 wide and wraps, so longer text shows on several lines.
            .TableEditEx(Langues.tabVerifierEcheancier, True, , , , , General.TexteVer, "", 60, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , True, False)
            ' Duration, start and finish are each 14 wide with left-aligned cells, the same as in
            ' the comparison table.
            .TableEditEx(Langues.tabVerifierEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), "", 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Start follows duration, so this table reads duration, start, finish rather than the
            ' client table's start, duration, finish.
            .TableEditEx(Langues.tabVerifierEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskStart), "", 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Finish closes the date block, before the link columns.
            .TableEditEx(Langues.tabVerifierEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), "", 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Predecessors is 16 wide and successors 15, the same widths the comparison table
            ' uses.
            .TableEditEx(Langues.tabVerifierEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskPredecessors), "", 16, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Successors is 15 wide, placed before the resource names.
            .TableEditEx(Langues.tabVerifierEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskSuccessors), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Resource names, titled strInterv and 20 wide, are the last column of the check
            ' table.
            .TableEditEx(Langues.tabVerifierEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskResourceNames), Langues.strInterv, 20, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)

            'Creation de la table "Comparer échéancier"
            .TableEditEx(Langues.tabComparerEcheancier, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The indicators column is 6 wide, just enough for icons.
            .TableEditEx(Langues.tabComparerEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskIndicators), "", 6, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' The task name, with the strNomTache title, is 57 wide and wraps, the same as in the
            ' check table.
            .TableEditEx(Langues.tabComparerEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.strNomTache, 57, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Duration is 14 wide and opens the scheduling columns shared with the check table.
            .TableEditEx(Langues.tabComparerEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), "", 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Start is 14 wide and follows duration, as in the check table.
            .TableEditEx(Langues.tabComparerEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskStart), "", 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Finish is 14 wide and closes the date block.
            .TableEditEx(Langues.tabComparerEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), "", 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Predecessors is 16 wide.
            .TableEditEx(Langues.tabComparerEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskPredecessors), "", 16, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Successors is 15 wide.
            .TableEditEx(Langues.tabComparerEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskSuccessors), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Resource names are titled strInterv and are 20 wide. In this table the code and text
            ' columns come after them.
            .TableEditEx(Langues.tabComparerEcheancier, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskResourceNames), Langues.strInterv, 20, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The code and text fields go last in this table, after the resource names, unlike the
            ' schedule check table.
            .TableEditEx(Langues.tabComparerEcheancier, True, , , , , General.CodeComp, "", 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' General.TexteComp is 60 wide and wraps, like General.TexteVer in the check table. It
            ' ends this table with ShowAddNewColumn set to False.
            .TableEditEx(Langues.tabComparerEcheancier, True, , , , , General.TexteComp, "", 60, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , True, False)

            'Creation de la table "Octroi de contrat"
            .TableEditEx(Langues.tabODC, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 10, MSProject.PjAlignment.pjLeft, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' This group repeats the column layout of the interim work request table, with only
            ' the last call turning off the Add New Column placeholder.
            .TableEditEx(Langues.tabODC, True, , , , , General.LumDIT, Langues.strlLumieres, 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The task name is 47 wide and passes False for WrapText, as in the interim work
            ' request table.
            .TableEditEx(Langues.tabODC, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), "", 47, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Duration is 10 wide and left-aligned.
            .TableEditEx(Langues.tabODC, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), "", 10, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Actual start is shown under strEmission and is 15 wide.
            .TableEditEx(Langues.tabODC, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualStart), Langues.strEmission, 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Scheduled finish is under strRequis with a left-aligned title, the only title in
            ' this group that is not centred.
            .TableEditEx(Langues.tabODC, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), Langues.strRequis, 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Actual finish is shown under strReponse.
            .TableEditEx(Langues.tabODC, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), Langues.strReponse, 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Resource names are 20 wide.
            .TableEditEx(Langues.tabODC, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskResourceNames), "", 20, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Free slack is 15 wide and calculated by Project.
            .TableEditEx(Langues.tabODC, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFreeSlack), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Total slack is 15 wide and calculated by Project.
            .TableEditEx(Langues.tabODC, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskTotalSlack), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Successors end the table and pass False for ShowAddNewColumn.
            .TableEditEx(Langues.tabODC, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskSuccessors), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)

            'Creation de la table "Plan à court terme"
            .TableEditEx(Langues.tabPlanCourtTerme, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 5, MSProject.PjAlignment.pjLeft, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Start and finish are centred and titled as must-start and must-finish dates for the
            ' short-term plan.
            .TableEditEx(Langues.tabPlanCourtTerme, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.strNomTache, 53, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Start is titled strDoitDebute and is 20 wide, with both its cells and its title
            ' centred.
            .TableEditEx(Langues.tabPlanCourtTerme, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskStart), Langues.strDoitDebute, 20, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Finish is under strDoitFin, with the same width and centring as the start column.
            .TableEditEx(Langues.tabPlanCourtTerme, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskFinish), Langues.strDoitFin, 20, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Duration, under strDureePrev, is centred in its cells but has a left-aligned title.
            .TableEditEx(Langues.tabPlanCourtTerme, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), Langues.strDureePrev, 14, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' This column passes pjDate_mm_dd_yy as the date format instead of pjDateDefault, so it
            ' does not follow the project's default date format like the other date columns.
            .TableEditEx(Langues.tabPlanCourtTerme, True, , , , , General.LivRequise, Langues.strLivReq, 19, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDate_mm_dd_yy, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Resource names are centred and 30 wide, under the contributor title.
            .TableEditEx(Langues.tabPlanCourtTerme, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskResourceNames), Langues.strInterv, 30, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.Commentaires, under strRem and 40 wide here, ends the short-term plan with
            ' ShowAddNewColumn set to False.
            .TableEditEx(Langues.tabPlanCourtTerme, True, , , , , General.Commentaires, Langues.strRem, 40, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)

            'Creation de la table "Octroi de contrat"
            .TableEditEx(Langues.tabOctroiContrat, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 10, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' Langues.tabOctroiContrat is a separate table from Langues.tabODC above, despite the
            ' shared heading; the calls from here on add its columns.
            .TableEditEx(Langues.tabOctroiContrat, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), "", 70, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' General.SansRetard wraps and keeps its own field name, as the title is empty.
            .TableEditEx(Langues.tabOctroiContrat, True, , , , , General.SansRetard, "", 20, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Late finish is shown under strDateLim. Project calculates it as the latest date the
            ' task can finish without delaying the project.
            .TableEditEx(Langues.tabOctroiContrat, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskLateFinish), Langues.strDateLim, 20, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.MontantContrat is right-aligned like the other amounts, under the budget
            ' amount title.
            .TableEditEx(Langues.tabOctroiContrat, True, , , , , General.MontantContrat, Langues.strMontantBudgetaire, 20, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Actual finish, under strDateOctr, ends the contract award table. It is right-aligned
            ' and 20 wide, like the deadline and amount columns.
            .TableEditEx(Langues.tabOctroiContrat, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), Langues.strDateOctr, 20, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)

            ' Builds the pay breakdown preparation table: ID, pay item number, task name and
            ' resource names, in that order.
            .TableEditEx(Langues.tabPreparerVentilation, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 10, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' General.NoItemPaie is titled from Langues.NomNoItemPaie and centred.
            .TableEditEx(Langues.tabPreparerVentilation, True, , , , , General.NoItemPaie, Langues.NomNoItemPaie, 18, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The task name is 73 wide and wraps.
            .TableEditEx(Langues.tabPreparerVentilation, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), "", 73, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Resource names are also 73 wide and wrap, so the name and resource columns are
            ' equally wide.
            .TableEditEx(Langues.tabPreparerVentilation, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskResourceNames), "", 73, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)

            ' Builds the template preparation table, with duration, predecessors, successors and
            ' resources after the task name.
            .TableEditEx(Langues.tabPreparerGabarit, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 10, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' The task name is 53 wide and wraps, with the strNomTache title.
            .TableEditEx(Langues.tabPreparerGabarit, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.strNomTache, 53, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Duration is 14 wide, centred in its cells, with a left-aligned title.
            .TableEditEx(Langues.tabPreparerGabarit, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskDuration), "", 14, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Predecessors is 20 wide and centred.
            .TableEditEx(Langues.tabPreparerGabarit, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskPredecessors), "", 20, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' This call also passes pjDate_mm_dd_yy as the date format instead of pjDateDefault,
            ' and its title is left-aligned.
            .TableEditEx(Langues.tabPreparerGabarit, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskSuccessors), "", 19, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDate_mm_dd_yy, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Resource names, 30 wide and centred, end the template table.
            .TableEditEx(Langues.tabPreparerGabarit, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskResourceNames), "", 30, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)

            'Creation de la table "Dates Invalides"
            .TableEditEx(Langues.tabDatesInvalides, True, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjTaskID), , "", 10, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
            ' Builds the invalid dates table, with indicators, actual dates and scheduled values
            ' ahead of the explanation text.
            .TableEditEx(Langues.tabDatesInvalides, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskIndicators), "", 6, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' The task name is 53 wide and wraps, after a 6-wide indicators column.
            .TableEditEx(Langues.tabDatesInvalides, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskName), Langues.strNomTache, 53, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Actual start comes before the scheduled values and is 15 wide.
            .TableEditEx(Langues.tabDatesInvalides, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualStart), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Actual finish is 15 wide and has a left-aligned title, unlike actual start.
            .TableEditEx(Langues.tabDatesInvalides, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Scheduled duration, start and finish are shown beside the actual start and finish so
            ' they can be compared.
            .TableEditEx(Langues.tabDatesInvalides, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskScheduledDuration), "", 14, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' Scheduled start is 15 wide, with a centred title.
            .TableEditEx(Langues.tabDatesInvalides, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskScheduledStart), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Scheduled finish has a left-aligned title and comes just before the explanation text
            ' column.
            .TableEditEx(Langues.tabDatesInvalides, True, , , , , .FieldConstantToFieldName(MSProject.PjField.pjTaskScheduledFinish), "", 15, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , False)
            ' The explanation column is the widest in this table at 80, wraps, and hides the Add
            ' New Column placeholder.
            .TableEditEx(Langues.tabDatesInvalides, True, , , , , General.TexteDatesInv, Langues.strDatesInvalides, 80, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjLeft, , , True, False)

        End With


    End Sub

    ''' <summary>
    ''' Rebuilds the custom resource tables named by the resource views, in the same way as
    ''' CreerTablesTaches; TaskTable is False, so these are resource tables and take resource fields.
    ''' </summary>
    Public Sub CreerTablesRessources()

        ' As in CreerTablesTaches, General.MsApp must be set first. The first call of each group
        ' passes True for Create and OverwriteExisting, and the calls after it append columns in
        ' order. Here the fields come from pjResource constants, because TaskTable is False.
        With General.MsApp
            'Creation de la table "Ressources Octroyées"
            .TableEditEx(Langues.tabResOctroye, False, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjResourceID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The resource name is 30 wide and wraps, titled strNomRes.
            .TableEditEx(Langues.tabResOctroye, False, , , , , .FieldConstantToFieldName(MSProject.PjField.pjResourceName), Langues.strNomRes, 30, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Resource group is 8 wide and centred, with no title.
            .TableEditEx(Langues.tabResOctroye, False, , , , , .FieldConstantToFieldName(MSProject.PjField.pjResourceGroup), "", 8, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The subcontractor fields keep their own custom names, as their titles are empty.
            .TableEditEx(Langues.tabResOctroye, False, , , , , General.NomST, "", 25, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' General.ContactST is 20 wide and does not wrap.
            .TableEditEx(Langues.tabResOctroye, False, , , , , General.ContactST, "", 20, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.AdresseST is 30 wide and wraps, like General.NomST.
            .TableEditEx(Langues.tabResOctroye, False, , , , , General.AdresseST, "", 30, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' General.TelST and General.CelST are both 14 wide.
            .TableEditEx(Langues.tabResOctroye, False, , , , , General.TelST, "", 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.CelST follows the phone column, also 14 wide.
            .TableEditEx(Langues.tabResOctroye, False, , , , , General.CelST, "", 14, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.MailST is 25 wide.
            .TableEditEx(Langues.tabResOctroye, False, , , , , General.MailST, "", 25, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' General.ResMontantSC, under strMontantBudgetaire, is 15 wide and right-aligned, and
            ' ends this table with ShowAddNewColumn set to False. The budget table below shows the
            ' same field with the same title and width.
            .TableEditEx(Langues.tabResOctroye, False, , , , , General.ResMontantSC, Langues.strMontantBudgetaire, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)

            'Creation de la table "Inscrire les coûts budgétaires"
            .TableEditEx(Langues.tabInscrireBudget, False, True, True, , .FieldConstantToFieldName(MSProject.PjField.pjResourceID), , "", 5, MSProject.PjAlignment.pjCenter, False, True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The resource name is 40 wide here, wider than the 30 used in the awarded resources
            ' table.
            .TableEditEx(Langues.tabInscrireBudget, False, , , , , .FieldConstantToFieldName(MSProject.PjField.pjResourceName), Langues.strNomRes, 40, MSProject.PjAlignment.pjLeft, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , True)
            ' Resource group is 8 wide and centred, matching the other resource table.
            .TableEditEx(Langues.tabInscrireBudget, False, , , , , .FieldConstantToFieldName(MSProject.PjField.pjResourceGroup), "", 8, MSProject.PjAlignment.pjCenter, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' The budget amount is entered on the resource row; the cost column shows how the
            ' assignments below it break that budget down.
            .TableEditEx(Langues.tabInscrireBudget, False, , , , , General.ResMontantSC, Langues.strMontantBudgetaire, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False)
            ' Project sums the cost of a resource's assignments into pjResourceCost, so this
            ' column sets that total beside the budget amount entered in the column to its left.
            .TableEditEx(Langues.tabInscrireBudget, False, , , , , .FieldConstantToFieldName(MSProject.PjField.pjResourceCost), Langues.strBudgetVentile, 15, MSProject.PjAlignment.pjRight, , True, MSProject.PjDateFormat.pjDateDefault, 1, , MSProject.PjAlignment.pjCenter, , , False, False)
        End With

    End Sub

End Module
