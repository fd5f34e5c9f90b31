' Drives the periodic update of a Microsoft Project schedule through MsApp: date-driven report and
' short-term views, saving a dated copy of the project for an update and then confirming or
' undoing it, and adding numbered DIT and change-request task groups. Mise_A_Jour saves the active
' project under a dated name in a subfolder and keeps both paths in NomFichier and
' NomFichierActif. Sauvegarder_Mise_a_Jour or Annuler_Mise_a_Jour must follow it, since both rely
' on those paths. Each date-driven routine reads DateDEtat, SemAvant and SemApres after the date
' dialog closes and passes the resulting window to CreerfiltreAutorapport before applying a view.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject

Module MiseAJour
    ''' <summary>
    ''' Cleared when Mise_A_Jour starts and set only on its last line, so it is True only from a
    ''' completed update until Sauvegarder_Mise_a_Jour (on Yes) or Annuler_Mise_a_Jour clears it.
    ''' </summary>
    Public EnSauvegarde As Boolean

    Public DateDEtat As Date
    ''' <summary>
    ''' NomFichier is the full path of the dated update copy and NomFichierActif the path of the
    ''' project before the update; the save and cancel routines need both to still hold the values
    ''' from the last Mise_A_Jour.
    ''' </summary>
    Public NomFichier, NomFichierActif As String
    Public SemAvant, SemApres As Integer
    ''' <summary>
    ''' Set by CreerDIT to the ID of the first task after the DIT group, or to 0 when that group
    ''' reaches the end of the task list.
    ''' </summary>
    Public NextActiviteID As Integer
    Public DebutExec, FinExec As Date

    'Code pour Création du Rapport de Chantier
    Public Sub CreerRapportChantier()

        Dim FDateEtat As New frmDateDetat
        Dim DPeriodeDebut, DPeriodeFin As String

        MsApp.OptionsViewEx(, PjDateFormat.pjDate_mm_dd_yyyy)

        FDateEtat.lblTitreDate.Text = msg1MAJ
        FDateEtat.ShowDialog()
        If Cancel Then Exit Sub

            NomFichierActif = MsApp.ActiveProject.FullName
            MsApp.ViewApply(Name:=vueDiagGantt)
            MsApp.OutlineShowAllTasks()

        ' The window is counted in whole weeks around the status date: SemAvant = 2 and SemApres =
        ' 3 give 14 days before to 21 days after. Assigning the Date to a String formats it with
        ' the current culture, and the filter receives that text.
        DPeriodeDebut = DateDEtat.AddDays(-SemAvant * 7)
        DPeriodeFin = DateDEtat.AddDays(SemApres * 7)

        CreerfiltreAutorapport(DPeriodeDebut, DPeriodeFin)

        MsApp.ViewApply(Name:=vueAutoRapport)

    End Sub
    'Code pour la mise à jour
    Public Sub Mise_A_Jour()

        Dim Fdate As New frmDateDetat
        Dim DPeriodeDebut, DPeriodeFin As String

        MsApp.OptionsSave(, , , , , False)
        ' Stays False until the final step, so leaving early on Cancel leaves no pending update
        ' for the save or cancel routines.
        EnSauvegarde = False

        MsApp.OptionsViewEx(, PjDateFormat.pjDate_mm_dd_yyyy)
        Fdate.ShowDialog()
        If Cancel Then Exit Sub
            Dim NomProj As String
            Dim DossierMAJ As String
            ' The status date is set before the save-as, so the dated copy carries it.
            MsApp.ActiveProject.StatusDate = DateDEtat
            NomProj = MsApp.ActiveProject.Name
            DossierMAJ = MsApp.ActiveProject.Path & RepertoireMAJ
            If Not My.Computer.FileSystem.DirectoryExists(DossierMAJ) Then
                My.Computer.FileSystem.CreateDirectory(DossierMAJ)
            End If
            NomFichierActif = MsApp.ActiveProject.FullName
            ' Tour.mpp becomes "Tour <short date>.mpp", and the next line turns any slashes in the
            ' date into dashes so they are not read as folder separators. Replace is
            ' case-sensitive here, so a name ending in ".MPP" is not renamed.
            NomFichier = Replace(NomProj, ".mpp", " " & DateDEtat.ToShortDateString & ".mpp")
            NomFichier = Replace(NomFichier, "/", "-")
            NomFichier = DossierMAJ & NomFichier
            ' From here on the active project is the dated copy at NomFichier, and the original
            ' path survives only in NomFichierActif.
            MsApp.FileSaveAs(Name:=NomFichier)
            MsApp.ViewApply(Name:=vueDiagGantt)
            MsApp.OutlineShowAllTasks()

            DPeriodeDebut = DateDEtat.AddDays(-SemAvant * 7)
            DPeriodeFin = DateDEtat.AddDays(SemApres * 7)

            CreerfiltreAutorapport(DPeriodeDebut, DPeriodeFin)

            ' The view is deleted and rebuilt so it always uses the current table, filtAutoRapport
            ' and group.
            If VueExiste(vueAutoInscRapportChantier) Then
                MsApp.ActiveProject.Views(vueAutoInscRapportChantier).Delete()
            End If
            MsApp.ActiveProject.ViewsSingle.Add(vueAutoInscRapportChantier, PjViewScreen.pjTaskSheet, False,
                                            tabInsRapportChantier, filtAutoRapport, grMAJ, False)

            MsApp.ViewApply(Name:=vueAutoInscRapportChantier)
            MsApp.Calculation = PjCalculation.pjAutomatic
            EnSauvegarde = True
    End Sub
    'Sauvegarder MAJ
    Public Sub Sauvegarder_Mise_a_Jour()

        Dim rep As MsgBoxResult
        ' On Yes the copy is saved first and then saved again under the original path, so both
        ' files hold the update and the original ends as the active project. CopieEnCours stays
        ' True around both saves. On No the update stays pending and the inscription view is shown
        ' again.
        rep = MsgBox(Langues.msg2MAJ, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, msg3MAJ)
        If rep = MsgBoxResult.Yes Then
            CopieEnCours = True
            MsApp.FileSaveAs(NomFichier, , , True)
            MsApp.FileSaveAs(NomFichierActif, , , True)
            EnSauvegarde = False
            CopieEnCours = False
            MsApp.ViewApply(Name:=vueDiagGantt)
            MsApp.SelectBeginning()
        Else
            MsApp.ViewApply(Name:=vueAutoInscRapportChantier)
        End If
    End Sub
    'Annuler MAJ
    Public Sub Annuler_Mise_a_Jour()

        Dim NomFichierMPP As String

        CopieEnCours = True
        ' The copy is closed without saving before its file is deleted, and the original is
        ' reopened from disk, so every update edit is discarded. The journal name is derived from
        ' the copy's name, so "Tour X.mpp" maps to "Tour XJournal.txt".
        MsApp.Projects(NomFichier).Activate()
        NomFichierMPP = MsApp.ActiveProject.FullName
        MsApp.FileCloseEx(PjSaveType.pjDoNotSave)
        MsApp.FileOpenEx(Name:=NomFichierActif)
        My.Computer.FileSystem.DeleteFile(file:=NomFichierMPP)
        NomJournal = Replace(NomFichierMPP, ".mpp", "Journal.txt")
        My.Computer.FileSystem.DeleteFile(file:=NomJournal)
        CopieEnCours = False
        EnSauvegarde = False
        MsApp.ViewApply(Name:=vueDiagGantt)

    End Sub

    ''' <summary>
    ''' Uses the same date dialog and filter setup as CreerRapportChantier but leaves the dialog
    ''' title alone, then shows the short-term plan view.
    ''' </summary>
    Public Sub Plan_Court_terme()
        Dim FDateEtat As New frmDateDetat
        Dim DPeriodeDebut, DPeriodeFin As String
        MsApp.OptionsViewEx(, PjDateFormat.pjDate_mm_dd_yyyy)
        FDateEtat.ShowDialog()
        If Cancel Then Exit Sub
        NomFichierActif = MsApp.ActiveProject.FullName
        MsApp.ViewApply(Name:=vueDiagGantt)
        MsApp.OutlineShowAllTasks()
        DPeriodeDebut = DateDEtat.AddDays(-SemAvant * 7)
        DPeriodeFin = DateDEtat.AddDays(SemApres * 7)

        CreerfiltreAutorapport(DPeriodeDebut, DPeriodeFin)

        MsApp.ViewApply(Name:=vuePlanCourtTerme)
        ' Selecting all rows makes the zoom (third argument, fit to selection) cover every visible
        ' task; SelectCell then narrows the selection back to the active cell.
        MsApp.SelectAll()
        MsApp.ZoomTimescale(, , True)

        MsApp.SelectCell()


    End Sub
    ''' <summary>
    ''' Works out the next DIT number i and where new DIT tasks go (NextActiviteID) before frmDIT is
    ''' shown.
    ''' </summary>
    Public Sub CreerDIT()

        Dim FAjoutConsultant As New frmAjoutCOnsultants
        Dim FDIT As New frmDIT
        Dim T, Tpred As MSProject.Task
        Dim i As Integer

        Cancel = False

        DefinirConsultants(MsApp.ActiveProject)
        If Cancel Then Exit Sub

            ' If the NomDIT summary exists, the DIT tasks after it are counted. With the summary
            ' at ID 10, tasks 11 and 12 of type 5 and task 13 of another type, the walk ends with
            ' i = 3 and NextActiviteID = 13.
            If TacheExiste(NomDIT) Then
                T = MsApp.ActiveProject.Tasks.Item(NomDIT)
                If T.ID = MsApp.ActiveProject.Tasks.Count Then
                    NextActiviteID = 0
                    i = 1
                Else
                    T = MsApp.ActiveProject.Tasks.Item(T.ID + 1)
                    i = 1
                    Do Until T.GetField(TypeActID) <> 5 Or T.ID = MsApp.ActiveProject.Tasks.Count
                        i += 1
                        T = MsApp.ActiveProject.Tasks.Item(T.ID + 1)
                    Loop
                    ' Reached with a type-5 task only when the walk stopped on the last task; that
                    ' task is counted too, and new DITs go at the end.
                    If T.GetField(TypeActID) = 5 Then
                        i += 1
                        NextActiviteID = 0
                    Else
                        NextActiviteID = T.ID
                    End If
                End If
            Else

                If TacheExiste(TitreODC) Then
                    Tpred = MsApp.ActiveProject.Tasks.Item(TitreODC)
                    ' Inserts NomDIT before the TitreODC summary, so NextActiviteID (its ID + 1) is
                    ' that task's new ID.
                    T = MsApp.ActiveProject.Tasks.Add(NomDIT, Tpred.ID)
                    T.OutlineLevel = 1
                    T.SetField(TypeActID, 5)
                    NextActiviteID = T.ID + 1
                    i = 1
                Else
                    ' With neither group present, the summary is appended at the end, and the
                    ' first DIT is number 1.
                    T = MsApp.ActiveProject.Tasks.Add(NomDIT)
                    T.OutlineLevel = 1
                    T.SetField(TypeActID, 5)
                    NextActiviteID = 0
                    i = 1
                End If

            End If

            ' Str puts a space before a positive number, so 3 is shown as " 3".
            FDIT.txtDITNo.Text = Str(i)
            FDIT.ShowDialog()

            If Cancel Then Exit Sub
                MsApp.ViewApply(Name:=vueDIT)
                MsApp.CalculateProject()

    End Sub
    ''' <summary>
    ''' Adds a change request as a level-2 heading with five chained level-3 steps under the
    ''' TitreODC summary, which is created only if no type-6 task exists yet.
    ''' </summary>
    Public Sub AJouterODC()

        Dim FConsultant As New frmAjoutCOnsultants
        Dim FODC As New frmODC
        Dim T, TPredExec As MSProject.Task

        Dim TODC As MSProject.Task
        Dim TEtapePrec As MSProject.Task
            Dim ODC As Boolean

            Cancel = False

            DefinirConsultants(MsApp.ActiveProject)
            If Cancel Then Exit Sub

            ' The steps below look resources up by these three names, so all three must be set
            ' before any task is added.
            If String.IsNullOrEmpty(gstrArchitecte) Or String.IsNullOrEmpty(gstrProp) Or String.IsNullOrEmpty(gstrEG) Then
                FConsultant.ShowDialog()
                If Cancel Then Exit Sub
            End If
            ' Calculation stays manual while tasks are added, and is restored both on cancel and
            ' at the end.
            MsApp.Calculation = PjCalculation.pjManual

            FODC.ShowDialog()
        If Cancel Then
            MsApp.Calculation = PjCalculation.pjAutomatic
            Exit Sub
        End If

            For Each T In MsApp.ActiveProject.Tasks
                ' Blank rows in the task collection come back as Nothing and are skipped.
                If T IsNot Nothing Then
                    If T.GetField(TypeActID) = 6 Then
                        ODC = True
                        Exit For
                    End If
                End If
            Next

            Dim FLangue As New FrmLangue
            DocProps = MsApp.ActiveProject.CustomDocumentProperties
            ChoixLangue = CInt(DocProps("Langue").Value)

            Dim TitreActivite As String
            Dim ListeAct As Collection

            ' When the project's "Langue" property differs from the application locale, task
            ' labels switch to English (1033) or French (1036). Any other code keeps the current
            ' labels.
            If ChoixLangue <> MsApp.LocaleID Then
                Select Case ChoixLangue
                    Case 1033
                        strODC = "CO "
                        prefModifNoODC = "Change Request No. "
                        prefPrixODC = "Prepare price for "
                        prefApArchODC = "Price approval for "
                        prefApProp = "Receive Change Order for "
                        ExecODC = "Perform "
                        TitreODC = "Change Requests"
                        msg1ODC = "Reception "
                    Case 1036
                        strODC = "DC "
                        prefModifNoODC = "Demande de changement No. "
                        prefPrixODC = "Préparer prix pour "
                        prefApArchODC = "Négociation avec les consultants pour "
                        prefApProp = "Émission ODC "
                        ExecODC = "Exécuter "
                        TitreODC = "Demandes de changement"
                        msg1ODC = "Émission "
                End Select
            End If

            If Not ODC Then
                TODC = MsApp.ActiveProject.Tasks.Add(TitreODC)
                TODC.OutlineLevel = 1
                TODC.SetField(TypeActID, 6)
            End If

            ' For request 12 "Wall" in English, the heading is "Change Request No. 12 Wall" and
            ' the steps become "Reception CO 12 Wall", "Prepare price for CO 12 Wall", and so on.
            TitreActivite = prefModifNoODC + FODC.txtNoAvis.Text & " " & FODC.txtDescription.Text
            T = MsApp.ActiveProject.Tasks.Add(TitreActivite)
            T.OutlineLevel = 2
            T.SetField(TypeActID, 6)
            TitreActivite = strODC & FODC.txtNoAvis.Text & " " & FODC.txtDescription.Text
            T = MsApp.ActiveProject.Tasks.Add(msg1ODC & TitreActivite)
            T.Assignments.Add(ResourceID:=MsApp.ActiveProject.Resources(gstrArchitecte).ID)
            ' The reception step takes actual dates from the form, so it is recorded as already
            ' done.
            T.ActualStart = CorrigerDateDuJour(FODC.DTPAvis.Value, False)
            T.ActualFinish = CorrigerDateDuJour(FODC.DtpAvisReception.Value, False)
            T.Estimated = False
            T.OutlineLevel = 3
            T.SetField(TypeActID, 6)
            If Not String.IsNullOrEmpty(FODC.cboDIT.Text) Then
                T.LinkPredecessors(MsApp.ActiveProject.Tasks(FODC.cboDIT.Text))
            End If

            ' For an executory request the execution step later hangs on this reception step
            ' instead of on the owner's order.
            If FODC.ChkExecutoire.Checked Then
                TPredExec = T
            End If

            TEtapePrec = T

            ' Each of the next steps links finish-to-start to the one before through TEtapePrec.
            T = MsApp.ActiveProject.Tasks.Add(prefPrixODC & TitreActivite)
            T.OutlineLevel = 3
            T.Assignments.Add(ResourceID:=MsApp.ActiveProject.Resources(gstrEG).ID)
            T.SetField(TypeActID, 6)
            T.LinkPredecessors(TEtapePrec)

            TEtapePrec = T
            T = MsApp.ActiveProject.Tasks.Add(prefApArchODC & TitreActivite)
            T.OutlineLevel = 3
            T.Assignments.Add(ResourceID:=MsApp.ActiveProject.Resources(gstrArchitecte).ID)
            T.SetField(TypeActID, 6)
            T.LinkPredecessors(TEtapePrec)

            TEtapePrec = T
            T = MsApp.ActiveProject.Tasks.Add(prefApProp & TitreActivite)
            T.OutlineLevel = 3
            T.Assignments.Add(ResourceID:=MsApp.ActiveProject.Resources(gstrProp).ID)
            T.SetField(TypeActID, 6)
            T.LinkPredecessors(TEtapePrec)

            TEtapePrec = T
            T = MsApp.ActiveProject.Tasks.Add(ExecODC & TitreActivite)
            T.OutlineLevel = 3
            T.Assignments.Add(ResourceID:=MsApp.ActiveProject.Resources(gstrEG).ID)
            T.SetField(TypeActID, 6)


            ' Without the executory box, execution follows the owner's order; with it, execution
            ' follows reception and the chosen predecessor activities instead.
            If Not FODC.ChkExecutoire.Checked Then
                T.LinkPredecessors(TEtapePrec)
            End If

            ListeAct = New Collection
            TreeActSelected(FODC.TrvActivites.Nodes(0), ListeAct)

        ' Activities ticked in the tree become successors of the execution step.
        For Each Act As Object In ListeAct
            T.LinkSuccessors(MsApp.ActiveProject.Tasks(Act))
        Next

        If FODC.ChkExecutoire.Checked Then
            ListeAct = New Collection
            TreeActSelected(FODC.TrvPredecesseurs.Nodes(0), ListeAct)
            For Each Act As Object In ListeAct
                T.LinkPredecessors(MsApp.ActiveProject.Tasks(Act))
            Next
            T.LinkPredecessors(TPredExec)
        End If

        MsApp.ViewApply(Name:=vueODC)
            FODC.Hide()
            FODC.Dispose()
            MsApp.CalculateProject()
            MsApp.Calculation = PjCalculation.pjAutomatic


    End Sub
    ''' <summary>
    ''' Tasks.Item raises an error when no task has that name; the Catch turns that, or any other
    ''' error, into False.
    ''' </summary>
    Public Function TacheExiste(Nom As String) As Boolean
        Dim T As MSProject.Task
        Try
            T = MsApp.ActiveProject.Tasks.Item(Nom)
            TacheExiste = True
        Catch
            TacheExiste = False
        End Try
    End Function
    ''' <summary>
    ''' The filter reads: (not summary AND TypeAct 0 AND actual finish strNC AND start strEQLow
    ''' FinPeriode) OR (not summary AND TypeAct 3 AND actual finish strNC AND LivRequise strEQLow
    ''' FinPeriode). The first call creates or overwrites the filter, each later call appends a row,
    ''' and Parenthesis opens the second group joined with strOu.
    ''' </summary>
    Public Sub CreerfiltreAutorapport(DebutPeriode As String, FinPeriode As String)
        With MsApp

            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, Create:=True, OverwriteExisting:=True, FieldName:=.FieldConstantToFieldName(MSProject.PjField.pjTaskSummary), Test:=strEgal, Value:=strNon, ShowInMenu:=False, ShowSummaryTasks:=False)
            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=TypeAct, Test:=strEgal, Value:=0, Operation:=strEt, ShowSummaryTasks:=False)
            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=.FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), Test:=strEgal, Value:=strNC, Operation:=strEt, ShowSummaryTasks:=False)
            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=.FieldConstantToFieldName(MSProject.PjField.pjTaskStart), Test:=strEQLow, Value:=FinPeriode, Operation:=strEt, ShowSummaryTasks:=False)
            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, Parenthesis:=True, FieldName:="", NewFieldName:=.FieldConstantToFieldName(MSProject.PjField.pjTaskSummary), Test:=strEgal, Value:=strNon, Operation:=strOu, ShowSummaryTasks:=False)
            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=TypeAct, Test:=strEgal, Value:="3", Operation:=strEt, ShowSummaryTasks:=False)
            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=.FieldConstantToFieldName(MSProject.PjField.pjTaskActualFinish), Test:=strEgal, Value:=strNC, Operation:=strEt, ShowSummaryTasks:=False)
            .FilterEdit(Name:=filtAutoRapport, TaskFilter:=True, FieldName:="", NewFieldName:=LivRequise, Test:=strEQLow, Value:=FinPeriode, Operation:=strEt, ShowSummaryTasks:=False)

        End With
    End Sub
End Module
