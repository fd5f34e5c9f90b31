' Builds and maintains, inside the open MS Project schedule, a chain of tasks for each workshop
' drawing: preparation, approval and fabrication, plus a subcontract-award task per preparer
' resource, placed under the summary rows made by CreerApprovisonnement. Drawings come either from
' a worksheet named "Dessins" in a workbook that CreerClasseur can generate with headers and
' resource drop-downs, or one at a time through forms. Each drawing goes through CreerDessins,
' which creates tasks with CreerUneActivite and links award → preparation → approval →
' fabrication. Later passes (CalculerDessin, NvCalculDessin, Initialiser_Dates_Preparation) follow
' that chain through SuccessorTasks(1) to copy dates and slack into custom fields, and
' FixerLumièresDessins turns those fields into a light code. The shared CopieEnCours flag is
' raised around bulk edits, and long operations switch calculation to manual, then back to
' automatic at the end.
Option Explicit On

Imports System.Data
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Core

Module Dessins_Atelier

#Region "Déclaration des Constantes globales"
    ''' <summary>
    ''' Light codes written to the LumieresID field. NvCalculDessin and FixerLumièresDessins pick
    ''' one for each preparation task from its dates and state. FixerLumièresDessins ends on LumRecu
    ''' whenever the fabrication has an actual finish, unless the drawing is in the EtatResoumet
    ''' state.
    ''' </summary>
    Public Const LumProbleme = 1
    Public Const LumATransmettre = 0
    Public Const LumAviser = 2
    Public Const LumEnCours = 3
    Public Const LumAprouve = 4
    Public Const LumRecu = 5
    Public Const LumRefuse = 6

#End Region

#Region "Déclaration des Variables Globales"
    Public gstrNomFichierExcel As String                        'Variable qui contient le chemin et le nom du fichier EXCEL utilisé pour l'importation
    Public gstrDureeApprobation As String                       'Durée d'approbation des DA. La durée par défaut est maintenant 10 jours
    ''' <summary>
    ''' Every award task made by CreerDessins or Verifier_Octroi_SC is linked finish-to-start after
    ''' the task with this name. When the value is not empty, it must name an existing task at the
    ''' time those routines run.
    ''' </summary>
    Public gstrPredecesseurOSC As String                        'variable qui retient par mémoire quelle tache fabrication-livraison précède l'octroi de sous-contrat
    Public gstrNomSelection As String                           'Nom de la selection pour la création initiale
    ''' <summary>
    ''' Fabrication tasks are inserted just above the task with this name, so it marks the end of
    ''' the fabrication-livraison group. ImporterDessins takes it from the selected task. NvDessin
    ''' takes it from the first task past the strFabLiv rows.
    ''' </summary>
    Public gstrFinFabrication As String                         'variable qui retient par mémoire quelle tache fabrication-livraison apparait juste avant les approvisionnements
    Public gstrPreavis As String                                'nom de la tache preavis
    Public gstrDureeOctroi As String                            'Durée standard pour la préparation des DA
    Public wbkDessins As Microsoft.Office.Interop.Excel.Workbook
    Public wbkDessinsProperties As DocumentProperties
    ''' <summary>
    ''' Routines here set it True on entry and False on exit. Nested calls such as CreerDessins
    ''' inside ImporterDessins reset it to False when they return.
    ''' </summary>
    Public CopieEnCours As Boolean                              'indique si MSP effectue présentement une copie ce qui annule les validations lors de la modification d'un champ
    Public EtatCalcul                                           'Variable pour retenir l'etat du calcul de MS_Project
    Public Structure SectionsNoDessin
        Dim NoSection As String
        Dim NoDessin As String
    End Structure
    ''' <summary>
    ''' Keys are section codes and values are the next sequence number to hand out for a blank
    ''' drawing number. The list is module-level and nothing in this module clears it, so numbering
    ''' carries on between imports in the same session.
    ''' </summary>
    Public Section As New SortedList 'Cette variable devrait servir a trouver le prochain numéro de dessin disponible

#End Region

#Region "Déclaration des autres constantes"
    ''' <summary>
    ''' Codes stored in the TypeActID field to tell rows apart: 1 preparation, 2 approval, 3
    ''' fabrication, 4 subcontract award. The per-drawing subtitle summary uses 11. Rows with no
    ''' code read as 0, which the walks below use as their end marker.
    ''' </summary>
    Public Const gcstPreparationDessin As Double = 1
    Public Const gcstSommairePreparationDessin As Double = 10
    Public Const gcstApprobationDessin As Double = 2
    Public Const gcstFabrication As Double = 3
    Public Const gcstOctroiSC As Double = 4
    ''' <summary>
    ''' Plain numeric copies of Excel enumeration values. xlWorkbookDefault is passed as the default
    ''' save format in CreerExcelDessins.
    ''' </summary>
    Public Const xlWorkbookDefault As Long = 51
    Public Const xlBetween As Long = 1
    Public Const xlValidAlertStop As Long = 1
    Public Const xlvalidatelist As Long = 3
    Public Const xlByRows As Long = 1
    Public Const xlPrevious As Long = 2


#End Region
    ''' <summary>
    ''' Checked after FrmApprovisionnement closes in NvDessin and RevDessin; when it is False, those
    ''' commands stop.
    ''' </summary>
    Public AppExiste As Boolean
    Public OKSupprimer As Boolean
    Public OKImporter As Boolean
    Public SectDessin As SectionsNoDessin
    Public ImportDessins As Boolean 'Variable utilisée pour filter automatiquement le nom de fichier pané sur saveas() et openfile()
    Public ModAppro As Boolean
#Region "Importer des Dessins"
    ''' <summary>
    ''' Imports a drawing list from Excel. It asks for confirmation, remembers the selected task as
    ''' the end of fabrication, and builds the approvisionnement skeleton. It then creates one
    ''' drawing chain per worksheet row and finishes with award checks, project properties and an
    ''' optional link pass. Every exit path restores automatic calculation and clears ImportDessins.
    ''' </summary>
    Public Sub ImporterDessins()

        Dim fmImp As New frmImporterDessins
        Dim fmAvrc As New frmAvancement

        ' Calculation stays manual for the whole import, so adding each task does not trigger a
        ' reschedule. A single CalculateProject runs after the loop.
        MsApp.Calculation = PjCalculation.pjManual
        ImportDessins = True
        If MsgBox(msg1DA, vbYesNo + vbCritical, msgTitreImporterDA) <> vbNo Then

            ' A task must be selected here. CreerApprovisonnement inserts the new summaries above
            ' it, and each imported fabrication task is inserted just above it.
            gstrFinFabrication = MsApp.ActiveSelection.Tasks(1).Name

            MsApp.OptionsSchedule(, , False)


            If IsNothing(CreateObject("Excel.application")) Then
                MsgBox(msg3DA, MsgBoxStyle.OkOnly, msgTitreImporterDA)
                MsApp.Calculation = PjCalculation.pjAutomatic
                ImportDessins = False
                Exit Sub
            End If
            'Démarrer l'application EXCEL

            XlApp = CreateObject("Excel.application")

            'Sélection du fichier Excel
            fmImp.ShowDialog()

            ' Cancel is the shared flag read after the file dialog closes. On cancel, Excel is
            ' shut down before any task has been added.
            If Cancel Then
                XlApp.Quit()
                XlApp = Nothing
                MsApp.Calculation = PjCalculation.pjAutomatic
                ImportDessins = False
                Exit Sub
            End If
            wbkDessins = XlApp.Workbooks.Open(gstrNomFichierExcel)

            ' The workbook must contain a sheet named "Dessins". The range spans columns A to J
            ' and stops at the first row whose column C is empty.
            Dim rgeDessins As Microsoft.Office.Interop.Excel.Range = DefinirChampDessins(wbkDessins.Worksheets("Dessins"))
            Dim ErreursListe As String
            ' Any text returned is treated as fatal, so the import stops before any task is
            ' created.
            ErreursListe = VerifierListeDesDessins(rgeDessins)

            If Not String.IsNullOrEmpty(ErreursListe) Then
                XlApp.Quit()
                XlApp = Nothing
                MsgBox(ErreursListe, MsgBoxStyle.Critical, "Erreur Fatal")
                MsApp.Calculation = PjCalculation.pjAutomatic
                ImportDessins = False
                Exit Sub
            End If

            CopieEnCours = True


            ' Builds the rows that CreerDessins inserts under by name (strFabLiv, strAppDessins,
            ' strPrepDessins, strOctroiSC), so it must run before the row loop.
            CreerApprovisonnement()

            fmAvrc.Text = frmAvancementDA
            fmAvrc.lblDescription.Text = lblDescriptionfrmAvancementDA
            fmAvrc.lblDessin.Text = lblDessinfrmavancementDA
            fmAvrc.lblAvancement.Text = "1"
            fmAvrc.lblTotal.Text = Str(rgeDessins.Rows.Count)
            fmAvrc.Show()
            OKImporter = True

            EcrireJournal(FormatDateTime(Now, DateFormat.GeneralDate) + vbTab + strImporterDessins, "")

            For i = 2 To rgeDessins.Rows.Count
                fmAvrc.lblAvancement.Text = Str(i)
                fmAvrc.Refresh()

                With rgeDessins
                    ' Line breaks in the title become spaces, CR-LF pairs first and then lone LF.
                    ' A title "A" CR LF "B" therefore becomes "A B" with a single space, not two.
                    Dim strAddenda As String = .Cells(i, 3).text.replace(Chr(13) & Chr(10), " ")
                    strAddenda = strAddenda.Replace(Chr(10), " ")


                    CreerDessins(.Cells(i, 2).text, .Cells(i, 1).text, strAddenda, .Cells(i, 4).text, .Cells(i, 5).text, .Cells(i, 6).text, .Cells(i, 7).text, .Cells(i, 8).text, .Cells(i, 9).text, .Cells(i, 10).text)
                End With

            Next

            fmAvrc.Hide()
            CopieEnCours = False

            ' One recalculation after all rows, so that schedule dates exist before the award
            ' check and the link pass.
            MsApp.CalculateProject()
            OKImporter = False

            ' Adds award tasks for supplier or specialist resources that received assignments but
            ' have no award task yet.
            Verifier_Octroi_SC()


            ' These custom properties are created only when missing, so a second import keeps the
            ' values already stored. NvDessin and RevDessin test "Appro" to decide whether
            ' FrmApprovisionnement must be shown first.
            Dim DocProp As DocumentProperties = MsApp.ActiveProject.CustomDocumentProperties

            'ajouter les propriétés pour le gestionnaire de projet
            If Not ExistePropriete(MsApp.ActiveProject, "Appro") Then
                DocProp.Add("Appro", False, MsoDocProperties.msoPropertyTypeBoolean, True)
            End If
            If Not ExistePropriete(MsApp.ActiveProject, "DureeOctroi") Then
                DocProp.Add("DureeOctroi", False, MsoDocProperties.msoPropertyTypeString, gstrDureeOctroi)
            End If
            If Not ExistePropriete(MsApp.ActiveProject, "DureeApprobation") Then
                DocProp.Add("DureeApprobation", False, MsoDocProperties.msoPropertyTypeString, gstrDureeApprobation)
            End If

            ' Answering yes runs Liens_Construction, which can end with a full NvCalculDessin
            ' pass; otherwise the links are left for later.
            If MsgBox(msg5DA, vbYesNo + vbCritical + vbQuestion, msgTitreImporterDA) = vbYes Then
                Call Liens_Construction()
            Else
                MsgBox(msg6DA, MsgBoxStyle.OkOnly, msgTitreImporterDA)
            End If

            ActiverRuban(True, True, True)

            ' Excel is closed and its reference dropped before a collection is forced. This lets
            ' the runtime release its COM wrappers so the Excel process can end.
            wbkDessins.Close()
            XlApp.Quit()
            XlApp = Nothing
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()
            CopieEnCours = False

            MsApp.Calculation = PjCalculation.pjAutomatic
            fmAvrc.Dispose()
            ImportDessins = False
            fmImp.Dispose()
        Else
            MsApp.Calculation = PjCalculation.pjAutomatic
            ImportDessins = False
        End If
    End Sub

    ''' <summary>
    ''' Inserts five rows, each one above the row added just before it. The final order, top down,
    ''' is strApprovisionnement at level 1, then strOctroiSC, strPrepDessins, strAppDessins and
    ''' strFabLiv at level 2, followed by the task that was active. The active task's name is kept
    ''' in gstrNomSelection.
    ''' </summary>
    Sub CreerApprovisonnement()

        Dim tskCourant As Microsoft.Office.Interop.MSProject.Task
        Dim tskNouveau As Microsoft.Office.Interop.MSProject.Task

        tskCourant = MsApp.ActiveCell.Task

        gstrNomSelection = tskCourant.Name


        ' Tasks.Add with an ID inserts the new task at that position and pushes the following
        ' tasks down.
        tskNouveau = MsApp.ActiveProject.Tasks.Add(strFabLiv, tskCourant.ID)
        tskNouveau.OutlineLevel = 2

        tskNouveau = MsApp.ActiveProject.Tasks.Add(strAppDessins, tskNouveau.ID)
        tskNouveau.OutlineLevel = 2
        tskNouveau = MsApp.ActiveProject.Tasks.Add(strPrepDessins, tskNouveau.ID)
        tskNouveau.OutlineLevel = 2
        tskNouveau = MsApp.ActiveProject.Tasks.Add(strOctroiSC, tskNouveau.ID)
        tskNouveau.OutlineLevel = 2

        tskNouveau = MsApp.ActiveProject.Tasks.Add(strApprovisionnement, tskNouveau.ID)
        tskNouveau.OutlineLevel = 1
    End Sub

    ''' <summary>
    ''' Creates the tasks for one drawing row: a unique title, a drawing number, the preparer's
    ''' award task when missing, the fabrication task, and one preparation-approval pair for each
    ''' marked kind. Each approval is linked to the shared fabrication. The anchor rows built by
    ''' CreerApprovisonnement and every resource named in the row must already exist in the project.
    ''' </summary>
    Public Sub CreerDessins(ByVal NoDessin As String, ByVal SectionDevis As String, ByVal NomDessin As String, ByVal Xdessin As String, ByVal xEchantillon As String, ByVal xFiche As String, ByVal IntervenantPrep As String, ByVal DureePrep As String, ByVal IntervenantApp As String, ByVal DureeFab As String)

        Dim NomPrepDessins As String
        Dim NomPrepEchantillon As String
        Dim NomPrepFiche As String
        Dim NomAppDessins As String
        Dim NomAppEchantillon As String
        Dim NomAppFiche As String
        Dim NomFab As String
        Dim nvItem As Integer
        Dim NoSeq As Long
        Dim NoIndex As Long
        Dim tskTmp As Task
        Dim pjprj As Project
        Dim NomOctroiSc As String
        Dim Compteur As Integer
        Dim OCTEXISTE As Boolean
        Dim NiveauDessins As Short

        CopieEnCours = True

        MsApp.Alerts(False)
        NomOctroiSc = prefixOctroiSC & IntervenantPrep
        'si le nom de la premiere activité contient une parenthese, enlever le numéro se trouvant entre parentheses
        'et incrémenter le numéro de dessin

        NomPrepDessins = prefixPrepDessins & NomDessin
        Compteur = 0
        ' Makes the title unique against existing preparation tasks of any kind. With "Porte"
        ' already present, the first pass gives "Porte( 1)", because Str puts a space before
        ' positive numbers. If that exists too, its last four characters "( 1)" are cut and
        ' "Porte( 2)" is tried.
        While VerifierActiviteDesExiste(NomDessin)

            'Pendant que le dessin existe, on trouve le parathese ouvrante, enleve tout après pour ajouter le compteur


            Compteur = Compteur + 1
            If InStr(NomDessin, "(") Then
                NomDessin = Left(NomDessin, Len(NomDessin) - 4)
            End If
            NomDessin = NomDessin & "(" & Str(Compteur) & ")"
            NomPrepDessins = prefixPrepDessins & NomDessin

        End While
        ' These names are built only after the loop, so every kind uses the final, unique title.
        NomPrepEchantillon = prefixPrepEchantillon & NomDessin
        NomPrepFiche = prefixPrepFiche & NomDessin

        NomAppDessins = prefixAppDessins & NomDessin
        NomAppEchantillon = prefixAppEchantillon & NomDessin
        NomAppFiche = prefixAppFiche & NomDessin
        NomFab = prefixFabDessins & NomDessin
        NiveauDessins = 0

        ' A blank section is replaced by StrSansSection, so drawings without a section share one
        ' numbering key.
        If String.IsNullOrEmpty(SectionDevis) Then
            SectionDevis = StrSansSection
        End If
        If String.IsNullOrEmpty(NoDessin) Then
            'si il y a déjà un numéro de dessin dans la section, récupérer le numéro et incrélemnter 
            If Section.ContainsKey(SectionDevis) Then
                NoIndex = Section.IndexOfKey(SectionDevis)
                NoSeq = Section.GetByIndex(NoIndex)
                ' In section "05", the first blank drawing number gives "05-1", the next "05-2",
                ' then "05-3".
                NoDessin = SectionDevis & "-" & CStr(NoSeq)
                NoSeq = NoSeq + 1
                Section.SetByIndex(NoIndex, NoSeq)
            Else
                ' The first blank number in a new section takes "-1" and stores 2 as the next
                ' number.
                Section.Add(SectionDevis, 2)
                NoDessin = SectionDevis & "-1"
            End If

        End If


        ' The code decides which preparation-approval pairs are created below. A mark column
        ' counts as set when its text is not empty.
        nvItem = EtablirCodeDessin(Not String.IsNullOrEmpty(Xdessin), Not String.IsNullOrEmpty(xEchantillon), Not String.IsNullOrEmpty(xFiche))

        pjprj = MsApp.ActiveProject

        OCTEXISTE = False
        ' The award task is shared by every drawing of the same preparer. It is matched by the
        ' exact name prefixOctroiSC plus the preparer and is created only once, above
        ' strPrepDessins.
        For Each tskTmp In MsApp.ActiveProject.Tasks
            If tskTmp IsNot Nothing Then
                If tskTmp.Name = NomOctroiSc Then
                    OCTEXISTE = True
                    Exit For
                End If
            End If
        Next

        If Not OCTEXISTE Then CreerUneActivite(NomOctroiSc, strPrepDessins, gstrPredecesseurOSC, IntervenantPrep, gstrDureeOctroi, gcstOctroiSC)

        ' An empty or zero fabrication duration becomes one day. The fabrication row goes just
        ' above gstrFinFabrication, with no predecessor yet.
        If String.IsNullOrEmpty(DureeFab) Or DureeFab = "0" Then DureeFab = "1"
        CreerUneActivite(NomFab, gstrFinFabrication, "", IntervenantPrep, DureeFab, gcstFabrication, SectionDevis, NoDessin)
        With pjprj
            ' Codes above 3 mean at least two kinds. A summary row named after the drawing is
            ' inserted above strAppDessins at level 3, and the preparation rows added under it get
            ' level 4, which makes them its children. With one kind, NiveauDessins stays 0, which
            ' CreerUneActivite turns into level 3.
            If nvItem > 3 Then
                tskTmp = .Tasks.Add(NomDessin, .Tasks(strAppDessins).ID)
                tskTmp.OutlineLevel = 3
                NiveauDessins = 4

                tskTmp.SetField(TypeActID, 11#)                 'Code 11 = activité sous-titre d'un dessin 

                tskTmp.SetField(SectionDevisID, SectionDevis)

            End If
            ' Each kind gets a preparation above strAppDessins, linked after the award task, and
            ' an approval above strFabLiv, linked after its preparation. The approval then feeds
            ' the fabrication. The later walks through SuccessorTasks(1) depend on this
            ' preparation → approval → fabrication order.
            If nvItem = 1 Or nvItem = 4 Or nvItem = 5 Or nvItem = 7 Then
                CreerUneActivite(NomPrepDessins, strAppDessins, NomOctroiSc, IntervenantPrep, DureePrep, gcstPreparationDessin, SectionDevis, NoDessin, NiveauDessins)
                CreerUneActivite(NomAppDessins, strFabLiv, NomPrepDessins, IntervenantApp, gstrDureeApprobation, gcstApprobationDessin, SectionDevis, NoDessin)
                .Tasks(NomAppDessins).LinkSuccessors(.Tasks(NomFab), PjTaskLinkType.pjFinishToStart)
            End If
            If nvItem = 2 Or nvItem = 4 Or nvItem = 6 Or nvItem = 7 Then
                CreerUneActivite(NomPrepEchantillon, strAppDessins, NomOctroiSc, IntervenantPrep, DureePrep, gcstPreparationDessin, SectionDevis, NoDessin, NiveauDessins)
                CreerUneActivite(NomAppEchantillon, strFabLiv, NomPrepEchantillon, IntervenantApp, gstrDureeApprobation, gcstApprobationDessin, SectionDevis, NoDessin)
                .Tasks(NomAppEchantillon).LinkSuccessors(.Tasks(NomFab), PjTaskLinkType.pjFinishToStart)
            End If
            If nvItem = 3 Or nvItem = 5 Or nvItem = 6 Or nvItem = 7 Then
                CreerUneActivite(NomPrepFiche, strAppDessins, NomOctroiSc, IntervenantPrep, DureePrep, gcstPreparationDessin, SectionDevis, NoDessin, NiveauDessins)
                CreerUneActivite(NomAppFiche, strFabLiv, NomPrepFiche, IntervenantApp, gstrDureeApprobation, gcstApprobationDessin, SectionDevis, NoDessin)
                .Tasks(NomAppFiche).LinkSuccessors(.Tasks(NomFab), PjTaskLinkType.pjFinishToStart)
            End If
        End With

        NiveauDessins = 0

        pjprj = Nothing

        CopieEnCours = False

    End Sub

    'fonction qui crée une activité pour un dessin en appelant toutes les opérations nécessaires

    Public Sub CreerUneActivite(ByVal Nom As String, ByVal NomNextActivite As String, ByVal NomPredecesseur As String, ByVal Intervenant As String, ByVal Duree As String, ByVal TypeDessin As Double, Optional ByVal NoSection As String = "", Optional ByVal NumeroDessin As String = "", Optional ByVal Niveau As Short = 3)
        ' Inserts a task named Nom just above the task named NomNextActivite, or at the end when
        ' that name is empty, then reads it back by name, so task names must be unique. It sets
        ' the duration, outline level, an optional finish-to-start predecessor and one assignment
        ' of the named resource. It also writes the type code, the section and number when given,
        ' and EtatDessinID set to EtatOK.
        Dim TskNouveau As Task
        Dim DureeTmp As Long
        If Not String.IsNullOrEmpty(NomNextActivite) Then
            MsApp.ActiveProject.Tasks.Add(Nom, MsApp.ActiveProject.Tasks(NomNextActivite).ID)
        Else
            MsApp.ActiveProject.Tasks.Add(Nom)
        End If
        ' Level 0 is treated as the default 3, which lets CreerDessins pass NiveauDessins = 0 for
        ' single-kind drawings.
        If Niveau = 0 Then
            Niveau = 3
        End If
        TskNouveau = MsApp.ActiveProject.Tasks(Nom)

        With TskNouveau

            ' Durations arrive as day counts in text, and a trailing "?" marks the task as
            ' estimated. An empty value or "0" becomes "10?", ten estimated days. Duration is
            ' stored in minutes, so "5" at 8 hours per day gives 5 × 8 × 60 = 2400.
            If Duree = "0" Or String.IsNullOrEmpty(Duree) Then
                Duree = "10?"
            End If


            If InStr(Duree, "?") Then
                .Estimated = True
                DureeTmp = Left(Duree, Len(Duree) - 1)
            Else
                DureeTmp = Duree
                .Estimated = False
            End If
            .Duration = DureeTmp * MsApp.ActiveProject.HoursPerDay * 60
            .OutlineLevel = Niveau


            If NomPredecesseur.Length <> 0 Then
                .LinkPredecessors(MsApp.ActiveProject.Tasks(NomPredecesseur), PjTaskLinkType.pjFinishToStart)
            End If
            ' The resource is looked up by name, so the preparer or approver must exist among the
            ' project's resources.
            .Assignments.Add(.ID, MsApp.ActiveProject.Resources(Intervenant).ID)
            .SetField(TypeActID, TypeDessin)
            If NoSection.Length <> 0 Then .SetField(SectionDevisID, NoSection)
            If NumeroDessin.Length <> 0 Then .SetField(NoDessinID, NumeroDessin)
            .SetField(EtatDessinID, EtatOK)

        End With
    End Sub

    'cette fonction converti les boléens des éléments excel en un code de dessin utilisé par le macro
    Public Function EtablirCodeDessin(ByVal Dessin As Boolean, ByVal Echantillon As Boolean, ByVal Fiche As Boolean) As Integer
        ' Maps the three flags to codes: dessin 1, échantillon 2, fiche 3, dessin+échantillon 4,
        ' dessin+fiche 5, échantillon+fiche 6, all three 7. With no flag set, the branches fall
        ' through to 3, the same code as fiche alone.
        If Dessin Then
            If Echantillon Then
                If Fiche Then
                    Return 7
                Else
                    Return 4
                End If
            Else
                If Fiche Then
                    Return 5
                Else
                    Return 1
                End If
            End If
        Else
            If Echantillon Then
                If Fiche Then
                    Return 6
                Else
                    Return 2
                End If
            Else
                Return 3
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds drawings one at a time through frmdessins. When the project has no "Appro" property,
    ''' FrmApprovisionnement is shown first, and the command stops unless AppExiste comes back True.
    ''' Before the form opens, gstrFinFabrication is set so that new fabrication tasks land at the
    ''' end of the strFabLiv group.
    ''' </summary>
    Public Sub NvDessin()
        Dim NoRtdId As Integer
        Dim wndDessins As New frmdessins
        Dim NoId As Long
        Dim tskTmp As Task

        Dim frmAppro As New FrmApprovisionnement

        If Not ExistePropriete(MsApp.ActiveProject, "Appro") Then
            frmAppro.ShowDialog()
            If Not AppExiste Then
                Exit Sub
            End If

        End If
        MsApp.Calculation = PjCalculation.pjManual

        'trouver la fin de la fabrication juste avant l'activité sous la tache 1 avec le mot approvisionnement
        'en l'absence du mot approvisionnement dans le nom, il faut arreter lorsque l'on découvre une activité qui n'est pas une fabrication

        For Each tskTmp In MsApp.ActiveProject.Tasks
            If tskTmp IsNot Nothing Then
                If Left(tskTmp.Name, Len(strFabLiv)) = strFabLiv Then
                    NoRtdId = tskTmp.ID
                    Exit For

                End If
            End If
        Next

        ' The scan starts on the first row whose name begins with strFabLiv. It keeps the first
        ' name below that does not begin with strFabLiv.
        For NoId = NoRtdId To MsApp.ActiveProject.Tasks.Count
            If Left(MsApp.ActiveProject.Tasks(NoId).Name, Len(strFabLiv)) <> strFabLiv Then
                gstrFinFabrication = MsApp.ActiveProject.Tasks(NoId).Name
                Exit For
            End If
        Next


        wndDessins.ShowDialog()
        wndDessins.Close()
        MsApp.ViewApply(vueDessinsAteliers)
        MsApp.Calculation = PjCalculation.pjAutomatic
        wndDessins.Dispose()
        frmAppro.Dispose()
    End Sub

    ''' <summary>
    ''' Opens frmRevision for the selected task. The first selected task must be a preparation (type
    ''' 1) whose RetourSTID is not "NC"; otherwise a message is shown and nothing changes.
    ''' </summary>
    Public Sub RevDessin()
        Dim frmAppro As New FrmApprovisionnement
        If Not ExistePropriete(MsApp.ActiveProject, "Appro") Then
            frmAppro.ShowDialog()
            If Not AppExiste Then
                Exit Sub

            End If

        End If

        If MsApp.ActiveSelection.Tasks.Count = 0 Then
            MsgBox(msg22DA, MsgBoxStyle.OkOnly, msgTitreReviserDA)
            Exit Sub
        End If

        If MsApp.ActiveSelection.Tasks(1).GetField(TypeActID) <> gcstPreparationDessin Then
            MsgBox(msg22DA, MsgBoxStyle.OkOnly, msgTitreReviserDA)
            Exit Sub
        End If

        If MsApp.ActiveSelection.Tasks(1).GetField(RetourSTID) = "NC" Then
            MsgBox(msg28DA, MsgBoxStyle.OkOnly, msgTitreReviserDA)
            Exit Sub

        End If

        MsApp.Calculation = PjCalculation.pjManual

        Dim FrmRev As New frmRevision
        FrmRev.ShowDialog()
        FrmRev.Close()
        FrmRev.Dispose()
        frmAppro.Dispose()
        MsApp.Calculation = PjCalculation.pjAutomatic
    End Sub

    'cette routine créer les activiés appropriés visant a faire la révision du dessin initial
    '------------------------------------------------------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------------------------------------------------------

    Public Sub DessinRev(ByVal NoRevision As Integer, ByVal NoDessin As String, ByVal DureePreparation As String, ByVal Dureeapprobation As String)
        ' Adds a revision round after the selected preparation: a revision preparation just below
        ' it and a revision approval just below the original approval. They are chained original
        ' approval → revision preparation → revision approval, and the revision approval receives
        ' the original approval's successors. The routine then fills the receipt and delivery
        ' fields and starts the revision preparation on the original's RetourSTID date.
        Dim tskApp, tskPrep As Task
        Dim NoId As Integer
        Dim tskSuivante As Task
        Dim tskRevPrep As Task
        Dim NomRevisionApp As String
        Dim NvTache As Task
        Dim tskTmp As Task
        Dim NomPrepRevision As String
        Dim NomLivpreparation As String = ""

        'Inserer une activité de Préparation et d'approbation pour la révision 
        tskPrep = MsApp.ActiveSelection.Tasks(1)

        ' The first successor of a preparation is its approval, as linked by CreerDessins.
        tskApp = tskPrep.SuccessorTasks(1)

        ' Inserting above the row that follows tskPrep puts the revision right under the original,
        ' at the same outline level, so it stays inside any drawing summary.
        tskSuivante = MsApp.ActiveProject.Tasks(tskPrep.ID + 1)
        NomPrepRevision = NomRevision(tskPrep.Name, NoRevision)
        CopieEnCours = True
        CreerUneActivite(NomPrepRevision, tskSuivante.Name, tskPrep.Name, tskPrep.Resources(1).Name, DureePreparation, gcstPreparationDessin, tskPrep.GetField(SectionDevisID), tskPrep.GetField(NoDessinID), tskPrep.OutlineLevel)

        'rajouter la revision de l'approbation
        tskRevPrep = MsApp.ActiveProject.Tasks(NomPrepRevision)

        NoId = tskApp.ID + 1
        tskSuivante = MsApp.ActiveProject.Tasks(NoId)
        NomRevisionApp = NomRevision(tskApp.Name, NoRevision)

        CreerUneActivite(NomRevisionApp, tskSuivante.Name, tskRevPrep.Name, tskApp.Resources(1).Name, Dureeapprobation, gcstApprobationDessin, tskPrep.GetField(SectionDevisID), tskPrep.GetField(NoDessinID))

        NvTache = MsApp.ActiveProject.Tasks(NomRevisionApp)

        ' Copying the Successors text gives the revision approval the same outgoing links as the
        ' original approval, such as its fabrication task.
        NvTache.Successors = tskApp.Successors

        tskRevPrep.LinkPredecessors(tskApp, PjTaskLinkType.pjFinishToStart)

        MsApp.Alerts(True)

        Dim SuccesseurFab As Boolean

        ' Only the first successor is examined, because both branches leave the loop.
        ' SuccesseurFab is True only when that first successor is a fabrication task.
        For Each tskTmp In NvTache.SuccessorTasks
            If tskTmp IsNot Nothing Then
                If tskTmp.GetField(TypeActID) = gcstFabrication Then
                    SuccesseurFab = True

                    NomLivpreparation = tskTmp.Name
                    Exit For
                Else
                    Exit For
                End If


            End If
        Next
        ' Inside a drawing summary (level 4), the delivery fields are not copied to the revision.
        If tskPrep.OutlineLevel = 4 Then SuccesseurFab = False

        MsApp.CalculateProject()

        ' ARecevoirARchID takes the finish of the revision approval, which is known only after the
        ' recalculation above.
        tskRevPrep.SetField(ARecevoirARchID, NvTache.Finish)

        If SuccesseurFab Then
            'trouver la date de livraison requise au sommaire si la tache est la première


            If tskRevPrep.GetField(TypeActID) = 11 Then
                For j = 1 To 3
                    If MsApp.ActiveProject.Tasks(tskRevPrep.ID - j).Summary Then
                        MsApp.ActiveProject.Tasks(tskRevPrep.ID - j).SetField(LivRequiseID, LivraisonRequise(MsApp.ActiveProject.Tasks(NomLivpreparation)))
                        Exit For
                    End If
                Next
            Else
                tskRevPrep.SetField(LivRequiseID, LivraisonRequise(MsApp.ActiveProject.Tasks(NomLivpreparation)))
                tskRevPrep.SetField(LivPrevID, MsApp.ActiveProject.Tasks(NomLivpreparation).Finish)
            End If

        End If
        ' The revision preparation starts on the date held in the original's RetourSTID.
        ' CalculerDessin then copies the fabrication slack and duration and refreshes the light.
        tskRevPrep.ActualStart = tskPrep.GetField(RetourSTID)

        CalculerDessin(tskRevPrep, PjField.pjTaskActualStart, tskPrep.GetField(RetourSTID))

    End Sub

    ''' <summary>
    ''' Strips an existing " Rev.n" suffix and appends the new number. For "Prep Porte Rev.1" with
    ''' 2, "Rev." is found at position 12, and keeping 12 − 2 = 10 characters also drops the space
    ''' before it, giving "Prep Porte Rev.2". A name without "Rev." simply gets " Rev.2".
    ''' </summary>
    Public Function NomRevision(ByVal Nom As String, ByVal NoRevision As Integer) As String
        Dim pos As Integer

        pos = InStr(Nom, "Rev.")

        If pos <> 0 Then
            pos = pos - 2

            Nom = Left(Nom, pos)
        End If

        Nom = Nom & " Rev." & NoRevision

        Return Nom
    End Function

    ''' <summary>
    ''' Checks every data row of the range. It returns an empty string when the list is usable, or
    ''' one message listing the affected rows for each problem: fully blank rows, missing title (C),
    ''' no mark in D to F, missing preparer (G) and missing approver (I). Row numbers come from Str,
    ''' so each carries a leading space. A blank C2 returns a single fixed message without scanning.
    ''' </summary>
    Public Function VerifierListeDesDessins(ByVal liste As Microsoft.Office.Interop.Excel.Range) As String
        Dim LignesVides, LignesSansTitre As String
        Dim LignesSansMarque, LignesSansPreparateur, LignesSansApprobateur As String
        Dim i As Integer
        Dim j As Integer
        Dim Vide As Boolean
        Dim FrmBarre As New frmBarreAvancement

        FrmBarre.Text = msgTitreVerifierExcel
        FrmBarre.PrbAvancement.Minimum = 1
        FrmBarre.PrbAvancement.Maximum = liste.Rows.Count
        FrmBarre.PrbAvancement.Step = 1
        FrmBarre.Show()

        If liste.Cells(2, 3).text <> "" Then            'on vérifie si la première ligne est vide

            LignesSansPreparateur = ""
            LignesSansApprobateur = ""
            LignesSansTitre = ""
            LignesSansMarque = ""
            LignesVides = ""
            For i = 2 To liste.Rows.Count
                FrmBarre.PrbAvancement.PerformStep()
                With liste
                    Vide = True
                    For j = 1 To 10
                        If .Cells(i, j).text <> "" Then
                            Vide = False
                            Exit For
                        End If

                    Next

                    ' A row counts as blank only when all ten columns, A to J, are empty.
                    If Vide Then LignesVides += Str(i) & ","                  'si la ligne est vide alors 
                    If String.IsNullOrEmpty(.Cells(i, 3).text) Then LignesSansTitre += Str(i) & ", "
                    If String.IsNullOrEmpty(.Cells(i, 4).text) And String.IsNullOrEmpty(.Cells(i, 5).text) And String.IsNullOrEmpty(.Cells(i, 6).text) Then LignesSansMarque += Str(i) & ", "
                    If String.IsNullOrEmpty(.Cells(i, 7).text) Then LignesSansPreparateur += Str(i) & ", "
                    If String.IsNullOrEmpty(.Cells(i, 9).text) Then LignesSansApprobateur += Str(i) & ", "
                End With
            Next
            FrmBarre.Close()
            FrmBarre.Dispose()

            VerifierListeDesDessins = ""

            ' The first message part is assigned and the others are appended. msg13DA is added
            ' only when at least one problem was found.
            If LignesVides.Length <> 0 Then VerifierListeDesDessins = msg7DA & LignesVides & msg8DA & vbCrLf & vbCrLf
            If LignesSansTitre.Length <> 0 Then VerifierListeDesDessins &= msg9DA & LignesSansTitre & vbCrLf & vbCrLf

            If LignesSansMarque.Length <> 0 Then VerifierListeDesDessins &= msg10DA & LignesSansMarque & vbCrLf & vbCrLf
            If LignesSansPreparateur.Length <> 0 Then VerifierListeDesDessins &= msg11DA & LignesSansPreparateur & vbCrLf & vbCrLf & vbCrLf
            If LignesSansApprobateur.Length <> 0 Then VerifierListeDesDessins &= msg12DA & LignesSansApprobateur & vbCrLf & vbCrLf
            If VerifierListeDesDessins.Length <> 0 Then
                VerifierListeDesDessins &= msg13DA
            End If
        Else
            VerifierListeDesDessins = "Il n'y a pas de dessins dans la feuille Excel choisie ou la première ligne est vide. Corrigez la liste et redémarrez l'opération"

        End If

    End Function

    ''' <summary>
    ''' Counts rows down from row 1 while column C has text, then returns A1 resized to that many
    ''' rows by 10 columns. With titles in C1 to C6 and C7 empty, i ends at 7 and the range is
    ''' A1:J6: a header plus five drawings. Rows below the first empty title are ignored.
    ''' </summary>
    Public Function DefinirChampDessins(ByVal wksFeuille As Microsoft.Office.Interop.Excel.Worksheet) As Microsoft.Office.Interop.Excel.Range

        Dim Nlignes As Long
        Dim NColones As Long
        Dim i As Long = 1

        While Not String.IsNullOrEmpty(wksFeuille.Cells(i, 3).text)
            i = i + 1

        End While

        Nlignes = i - 1
        NColones = 10

        DefinirChampDessins = (wksFeuille.Range("A1")).Resize(Nlignes, NColones)

    End Function


    ' la fonction vérifie si le dessin existe dans MSP
    'Elle retourne True si le dessin existe et retourne False si le dessin est nouveau
    Public Function VerifierActiviteDesExiste(ByVal Nom As String) As Boolean

        ' The match is case-insensitive. The title is looked for behind each of the three
        ' preparation prefixes, and the first task matching any of them returns True.
        Dim tskTmp As Task
        Dim ActDes, ActEch, ActFich As String
        ActDes = LCase(prefixPrepDessins & Nom)
        ActEch = LCase(prefixPrepEchantillon & Nom)
        ActFich = LCase(prefixPrepFiche & Nom)
        VerifierActiviteDesExiste = False
        For Each tskTmp In MsApp.ActiveProject.Tasks
            If tskTmp IsNot Nothing Then
                ' Si la tache existe déjà, sortir de la boucle
                Select Case LCase(tskTmp.Name)
                    Case Is = ActDes, ActEch, ActFich
                        VerifierActiviteDesExiste = True
                        Exit For
                End Select
            End If
        Next

    End Function

#End Region

#Region "Tableur dessins"
    ''' <summary>
    ''' Starts Excel, creates and saves a template workbook, and fills its "Dessins" sheet with
    ''' headers and resource drop-downs. It then saves again, shows where the file is, closes Excel
    ''' and returns to the Gantt view. A cancelled save dialog makes CreerExcelDessins return
    ''' Nothing, and the routine stops.
    ''' </summary>
    Public Sub CreerClasseur()

        XlApp = CreateObject("Excel.application")

        Dim WorkBook_In As Microsoft.Office.Interop.Excel.Workbook = CreerExcelDessins()
        If WorkBook_In Is Nothing Then Exit Sub
        PreparerFeuilleExcel(WorkBook_In)

        WorkBook_In.Save()
        MsgBox(msg15DA & WorkBook_In.FullName)
        WorkBook_In.Close()
        XlApp.Quit()
        XlApp = Nothing
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
        MsApp.ViewApply(vueDiagGantt)
    End Sub
    ''' <summary>
    ''' Creates a two-sheet workbook and saves it as .xlsx under a name chosen in a save dialog,
    ''' proposed from the project path. On cancel it shows msg18DA, quits Excel and returns Nothing,
    ''' which CreerClasseur checks.
    ''' </summary>
    Public Function CreerExcelDessins() As Microsoft.Office.Interop.Excel.Workbook
        Dim NomFichierDessins As String
        Dim boiteSave As New SaveFileDialog
        Dim Retval As DialogResult
        Dim wbk_Dessin As Microsoft.Office.Interop.Excel.Workbook
        On Error Resume Next

        If Err.Number = 429 Then
            MsgBox(msg16DA)
        Else
            On Error GoTo 0
            XlApp.SheetsInNewWorkbook = 2
            wbk_Dessin = XlApp.Workbooks.Add()
            ' The proposed name swaps the last three characters of the project path for "xlsx", so
            ' "Chantier.mpp" becomes "Chantier.xlsx".
            NomFichierDessins = Left(MsApp.ActiveProject.FullName, Len(MsApp.ActiveProject.FullName) - 3) & "xlsx"

            boiteSave.FileName = NomFichierDessins
            boiteSave.Filter = "Excel Worksheets|*.xlsx"
            boiteSave.FilterIndex = 1

            Retval = boiteSave.ShowDialog()
            If Retval = DialogResult.OK Then
                NomFichierDessins = boiteSave.FileName
            Else
                NomFichierDessins = ""
            End If

            If Not String.IsNullOrEmpty(NomFichierDessins) Then
                XlApp.DefaultSaveFormat = xlWorkbookDefault
                wbk_Dessin.SaveAs(NomFichierDessins)
            Else
                MsgBox(msg18DA)
                XlApp.Quit()
                System.GC.Collect()
                System.GC.WaitForPendingFinalizers()
                Exit Function
            End If

            CreerExcelDessins = wbk_Dessin
            System.GC.Collect()

            System.GC.WaitForPendingFinalizers()
        End If

    End Function
    ''' <summary>
    ''' Names the first sheet "Dessins" and writes the column titles in A1 to J1. It then puts list
    ''' validation on the preparer and approver columns, fed by the project's resource names.
    ''' </summary>
    Public Sub PreparerFeuilleExcel(ByVal wbkDessin As Microsoft.Office.Interop.Excel.Workbook)

        Dim i As Integer
        Dim ResourcesRange As Microsoft.Office.Interop.Excel.Range
        Dim DédoublerRessources As String

        Dim wksDessin As Microsoft.Office.Interop.Excel.Worksheet = wbkDessin.Worksheets(1)

        With wksDessin

            .Name = "Dessins"

            ' Sorting on strNom with the renumber argument True reassigns resource IDs in name
            ' order, so the loop below reads Resources(i) alphabetically. The renumbering stays in
            ' the project.
            MsApp.ViewApply(vueTabRes)

            'trier la colonne nom


            MsApp.Sort(strNom, , , , , , True)

            ' Names go in row 1 from column AA (27) onward, outside the A to J data area.
            ' CurrentRegion around AA1 then covers the whole contiguous block of names.
            For i = 1 To MsApp.ActiveProject.Resources.Count
                .Cells(1, i + 26) = MsApp.ActiveProject.Resources(i).Name
            Next
            ResourcesRange = .Cells(1, 27)
            ResourcesRange = ResourcesRange.CurrentRegion.Cells

            TrierListe(ResourcesRange)


            With .Range("A1")
                .Value = excTitreA1
            End With
            With .Range("B1")
                .Value = excTitreB1
            End With
            With .Range("C1")
                .Value = excTitreC1
            End With
            With .Range("D1")
                .Value = excTitreD1
            End With
            With .Range("E1")
                .Value = excTitreE1
            End With
            With .Range("F1")
                .Value = excTitreF1
            End With
            With .Range("G1")
                .Value = excTitreG1
            End With
            With .Range("H1")
                .Value = excTitreH1
            End With
            With .Range("I1")
                .Value = excTitreI1
            End With
            With .Range("J1")
                .Value = excTitreJ1
            End With
            With .Range("A1:L1")
                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .WrapText = True
                .Interior.Color = RGB(191, 191, 191)

            End With

            ' Text format keeps entries such as "05" exactly as typed instead of turning them into
            ' numbers.
            .Columns(1).NumberFormat = "@"                       'Formater la colonne #DA en format texte

            ' Builds a list source such as "=$AA$1:$AK$1" for eleven resources; Address returns
            ' absolute references by default.
            DédoublerRessources = "=" & ResourcesRange.Address(, , Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1)

            ' Validation covers rows 2 to 400 of columns G and I, the preparer and approver
            ' columns read by ImporterDessins, and Sep joins the two areas into one reference.
            ' Existing validation is deleted first, because Excel's Validation.Add raises an error
            ' on cells that already have one.
            With .Range("G2:G400" & Sep & "I2:I400")        'rajouter une liste de validation pour les colonnes intervenants
                wksDessin.Range("A1").Select()
                .Validation.Delete()
                .Validation.Add(Microsoft.Office.Interop.Excel.XlDVType.xlValidateList, Microsoft.Office.Interop.Excel.XlDVAlertStyle.xlValidAlertStop, 1, DédoublerRessources)
                .Validation.IgnoreBlank = True
                .Validation.InCellDropdown = True
                .Validation.InputTitle = ""
                .Validation.ErrorTitle = ""
                .Validation.InputMessage = ""
                .Validation.ErrorMessage = ""
                .Validation.ShowInput = True
                .Validation.ShowError = True
            End With
            .Cells(2, 1).select()
        End With
    End Sub
    ''' <summary>
    ''' Sorts the given range on the "Dessins" sheet of the active workbook in ascending order,
    ''' keyed on AA1. It treats numbers stored as text as numbers, ignores case and assumes no
    ''' header row.
    ''' </summary>
    Public Sub TrierListe(ByVal Champ As Microsoft.Office.Interop.Excel.Range) 'Classer les champ saisis avec excel dans l'ordre alphabétique
        Dim Wks As Microsoft.Office.Interop.Excel.Worksheet
        Wks = XlApp.ActiveWorkbook.Worksheets("Dessins")
        With Wks
            .Sort.SortFields.Clear()
            .Sort.SortFields.Add(Key:= .Range("AA1"), SortOn:=Microsoft.Office.Interop.Excel.XlSortOn.xlSortOnValues, Order:=Microsoft.Office.Interop.Excel.XlSortOrder.xlAscending, DataOption:=Microsoft.Office.Interop.Excel.XlSortDataOption.xlSortTextAsNumbers)
            With .Sort
                .SetRange(Champ)
                .Header = Microsoft.Office.Interop.Excel.XlYesNoGuess.xlNo
                .MatchCase = False
                .Orientation = Microsoft.Office.Interop.Excel.XlSortOrientation.xlSortColumns
                .SortMethod = Microsoft.Office.Interop.Excel.XlSortMethod.xlPinYin
                .Apply()
            End With
        End With
        Wks = Nothing
    End Sub


    ''' <summary>
    ''' Reacts to a change in one field of a preparation task (type 1); other task types are
    ''' ignored. Linked tasks are reached as SuccessorTasks(1) for the approval and its
    ''' SuccessorTasks(1) for the fabrication. After the field-specific step, it recomputes the
    ''' required delivery and drawing-required dates when a fabrication follows, then refreshes the
    ''' light.
    ''' </summary>
    Public Sub CalculerDessin(ByVal tsk As Task, ByVal Field As PjField, ByVal newval As Object, Optional ByVal Cancel As Boolean = True)
        Dim DateLiv, DateReq As Date

        ' Appel de la procédure qui met à jour les dates des différentes activités du Dessin.
        CopieEnCours = True
        If CInt(tsk.GetField(TypeActID)) = gcstPreparationDessin Then
            Select Case Field
                Case Microsoft.Office.Interop.MSProject.PjField.pjTaskActualStart


                    ' Slack and duration are in minutes, and dividing by 60 and by hours per day
                    ' gives days: 4800 minutes at 8 hours per day is 10.
                    tsk.SetField(MargeFabID, tsk.SuccessorTasks(1).SuccessorTasks(1).TotalSlack / 60 / MsApp.ActiveProject.HoursPerDay)
                    tsk.SetField(DureeFabID, tsk.SuccessorTasks(1).SuccessorTasks(1).Duration / 60 / MsApp.ActiveProject.HoursPerDay)

                ' Setting the approval's actual start moves its finish, and that finish becomes
                ' the ARecevoirARchID date.
                Case SoumisArchID
                    tsk.SuccessorTasks(1).ActualStart = newval
                    tsk.SetField(ARecevoirARchID, tsk.SuccessorTasks(1).Finish)

                Case RecuArchID
                    tsk.SuccessorTasks(1).ActualFinish = newval

                ' The new value becomes the fabrication's actual start. When the drawing is in the
                ' EtatResoumet state, LivPrevID is set to strNC instead.
                Case RetourSTID
                    If tsk.GetField(EtatDessinID) <> EtatResoumet Then
                        tsk.SuccessorTasks(1).SuccessorTasks(1).ActualStart = newval
                        DateLiv = LivraisonRequise(tsk.SuccessorTasks(1).SuccessorTasks(1))
                        If Not IsDate(DateLiv) Then
                            Select Case tsk.GetField(TypeActID)
                                Case 11#
                                    tsk.SetField(LivRequiseID, LivraisonRequise(tsk.SuccessorTasks(1).SuccessorTasks(1)))
                                    tsk.SetField(LivPrevID, tsk.SuccessorTasks(1).SuccessorTasks(1).Finish)
                                Case gcstPreparationDessin
                                    tsk.OutlineParent.SetField(LivRequiseID, DateLiv)
                                    tsk.OutlineParent.SetField(LivPrevID, tsk.SuccessorTasks(1).SuccessorTasks(1).Finish)
                            End Select
                        End If
                    Else
                        tsk.SetField(LivPrevID, strNC)
                    End If

                Case DureeFabID

                    tsk.SuccessorTasks(1).SuccessorTasks(1).Duration = newval

            End Select

            ' AndAlso stops the test when the approval has no successor, so its SuccessorTasks(1)
            ' is never read.
            If tsk.SuccessorTasks(1).SuccessorTasks.Count <> 0 AndAlso tsk.SuccessorTasks(1).SuccessorTasks(1).GetField(TypeActID) = gcstFabrication Then
                DateLiv = LivraisonRequise(tsk.SuccessorTasks(1).SuccessorTasks(1))
                tsk.SuccessorTasks(1).SuccessorTasks(1).SetField(LivRequiseID, DateLiv)
                ' DateReq is counted back in working time from the required delivery: first minus
                ' the fabrication duration, then minus the approval duration. With a 5-day
                ' fabrication and a 10-day approval, DateReq is 15 working days before DateLiv.
                DateReq = MsApp.DateSubtract(DateLiv, tsk.SuccessorTasks(1).SuccessorTasks(1).Duration)
                DateReq = MsApp.DateSubtract(DateReq, tsk.SuccessorTasks(1).Duration)
                If IsDate(DateLiv) Then
                    Select Case tsk.GetField(TypeActID)
                        Case 11#
                            tsk.OutlineParent.SetField(LivRequiseID, DateLiv)
                            tsk.OutlineParent.SetField(LivPrevID, tsk.SuccessorTasks(1).SuccessorTasks(1).Finish)
                            tsk.OutlineParent.SetField(DessinRequisID, DateReq)
                        Case gcstPreparationDessin
                            tsk.SetField(LivRequiseID, LivraisonRequise(tsk.SuccessorTasks(1).SuccessorTasks(1)))
                            tsk.SetField(LivPrevID, tsk.SuccessorTasks(1).SuccessorTasks(1).Finish)
                            tsk.SetField(DessinRequisID, DateReq)
                    End Select
                End If
            End If

            FixerLumièresDessins(tsk, "", Field, newval)

        End If
        CopieEnCours = False
    End Sub
    ''' <summary>
    ''' Recomputes the derived fields of every preparation task, then the lights. It forces the
    ''' mm/dd/yy default date format during the run and restores the previous one at the end. The
    ''' drawing block starts at the first preparation task and is walked by ID until a row whose
    ''' TypeActID is 0; summary rows are skipped. With LumieresSeuls True, only the light pass runs.
    ''' </summary>
    Public Sub NvCalculDessin(ByVal LumieresSeuls As Boolean)
        Dim TskCourant As Task
        Dim DebDessin, FinDessin As Long
        Dim IncrementBar As Integer
        Dim NoTskFab As Long
        Dim FrmAvanc As New frmAvancement
        Dim LivreElec As Date
        Dim AncienFormat As Long = PjDateFormat.pjDate_mm_dd_yy

        If MsApp.DefaultDateFormat <> PjDateFormat.pjDate_mm_dd_yy Then
            AncienFormat = MsApp.DefaultDateFormat
            MsApp.DefaultDateFormat = PjDateFormat.pjDate_mm_dd_yy
        End If

        CopieEnCours = True

        MsApp.Calculation = PjCalculation.pjManual
        DebDessin = 0
        FinDessin = 0
        FrmAvanc.Text = CaptDessinCalculer
        FrmAvanc.lblDescription.Text = lblDescriptionfrmAvancementDA
        FrmAvanc.lblDessin.Text = lblDessinfrmavancementDA


        For Each TskCourant In MsApp.ActiveProject.Tasks
            If TskCourant IsNot Nothing Then
                ' DebDessin is the first preparation row. FinDessin, its approval's ID, only sizes
                ' the progress labels: for example, 12 and 40 give a total of 28.
                If (TskCourant.GetField(TypeActID) = gcstPreparationDessin) And (DebDessin = 0) Then
                    DebDessin = TskCourant.ID
                    FinDessin = TskCourant.SuccessorTasks(1).ID
                    NoTskFab = TskFab(TskCourant.SuccessorTasks(1)).ID
                    IncrementBar = FinDessin - DebDessin
                    FrmAvanc.lblTotal.Text = IncrementBar
                    Exit For
                End If
            End If
        Next
        If Not LumieresSeuls Then
            FrmAvanc.Show()
            TskCourant = MsApp.ActiveProject.Tasks(DebDessin)
            ' The walk ends on the first row of type 0, the group row after the preparation block.
            ' A preparation with no fabrication behind its approval is reported with
            ' msgVieuxProjet and its ID, then skipped.
            While TskCourant.GetField(TypeActID) <> 0
                FrmAvanc.lblAvancement.Text = TskCourant.ID - DebDessin
                FrmAvanc.Refresh()
                If Not TskCourant.Summary Then
                    If Not IsNothing(TskFab(TskCourant.SuccessorTasks(1))) Then
                        ' An existing DessinRequisID date is kept. Only a blank one is set to the
                        ' preparation finish plus the fabrication's free slack.
                        If Not IsDate(TskCourant.GetField(DessinRequisID)) Then
                            LivreElec = MsApp.DateAdd(TskCourant.Finish, TskFab(TskCourant.SuccessorTasks(1)).FreeSlack)
                            TskCourant.SetField(DessinRequisID, LivreElec)
                        End If

                        If IsDate(TskCourant.SuccessorTasks(1).ActualStart) Then TskCourant.SetField(SoumisArchID, TskCourant.SuccessorTasks(1).ActualStart)

                        ' The expected receipt is filled from the approval finish only while
                        ' neither it nor the received date is set.
                        If Not IsDate(TskCourant.GetField(ARecevoirARchID)) And Not IsDate(TskCourant.GetField(RecuArchID)) Then Call TskCourant.SetField(ARecevoirARchID, TskCourant.SuccessorTasks(1).Finish)
                        If IsDate(TskCourant.SuccessorTasks(1).ActualFinish) Then TskCourant.SetField(RecuArchID, TskCourant.SuccessorTasks(1).ActualFinish)

                        If String.IsNullOrEmpty(TskCourant.GetField(EtatDessinID)) Then TskCourant.SetField(EtatDessinID, EtatOK)
                        If IsDate(TskFab(TskCourant.SuccessorTasks(1)).ActualStart) Then TskCourant.SetField(RetourSTID, TskFab(TskCourant.SuccessorTasks(1)).ActualStart)

                        TskCourant.SetField(MargeFabID, TskFab(TskCourant.SuccessorTasks(1)).TotalSlack / 60 / MsApp.ActiveProject.HoursPerDay)
                        TskCourant.SetField(DureeFabID, TskFab(TskCourant.SuccessorTasks(1)).Duration / 60 / MsApp.ActiveProject.HoursPerDay)

                        LivreElec = MsApp.DateAdd(TskFab(TskCourant.SuccessorTasks(1)).Finish, TskFab(TskCourant.SuccessorTasks(1)).FreeSlack)
                        ' Under a group row (type 0), only the task carries the delivery dates.
                        ' Under a drawing summary, the dates are copied to the summary as well.
                        If TskCourant.OutlineParent.GetField(TypeActID) = 0 Then
                            TskCourant.SetField(LivRequiseID, LivreElec)

                            TskCourant.SetField(LivPrevID, TskFab(TskCourant.SuccessorTasks(1)).Finish)
                        ElseIf TskCourant.OutlineParent.GetField(TypeActID) <> 0 Then
                            TskCourant.SetField(LivRequiseID, LivreElec)
                            TskCourant.SetField(LivPrevID, TskFab(TskCourant.SuccessorTasks(1)).Finish)
                            TskCourant.OutlineParent.SetField(LivRequiseID, LivreElec)
                            TskCourant.OutlineParent.SetField(LivPrevID, TskFab(TskCourant.SuccessorTasks(1)).Finish)

                        End If
                        If IsDate(TskFab(TskCourant.SuccessorTasks(1)).ActualFinish) Then TskCourant.SetField(LumieresID, LumAprouve)
                        ' Required delivery is the fabrication finish plus its free slack, and
                        ' planned delivery is the finish alone. The two are equal when no free
                        ' slack is left, and the drawing is then flagged strOui for watching.
                        If TskCourant.GetField(LivPrevID) = TskCourant.GetField(LivRequiseID) Then
                            TskCourant.SetField(SurveillerID, strOui)
                        End If
                    Else
                        MsgBox(msgVieuxProjet & TskCourant.ID)


                    End If
                End If
                TskCourant = MsApp.ActiveProject.Tasks(TskCourant.ID + 1)
            End While
            FrmAvanc.Hide()
        End If
        ' The light pass runs in both modes over the same rows.
        TskCourant = MsApp.ActiveProject.Tasks(DebDessin)
        FrmAvanc.Text = CaptDessinLumieres
        FrmAvanc.lblDescription.Text = lblDessinLumières
        FrmAvanc.lblTotal.Text = FinDessin - 2
        FrmAvanc.Show()
        While TskCourant.GetField(TypeActID) <> 0
            FrmAvanc.lblAvancement.Text = TskCourant.ID
            FrmAvanc.Refresh()
            If Not TskCourant.Summary Then
                FixerLumièresDessins(TskCourant, TskCourant.GetField(EtatDessinID))
            End If

            TskCourant = MsApp.ActiveProject.Tasks(TskCourant.ID + 1)
        End While
        FrmAvanc.Hide()
        FrmAvanc.Dispose()
        MsApp.Calculation = PjCalculation.pjAutomatic

        CopieEnCours = False
        MsApp.DefaultDateFormat = AncienFormat

    End Sub


    ''' <summary>
    ''' Returns the first successor of Tache whose type is fabrication (3), or Nothing if there is
    ''' none. Callers pass an approval task.
    ''' </summary>
    Public Function TskFab(ByVal Tache As Task) As Task
        Dim tskTmp As Task

        For Each tskTmp In Tache.SuccessorTasks
            If tskTmp.GetField(TypeActID) = gcstFabrication Then
                Return tskTmp
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Resets every derived date of the preparation tasks from the current schedule, overwriting
    ''' existing values, after checking the fabrication rows. It first turns off summary rollup for
    ''' LivPrevID so that summaries can hold written values. It forces mm/dd/yy during the run and
    ''' walks from the first preparation task down to the first row of type 0, skipping summaries.
    ''' </summary>
    Public Sub Initialiser_Dates_Preparation()
        Dim TskCourant As Task
        Dim IncrementBar As Integer
        Dim FrmAvanc As New frmAvancement
        Dim AncienFormat As Long = PjDateFormat.pjDate_mm_dd_yy
        Dim Livraison_requise_dessin As Date
        Dim Debutdessin, NoTskFin As Long

        If MsApp.DefaultDateFormat <> PjDateFormat.pjDate_mm_dd_yy Then
            AncienFormat = MsApp.DefaultDateFormat
            MsApp.DefaultDateFormat = PjDateFormat.pjDate_mm_dd_yy
        End If

        MsApp.CustomFieldPropertiesEx(LivPrevID, PjCustomFieldAttribute.pjFieldAttributeNone, PjSummaryCalc.pjCalcNone, False, True, False)

        CopieEnCours = True
        MsApp.Calculation = PjCalculation.pjManual
        Debutdessin = 0
        NoTskFin = 0
        FrmAvanc.Text = CaptDessinCalculer
        FrmAvanc.lblDescription.Text = lblDescriptionfrmAvancementDA

        FrmAvanc.lblTotal.Text = MsApp.ActiveProject.Tasks.Count.ToString

        FrmAvanc.lblDessin.Text = lblDessinfrmavancementDA
        FrmAvanc.Show()
        For Each TskCourant In MsApp.ActiveProject.Tasks
            If TskCourant IsNot Nothing Then
                If (TskCourant.GetField(TypeActID) = gcstPreparationDessin) Then
                    If Debutdessin <> 0 Then Exit For
                    Debutdessin = TskCourant.ID
                    ' NoTskFin is the fabrication task of the first preparation, reached through
                    ' preparation → approval → fabrication.
                    NoTskFin = TskCourant.SuccessorTasks(1).SuccessorTasks(1).ID
                    Exit For
                End If
            End If
        Next

        'valider que l'on a pas plus qu'une tache de fabrication sans aucunes préparations

        TskCourant = MsApp.ActiveProject.Tasks(NoTskFin)
        ' Fabrication rows are checked from there downward. The run stops with msg26DA, before any
        ' field is changed, when the task two successor steps past a fabrication row has no
        ' successor.
        While TskCourant.GetField(TypeActID) = gcstFabrication


            If TskCourant.SuccessorTasks(1).SuccessorTasks(1).SuccessorTasks.Count = 0 Then

                MsgBox(msg26DA, MsgBoxStyle.Critical)
                FrmAvanc.Hide()
                FrmAvanc.Dispose()
                MsApp.Calculation = PjCalculation.pjAutomatic
                CopieEnCours = False
                MsApp.DefaultDateFormat = AncienFormat
                Exit Sub
            End If
            TskCourant = MsApp.ActiveProject.Tasks(TskCourant.ID + 1)
        End While


        IncrementBar = MsApp.ActiveProject.Tasks(Debutdessin).SuccessorTasks(1).ID - MsApp.ActiveProject.Tasks(Debutdessin).ID

        FrmAvanc.lblTotal.Text = IncrementBar

        TskCourant = MsApp.ActiveProject.Tasks(Debutdessin)
        While TskCourant.GetField(TypeActID) <> 0
            FrmAvanc.lblAvancement.Text = TskCourant.ID - Debutdessin
            FrmAvanc.Refresh()
            If Not TskCourant.Summary Then

                If String.IsNullOrEmpty(TskCourant.GetField(EtatDessinID)) Then TskCourant.SetField(EtatDessinID, EtatOK)
                ' Each date is a finish plus the fabrication's free slack, added in working time.
                ' DessinRequisID comes from the preparation finish, ARecevoirARchID from the
                ' approval finish and LivRequiseID from the fabrication finish, while LivPrevID is
                ' the fabrication finish itself. With 960 minutes of free slack at 8 hours per
                ' day, each date falls two working days after its finish.
                Livraison_requise_dessin = MsApp.DateAdd(TskCourant.Finish, TskCourant.SuccessorTasks(1).SuccessorTasks(1).FreeSlack)
                TskCourant.SetField(DessinRequisID, Livraison_requise_dessin)

                Livraison_requise_dessin = MsApp.DateAdd(TskCourant.SuccessorTasks(1).Finish, TskCourant.SuccessorTasks(1).SuccessorTasks(1).FreeSlack)
                TskCourant.SetField(ARecevoirARchID, Livraison_requise_dessin)
                Livraison_requise_dessin = MsApp.DateAdd(TskCourant.SuccessorTasks(1).SuccessorTasks(1).Finish, TskCourant.SuccessorTasks(1).SuccessorTasks(1).FreeSlack)
                TskCourant.SetField(LivRequiseID, Livraison_requise_dessin)
                TskCourant.SetField(LivPrevID, TskCourant.SuccessorTasks(1).SuccessorTasks(1).Finish)


                If Not IsNothing(TskCourant.OutlineParent) Then
                    'j'ai du ajouter cette condition car j'ai trouvé un projet qui n'avait pas le sommaire de la dessin
                    If TskCourant.OutlineParent.GetField(TypeActID) <> 0 Then
                        TskCourant.OutlineParent.SetField(LivRequiseID, Livraison_requise_dessin)
                        TskCourant.OutlineParent.SetField(LivPrevID, TskCourant.SuccessorTasks(1).SuccessorTasks(1).Finish)
                    End If

                End If

                ' Fabrication slack and duration are stored in days on the preparation task, as in
                ' NvCalculDessin.
                TskCourant.SetField(MargeFabID, TskCourant.SuccessorTasks(1).SuccessorTasks(1).TotalSlack / 60 / MsApp.ActiveProject.HoursPerDay)
                TskCourant.SetField(DureeFabID, TskCourant.SuccessorTasks(1).SuccessorTasks(1).Duration / 60 / MsApp.ActiveProject.HoursPerDay)
                FixerLumièresDessins(TskCourant, TskCourant.GetField(EtatDessinID))

            End If
            TskCourant = MsApp.ActiveProject.Tasks(TskCourant.ID + 1)
        End While

        FrmAvanc.Hide()
        FrmAvanc.Dispose()


        MsApp.Calculation = PjCalculation.pjAutomatic
        CopieEnCours = False
        MsApp.DefaultDateFormat = AncienFormat

    End Sub


    ''' <summary>
    ''' Finds the first fabrication-livraison task still lacking links and opens
    ''' frmLiensConstruction on it. When no task lacks links, it reports completion and sets
    ''' LiensComplet True. After the form, if it was not cancelled and LiensComplet is True, the
    ''' routine recalculates and runs the full NvCalculDessin pass.
    ''' </summary>
    Public Sub Liens_Construction()
        Dim frmAppro As New FrmApprovisionnement
        Dim FrmLink As frmLiensConstruction
        Dim NoTarget As Long
        Dim NoTache As Long
        Dim tskTmp As Task

        FrmLink = New frmLiensConstruction
        LiensComplet = False
        ' Rows after the award summary are walked down, over blank rows, until the first row with
        ' no successors or the last row. If every award task has successors, that row is the
        ' preparation summary (type 0), and the walk restarts below the fabrication-livraison
        ' summary. Ending on a type-0 row means every fabrication task has successors. Otherwise the row found is the first task still
        ' missing its links, and it is shown in the form.
        NoTarget = TrouverActiviteID(strOctroiSC)

        If NoTarget <> -1 Then 'on a trouvé l'activité octroi SC
            tskTmp = MsApp.ActiveProject.Tasks(NoTarget + 1)    'La premiere tache de fabrication-livraison
            FrmLink.lblActivite.Text = tskTmp.Name

            'trouver la fin du groupe de fabrication par maj du successeur et l'identification de tache vide
            NoTache = tskTmp.ID
            ' A blank row (Nothing) leaves tskTmp on the previous task, which has successors, so
            ' the walk steps over the blank row. The ID bound stops the walk on the last task.
            While Not String.IsNullOrEmpty(tskTmp.Successors) And NoTache < MsApp.ActiveProject.Tasks.Count
                NoTache = NoTache + 1
                If MsApp.ActiveProject.Tasks(NoTache) IsNot Nothing Then tskTmp = MsApp.ActiveProject.Tasks(NoTache)
            End While
            'si la fin de la liste des fab-liv donne un type "0" et que le nom du type est préparation de dessins

            If tskTmp.GetField(TypeActID) = 0 And tskTmp.Name = strPrepDessins Then
                tskTmp = MsApp.ActiveProject.Tasks(MsApp.ActiveProject.Tasks(strFabLiv).ID + 1)
            End If

            NoTache = tskTmp.ID
            While Not String.IsNullOrEmpty(tskTmp.Successors) And NoTache < MsApp.ActiveProject.Tasks.Count
                NoTache = NoTache + 1
                If MsApp.ActiveProject.Tasks(NoTache) IsNot Nothing Then tskTmp = MsApp.ActiveProject.Tasks(NoTache)
            End While

            If tskTmp.GetField(TypeActID) = 0 Then
                MsgBox(msg1frmliensConstruction)
                FrmLink.Close()
                FrmLink.Dispose()
                LiensComplet = True
                Exit Sub
            End If
            FrmLink.lblActivite.Text = tskTmp.Name

            'afficher la feuille de propriétés
            MsApp.Calculation = PjCalculation.pjManual
            FrmLink.ShowDialog()
            ' Cancel and LiensComplet are the shared flags read after the dialog returns.
            If Not Cancel Then
                'si on indique qu'il y a tous les liens requis, lancer l'exécution automatique

                If LiensComplet = True Then
                    MsApp.CalculateProject()
                    Call NvCalculDessin(False)
                Else
                    MsgBox(msg26DA)

                End If

                FrmLink.Close()
                FrmLink.Dispose()
            End If
        Else
            MsgBox(msg23DA)
        End If
        MsApp.CalculateProject()

        MsApp.Calculation = PjCalculation.pjAutomatic

    End Sub

    ''' <summary>
    ''' After confirmation, deletes the drawing chain of one selected preparation task. This covers
    ''' its fabrication when this approval is the fabrication's only predecessor, its approval, the
    ''' preparation itself, and the drawing summary once that summary has no children left. Exactly
    ''' one task of type 1 must be selected.
    ''' </summary>
    Public Sub Detruire_Dessin()
        Dim LigneCourante As Task
        Dim TypeActivite As Double
        Dim NomLigneCourante As String
        Dim SumRes As Task
        Dim Nbre As Integer
        Dim frmAppro As New FrmApprovisionnement

        EffacerDessin = True
        Nbre = MsApp.ActiveSelection.Tasks.Count


        If Nbre > 1 Then
            MsgBox(msg19DA, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Nbre = 0 Then
            MsgBox(msg24DA, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        TypeActivite = MsApp.ActiveSelection.Tasks(1).GetField(TypeActID)
        If TypeActivite = gcstPreparationDessin Then
            LigneCourante = MsApp.ActiveSelection.Tasks(1)
        Else
            MsgBox(msg25DA)
            Exit Sub
        End If
        CopieEnCours = True

        NomLigneCourante = LigneCourante.Name
        If MsgBox(msg20DA & NomLigneCourante, MsgBoxStyle.YesNo + vbCritical + vbQuestion) <> vbYes Then
            CopieEnCours = False
            Exit Sub
        End If

        'si la tache est une activité sous-titre
        If (LigneCourante.GetField(TypeActID) = 11) And LigneCourante.OutlineChildren.Count = 0 Then

            'l'activité sous-titre contient la section et le numéro de dessin
            LigneCourante.SetField(TypeActID, 1000)
            LigneCourante.Delete()

        Else
            'supprimer la tache successeur si c'est une activité de fabrication
            'supprimer l'activité d'approvisnonement s'il reste seulement qu'une activité de fab-liv
            'vérifier si l'activité successeur est une activité de fabrication


            If LigneCourante.SuccessorTasks(1).SuccessorTasks.Count <> 0 Then
                ' A fabrication fed by several approvals, as for a drawing with more than one
                ' kind, is kept, because another approval still links to it.
                If LigneCourante.SuccessorTasks(1).SuccessorTasks(1).GetField(TypeActID) = gcstFabrication And LigneCourante.SuccessorTasks(1).SuccessorTasks(1).PredecessorTasks.Count = 1 Then
                    LigneCourante.SuccessorTasks(1).SuccessorTasks(1).SetField(TypeActID, 1000)
                    LigneCourante.SuccessorTasks(1).SuccessorTasks(1).Delete()

                End If

            End If


            If LigneCourante.SuccessorTasks(1).GetField(TypeActID) = gcstApprobationDessin Then
                LigneCourante.SuccessorTasks(1).SetField(TypeActID, 1000)
                LigneCourante.SuccessorTasks(1).Delete()

            End If
        End If

        ' The parent must be captured before the preparation is deleted. It is kept only if it is
        ' a drawing summary (type 11).
        If LigneCourante.OutlineParent.GetField(TypeActID) = 11 Then SumRes = LigneCourante.OutlineParent

        'supprimer la tache de préparation
        LigneCourante.SetField(TypeActID, 1000)

        LigneCourante.Delete()

        'supprimer le sommaire du dessin (activité contenant le Numéro de dessin) 
        If Not IsNothing(SumRes) Then
            ' The summary is removed only when its last child is gone, so a drawing with other
            ' kinds left keeps it.
            If SumRes.OutlineChildren.Count = 0 Then

                SumRes.SetField(TypeActID, 1000)
                SumRes.Delete()
            End If

        End If

        CopieEnCours = False
    End Sub

    ''' <summary>
    ''' For each resource that has at least one assignment and belongs to group strGroupeFournisseur
    ''' or strGroupeSpecialise, makes sure an award task named prefixOctroiSC plus its name exists.
    ''' Missing award tasks are created above strPrepDessins, linked after gstrPredecesseurOSC, with
    ''' duration gstrDureeOctroi.
    ''' </summary>
    Public Sub Verifier_Octroi_SC()

        Dim NomOctroiSc As String
        Dim tskAutre As Task
        Dim ResTmp As Resource
        Dim OCTCree As Boolean
        Dim IdTskFin As Long
        For Each ResTmp In MsApp.ActiveProject.Resources


            If ResTmp.Assignments.Count <> 0 Then


                If ResTmp.Group = strGroupeFournisseur Or (ResTmp.Group = strGroupeSpecialise) Then
                    OCTCree = False
                    NomOctroiSc = prefixOctroiSC & ResTmp.Name
                    For Each tskAutre In MsApp.ActiveProject.Tasks

                        If tskAutre IsNot Nothing Then
                            If tskAutre.Name = NomOctroiSc Then
                                OCTCree = True
                                Exit For
                            End If
                        End If
                    Next


                    tskAutre = MsApp.ActiveProject.Tasks(1)
                    While tskAutre.GetField(TypeActID) <> gcstPreparationDessin
                        tskAutre = MsApp.ActiveProject.Tasks(tskAutre.ID + 1)
                    End While
                    IdTskFin = tskAutre.ID - 1    'donne la dernière id avant le sommaire dessin

                    If Not OCTCree Then
                        CreerUneActivite(NomOctroiSc, strPrepDessins, gstrPredecesseurOSC, ResTmp.Name, gstrDureeOctroi, gcstOctroiSC)
                    End If
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Required delivery is the fabrication finish plus its free slack, added in working time. A
    ''' fabrication with no successor returns Nothing, which for a Date result is the type's default
    ''' value.
    ''' </summary>
    Public Function LivraisonRequise(ByVal Fabrication As Task) As Date
        If Fabrication.SuccessorTasks.Count <> 0 Then

            Return MsApp.DateAdd(Fabrication.Finish, Fabrication.FreeSlack)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Chooses the light code for one non-summary preparation task from its date fields and state,
    ''' compared with the project's current date, and sets SurveillerID. The tests follow the
    ''' drawing's progress: preparation, submission, receipt, return, then approval. When Champ
    ''' names the field the caller is editing, the branch that would test that field is skipped.
    ''' </summary>
    Public Sub FixerLumièresDessins(ByVal Tache As Task, ByVal Etat As String, Optional ByVal Champ As PjField = 0, Optional ByVal NewValue As Object = Nothing)

        Dim cultstr As System.Globalization.CultureInfo

        cultstr = New System.Globalization.CultureInfo("fr-CA")
        Dim cu As System.Globalization.CultureInfo
        Dim FinRequis As Date
        Dim nouvf As String
        Dim FinReq As Date

        cu = New System.Globalization.CultureInfo("en-US")

        CopieEnCours = True

        If Champ = EtatDessinID Then nouvf = NewValue
        Dim Today As Date = MsApp.ActiveProject.CurrentDate
        Dim tskdessin As Task
        tskdessin = Tache


        If Not Tache.Summary Then

            If tskdessin.GetField(EtatDessinID) <> EtatResoumet Then

                If Not IsDate(tskdessin.ActualFinish) And Champ <> PjField.pjTaskActualFinish Then

                    ' The warning window opens DelaiDessins working days before the required date,
                    ' counted on the project calendar. With DelaiDessins 5, a drawing due in 10
                    ' working days shows LumEnCours, one due in 3 days shows LumAviser, and one
                    ' due today or earlier shows LumProbleme.
                    FinReq = MsApp.DateSubtract(STrToDate(tskdessin.GetField(DessinRequisID)), My.Settings.DelaiDessins * MsApp.ActiveProject.HoursPerDay * 60, MsApp.ActiveProject.Calendar)


                    If STrToDate(tskdessin.GetField(DessinRequisID)) <= Today Then
                        tskdessin.SetField(LumieresID, LumProbleme)

                    Else
                        If Today >= FinReq Then
                            tskdessin.SetField(LumieresID, LumAviser)
                        Else
                            tskdessin.SetField(LumieresID, LumEnCours)
                        End If
                    End If
                ElseIf tskdessin.GetField(SoumisArchID) = strNC And Champ <> SoumisArchID Then

                    tskdessin.SetField(LumieresID, LumATransmettre)

                    'dans le cas de modification du champ "soumis à Archi" à autre chose que "non confirmé" on valide si 'on est à l'intérieur du délai préalable à l'échéance des dessins
                ElseIf tskdessin.GetField(RecuArchID) = strNC Then

                    ' The same three-level test is applied to ARecevoirARchID while RecuArchID is
                    ' still strNC.
                    FinRequis = MsApp.DateSubtract((STrToDate(tskdessin.GetField(ARecevoirARchID))), My.Settings.DelaiDessins * MsApp.ActiveProject.HoursPerDay * 60, MsApp.ActiveProject.Calendar)

                    If STrToDate(tskdessin.GetField(ARecevoirARchID)) <= Today Then
                        tskdessin.SetField(LumieresID, LumProbleme)
                    ElseIf (Today >= FinRequis) Then
                        tskdessin.SetField(LumieresID, LumAviser)
                    Else
                        tskdessin.SetField(LumieresID, LumEnCours)
                    End If

                ElseIf tskdessin.GetField(RetourSTID) = strNC And Champ <> RetourSTID Then

                    tskdessin.SetField(LumieresID, LumATransmettre)

                    'Mettre en jaune si le sous-traitant a resoumis les dessins 
                ElseIf tskdessin.GetField(EtatDessinID) = EtatResoumet Then
                    tskdessin.SetField(LumieresID, LumRefuse)
                Else
                    tskdessin.SetField(LumieresID, LumAprouve)
                    If IsDate(tskdessin.SuccessorTasks(1).SuccessorTasks(1).ActualFinish) Then
                        tskdessin.SetField(LumieresID, LumRecu)
                    End If
                End If
                ' This runs after every branch above. A fabrication with an actual finish gives
                ' LumRecu; otherwise SurveillerID becomes strOui when planned and required
                ' delivery are equal, and strNon when they differ.
                If IsDate(tskdessin.SuccessorTasks(1).SuccessorTasks(1).ActualFinish) Then
                    tskdessin.SetField(LumieresID, LumRecu)
                ElseIf tskdessin.GetField(LivRequiseID) = tskdessin.GetField(LivPrevID) Then
                    tskdessin.SetField(SurveillerID, strOui)
                Else
                    tskdessin.SetField(SurveillerID, strNon)

                End If
            Else
                ' A non-summary drawing in the EtatResoumet state shows LumRefuse.
                tskdessin.SetField(LumieresID, LumRefuse)
            End If
        End If

        tskdessin = Nothing
        CopieEnCours = False

    End Sub
#End Region

    ''' <summary>
    ''' Performs the same walk as Liens_Construction without the end-of-list bound. It returns True
    ''' when the walk ends on a row of type 0, meaning every fabrication task has successors;
    ''' otherwise it shows msg26DA and returns False.
    ''' </summary>
    Public Function LiensDessinsComplet() As Boolean
        Dim NoTarget As Long
        Dim tskTmp As Task

        NoTarget = TrouverActiviteID(strOctroiSC)


        tskTmp = MsApp.ActiveProject.Tasks(NoTarget + 1)
        'trouver la fin du groupe de fabrication par maj du successeur et l'identification de tache vide
        While Not String.IsNullOrEmpty(tskTmp.Successors)
            tskTmp = MsApp.ActiveProject.Tasks(tskTmp.ID + 1)
        End While
        'si la fin de la liste des fab-liv donne un type "0" et que le nom du type est préparation de dessins
        If tskTmp.GetField(TypeActID) = 0 And tskTmp.Name = strPrepDessins Then
            tskTmp = MsApp.ActiveProject.Tasks(MsApp.ActiveProject.Tasks(strFabLiv).ID + 1)
        End If
        While Not String.IsNullOrEmpty(tskTmp.Successors)
            tskTmp = MsApp.ActiveProject.Tasks(tskTmp.ID + 1)
        End While
        If tskTmp.GetField(TypeActID) = 0 Then
            LiensDessinsComplet = True
        Else
            MsgBox(msg26DA)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Case-insensitive search for the first task with this name; returns its ID, or -1 when there
    ''' is none.
    ''' </summary>
    Private Function TrouverActiviteID(ByVal Nom As String) As Long
        Dim tskTmp As Task

        TrouverActiviteID = -1

        For Each tskTmp In MsApp.ActiveProject.Tasks
            If tskTmp IsNot Nothing Then
                ' Si la tache existe déjà, sortir de la boucle
                If LCase(tskTmp.Name) = LCase(Nom) Then
                    TrouverActiviteID = tskTmp.ID
                    Exit For
                End If
            End If
        Next

    End Function
    ''' <summary>
    ''' For each award task listed directly after the strOctroiSC row, stores in SansRetardID its
    ''' early finish plus a free slack taken further down its chain. It then sorts the view on that
    ''' field. Summary rollup of the field is turned off first.
    ''' </summary>
    Public Sub Fixer_date_Octroi_Contrat()
        Dim tsktmp As Task
        Dim NoTsk As Long
        Dim NoId As Long
        Dim flotlibre As Integer
        Dim dd As Date
        Dim ff As String

        MsApp.CustomFieldPropertiesEx(SansRetardID, PjCustomFieldAttribute.pjFieldAttributeNone, PjSummaryCalc.pjCalcNone, False, True, False)

        NoTsk = MsApp.ActiveProject.Tasks(strOctroiSC).ID + 1

        CopieEnCours = True

        While MsApp.ActiveProject.Tasks(NoTsk).GetField(TypeActID) = gcstOctroiSC
            tsktmp = MsApp.ActiveProject.Tasks(NoTsk)

            ' The slack source depends on where the chain reaches a type-0 row. If the award's
            ' first successor is one, the award's own free slack is used. If the row three steps
            ' down is one, the free slack two steps down is used; otherwise, the free slack three
            ' steps down.
            If tsktmp.SuccessorTasks(1).GetField(TypeActID) = 0 Then
                flotlibre = tsktmp.FreeSlack

            ElseIf tsktmp.SuccessorTasks(1).SuccessorTasks(1).SuccessorTasks(1).GetField(TypeActID) = 0 Then
                flotlibre = tsktmp.SuccessorTasks(1).SuccessorTasks(1).FreeSlack
            Else
                flotlibre = tsktmp.SuccessorTasks(1).SuccessorTasks(1).SuccessorTasks(1).FreeSlack
            End If

            ' Slack is converted from minutes to whole days, with rounding on assignment to an
            ' Integer, then made into duration text with the first letter of strJour as the unit.
            ' For example, 2400 minutes at 8 hours per day gives 5.
            flotlibre = flotlibre / 60 / MsApp.ActiveProject.HoursPerDay
            ff = flotlibre.ToString & Left(strJour, 1)
            dd = tsktmp.EarlyFinish

            tsktmp.SetField(SansRetardID, MsApp.DateAdd(dd, ff))

            NoId = NoId + 1
            NoTsk = NoTsk + 1
        End While
        ' Renumber False leaves task IDs unchanged, and Outline False sorts without keeping the
        ' outline grouping.
        MsApp.Sort(SansRetard, True, , , , , False, False)
        CopieEnCours = False
    End Sub

    ''' <summary>
    ''' Normalizes a field value through MsApp.DateFormat in mm/dd/yy form, then parses the result
    ''' with the current culture.
    ''' </summary>
    Public Function STrToDate(ByVal StrDate As String) As Date
        STrToDate = Date.Parse(MsApp.DateFormat(StrDate, PjDateFormat.pjDate_mm_dd_yy), System.Globalization.CultureInfo.CurrentCulture)
    End Function


    ''' <summary>
    ''' A custom format of spaces makes the picker show an empty value while it stays visible and
    ''' usable.
    ''' </summary>
    Private Sub setDateTimePickerBlank(ByVal dateTimePicker As DateTimePicker)

        dateTimePicker.Visible = True
        dateTimePicker.Format = DateTimePickerFormat.Custom
        dateTimePicker.CustomFormat = "    "

    End Sub
End Module
