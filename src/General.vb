' Shared state and helpers for an add-in that drives Microsoft Project through MsApp, with Excel
' opened only to import a Uniformat sheet. Module-level fields hold settings read by many
' routines: consultant names, option flags, and custom field names paired with their Project field
' IDs. Helpers check whether views, tables, filters, groups, resources and document properties
' exist. Others allocate and free custom fields, shift task starts with LevelingDelay, mark the
' task path of the selected task, import cost rows as tasks, and mirror the outline in a TreeView.
' Dialogs report a cancel through the shared Cancel flag, which callers read right after
' ShowDialog. ConserverLiens splits on Sep, which CreerTout fills from the list separator.
Option Explicit On
Imports Microsoft.Office.Tools
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word
Imports Office = Microsoft.Office.Core
Imports MSProject = Microsoft.Office.Interop.MSProject

Module General

    Public Structure Champ
        Dim Nom As String
        Dim NomConst As String
        Dim PJID As Long
    End Structure

    Structure ResOrg
        Dim Nomfr As String
        Dim NomEn As String
        Dim Groupe As String
        Dim Type As Integer
    End Structure

    Public Ver As String
    Public RubanConst As New RubanConstruction
    Public ProjetExistantOpen As Boolean = False
    Public Const RUBAN_LONG = 1
    Public Const RUBAN_COURT = 2
    Public Const DelaiPrelivraison = 5
    Public LangOffice As Long
    Public ErreurChamps As Boolean
    Public TSel As MSProject.Task
    Public gRessources() As ResOrg
    Public Journal As Integer
    Public NouveauJournal As Boolean
    Public AncienNom As String
    Public NomJournal As String
    Public NouveauProjet As Boolean
    Public gstrArchitecte As String
    Public gstrIngStruct As String
    Public gstrIngMec As String
    Public gstrIngElec As String
    Public gstrProp As String
    Public gstrEG As String
    Public GstrEmis As String
    Public GstrRevise As String
    ''' <summary>
    ''' Shared cancel flag set by the dialogs and read after ShowDialog returns. Gabarit and
    ''' AfficherChaine clear it before showing their dialog; DefinirConsultants and
    ''' Importer_Uniformat read whatever value the dialog leaves.
    ''' </summary>
    Public Cancel As Boolean
    Public LiensComplet As Boolean
    Public PropDoc As Office.DocumentProperties
    Public CorrectionEnCours As Boolean = False
    Public DocProps As Office.DocumentProperties
    Public EffacerDessin As Boolean
    ''' <summary>
    ''' Almost every helper here goes through MsApp, so it must point to the running Project
    ''' application before any of them is called.
    ''' </summary>
    Public MsApp As MSProject.Application
    Public XlApp As Excel.Application
    Public GlngPjTaskText1 As Long
    Public ColTaskTextFields As New Collection
    Public ColResTextFields As New Collection
    Public ColResCostFields As New Collection
    Public ColTaskNumberFields As New Collection
    Public ColTaskFlagFields As New Collection
    Public ColTaskCostFields As New Collection
    Public ColTaskDAteFields As New Collection
    Public ColTaskStartFields As New Collection
    Public ColTaskFinishFields As New Collection
    Public ColTaskDurationFields As New Collection
    Public Predecesseur As Boolean
    Public Successeur As Boolean
    Public Calendrier As Boolean
    Public ModeTache As Boolean
    Public Estime As Boolean
    Public Contrainte As Boolean
    Public Intervenant As Boolean
    Public TypeDuree As Boolean
    Public Nivellement As Boolean
    Public Fractionnement As Boolean
    Public Ressources As Boolean
    Public DetruireFractionnement As Boolean
    Public Comparer As Boolean
    Public Delai As Boolean
    Public ProjetOuvre As MSProject.Project
    Public NomAncien As String
    Public NomActuel As String
    Public Const UniquementDansActuel = "NT"
    Public Const UniquementDansAncien = "SU"
    Public Const NomDifferent = "ND"
    Public Const PredecesseursDifferents = "PD"
    Public Const SucesseursDifferents = "SD"
    Public Const DatesReelDifferentes = "AD"
    Public Const DureeDifferente = "DD"
    Public Const ACommence = "DR"
    Public Const EstTermine = "FR"
    Public Verification As Boolean
    Public NouvelleTache As Boolean
    Public IDTacheModifie As Long
    Public ProjetActuel As MSProject.Project
    Private ReadOnly NewTaskIDs() As Integer
    Private NumNewTasks As Integer
    Private EntreeJournal As String
    Public DessinAAjuster As Long
    Public ChoixLangue As Integer

    ''' <summary>
    ''' Custom field names used by the add-in. Each has a Long counterpart in the ID block below.
    ''' GetField and SetField take the ID (ChaineID, TypeActID, CodeUniformatID), while
    ''' MsApp.SetTaskField takes the name (Chaine).
    ''' </summary>
    Public TexteVer As String
    Public TexteComp As String
    Public TexteDatesInv As String
    Public Chaine As String
    Public PourcentageAch As String 'champst
    Public NouvNo As String
    Public NoDessin As String
    Public EtatDessin As String
    Public SectionDevis As String
    Public CodeComp As String
    Public CodeVer As String
    Public CodeUniformat As String
    Public Commentaires As String
    Public NomST As String
    Public ContactST As String
    Public AdresseST As String
    Public TelST As String
    Public CelST As String
    Public MailST As String
    Public MontantSC As String
    Public ResMontantSC As String
    Public PrixVendant As String
    Public TotalFact As String
    Public TotalExec As String
    Public MontantContrat As String
    Public SansRetard As String
    Public SoumisArch As String
    Public ARecevoirARch As String
    Public RecuArch As String
    Public RetourST As String
    Public LivRequise As String
    Public LivPrev As String
    Public DessinRequis As String
    Public SCDonne As String
    Public Livre As String
    Public Surveiller As String
    Public NoItemPaie As String
    Public Lumieres As String
    Public TypeAct As String
    Public LumDIT As String

    Public MargeFab As String
    Public DureeFab As String

    Public VA As String
    Public VP As String
    Public IPE As String
    Public SCFinal As String

    ''' <summary>
    ''' Project field constants matching the name strings above, in the same order plus the
    ''' fabrication and value fields.
    ''' </summary>
    Public TexteVerID As Long
    Public TexteCompID As Long
    Public TexteDatesInvID As Long
    Public ChaineID As Long
    Public PourcentageAchID As Long
    Public NouvNoID As Long
    Public NoDessinID As Long
    Public EtatDessinID As Long
    Public SectionDevisID As Long
    Public CodeCompID As Long
    Public CodeVerID As Long
    Public CodeUniformatID As Long
    Public CommentairesID As Long
    Public NomSTID As Long
    Public ContactSTID As Long
    Public AdresseSTID As Long
    Public TelSTID As Long
    Public CelSTID As Long
    Public MailSTID As Long
    Public MontantSCID As Long
    Public ResMontantSCID As Long
    Public DessinRequisID As Long
    Public PrixVendantID As Long
    Public TotalFactID As Long
    Public TotalExecID As Long
    Public MontantContratID As Long
    Public SansRetardID As Long
    Public SoumisArchID As Long
    Public ARecevoirARchID As Long
    Public RecuArchID As Long
    Public RetourSTID As Long
    Public LivRequiseID As Long
    Public LivPrevID As Long
    Public SCDonneID As Long
    Public LivreID As Long
    Public SurveillerID As Long
    Public NoItemPaieID As Long
    Public LumieresID As Long
    Public TypeActID As Long
    Public LumDITID As Long

    Public MargeFabID As Long
    Public DureeFabID As Long
    Public VAID As Long
    Public VPID As Long
    Public IPEID As Long
    Public SCFinalID As Long

    ''' <summary>
    ''' Shows the repetition dialog modally and runs Repetermodele only when the dialog left Cancel
    ''' False. The storey count is truncated with Int, so a spin value of 4.7 passes 4.
    ''' </summary>
    Public Sub Gabarit()

        Dim frmRep As New frmRepetition
        Cancel = False
        frmRep.ShowDialog()

        If Cancel = True Then
        ElseIf Not Cancel Then
            Repetermodele(NomFichier, Int(frmRep.SpnNombreEtagesSequence.Value), 1, frmRep.CboNomZone.SelectedItem)
        End If

    End Sub

    ''' <summary>
    ''' Runs over the selection of a temporary view instead of Projet.Tasks. The original view name
    ''' is saved first and restored at the end, and the view is expanded and sorted by start so that
    ''' SelectAll reaches every task.
    ''' </summary>
    Public Sub ArrondirJour(ByVal Projet As MSProject.Project)
        'cette fonction permet de supprimer le temps du temps de recouvrement de facon à ce que le fractionnement automatique se produise à minuit

        Dim TacheACorriger As MSProject.Task
        Dim DecalageMin As Integer
        Dim sauvevue As String

        CopieEnCours = True

        sauvevue = Projet.CurrentView
        MsApp.ViewApply("IntTemp")
        MsApp.OutlineShowAllTasks()
        MsApp.Sort("Start", True, , , , , , False)
        'on selectionne tout
        MsApp.SelectAll()


        ' Each changed task is reached again through Projet.Tasks by ID, and only its
        ' LevelingDelay is changed. For a non-summary task whose start time differs from the
        ' default start time, the minutes from its start time to the default finish time are
        ' added. With a default finish of 17:00 (1020) and a start at 13:00 (780), the delay grows
        ' by 240.
        For Each TacheACorriger In MsApp.ActiveSelection.Tasks
            'Conflit NET AVEC myGantt
            If Not TacheACorriger Is Nothing Then
                If TacheACorriger.Summary = False Then
                    'on ajuste seulement si on a une heure différente que celle du jour
                    If Split(TacheACorriger.Start.ToString)(1) <> Split(Projet.DefaultStartTime.ToString)(1) Then
                        DecalageMin = (DatePart(DateInterval.Minute, CDate(Projet.DefaultFinishTime)) + (DatePart(DateInterval.Hour, CDate(Projet.DefaultFinishTime)) * 60)) - (DatePart(DateInterval.Minute, CDate(TacheACorriger.Start)) + (DatePart(DateInterval.Hour, CDate(TacheACorriger.Start)) * 60))
                        Projet.Tasks(TacheACorriger.ID).LevelingDelay = Projet.Tasks(TacheACorriger.ID).LevelingDelay + DecalageMin
                    End If
                End If
            End If
        Next

        Dessins_Atelier.CopieEnCours = False

        MsApp.ViewApply(sauvevue)

    End Sub

    ''' <summary>
    ''' Deletes every custom document property that is not named in ColInfo, then deletes one
    ''' resource cost field, the pay item field and task cost fields 1 to 10. The local PropDoc
    ''' hides the module field of the same name.
    ''' </summary>
    Public Sub NettoyerInfo(ByVal pj As MSProject.Project)

        Dim ColInfo As New Collection
        Dim PropDoc As Office.DocumentProperties

        ' The names are upper-cased here, and CollectionContient upper-cases both sides, so a
        ' property named "nomst" survives too.
        With ColInfo
            .Add(UCase("NomST"))
            .Add(UCase("CodeUniformat"))
            .Add(UCase("ContactST"))
            .Add(UCase("AdresseST"))
            .Add(UCase("TelST"))
            .Add(UCase("CelST"))
            .Add(UCase("MailST"))
            .Add(UCase("TexteComp"))
            .Add(UCase("TexteVer"))
            .Add(UCase("CodeComp"))
            .Add(UCase("CodeVer"))
            .Add(UCase("DessinRequis"))
            .Add(UCase("MargeFab"))
            .Add(UCase("EtatDessin"))
            .Add(UCase("NoDessin"))
            .Add(UCase("SectionDevis"))
            .Add(UCase("SoumisArch"))
            .Add(UCase("ARecevoirArch"))
            .Add(UCase("RecuArch"))
            .Add(UCase("RetourST"))
            .Add(UCase("LivRequise"))
            .Add(UCase("LivPrev"))
            .Add(UCase("Livre"))
            .Add(UCase("Surveiller"))
            .Add(UCase("Lumieres"))
            .Add(UCase("DureeFab"))
            .Add(UCase("MontantContrat"))
            .Add(UCase("resmontantsc"))
            .Add(UCase("PourcentageAch"))
            .Add(UCase("TexteDatesInv"))
            .Add(UCase("NouvNo"))
            .Add(UCase("Chaîne"))
            .Add(UCase("Commentaires"))
            .Add(UCase("SansRetard"))
            .Add(UCase("SCDonne"))
            .Add(UCase("TypeAct"))
            .Add(UCase("LumDIT"))
            .Add(UCase("Langue"))
            .Add(UCase("Architecte"))
            .Add(UCase("Structure"))
            .Add(UCase("Mecanique"))
            .Add(UCase("Electrique"))
            .Add(UCase("Proprietaire"))
            .Add(UCase("EG"))
            .Add(UCase("Macro"))
            .Add(UCase("DIT"))
            .Add(UCase("ODC"))


        End With

        PropDoc = pj.CustomDocumentProperties
        Dim A As Integer
        ' Walks from the last property down to the first, so deleting item A does not shift the
        ' indexes still to be visited.
        For A = PropDoc.Count To 1 Step -1
            If Not CollectionContient(ColInfo, PropDoc.Item(A).Name) Then
                PropDoc.Item(A).Delete()
            End If
        Next A

        MsApp.CustomFieldDelete(MSProject.PjCustomField.pjCustomResourceCost10)
        MsApp.CustomFieldDelete(MsApp.FieldNameToFieldConstant(NomNoItemPaie, MSProject.PjFieldType.pjTask))
        MsApp.CustomFieldDelete(MSProject.PjCustomField.pjCustomTaskCost1)
        MsApp.CustomFieldDelete(MSProject.PjCustomField.pjCustomTaskCost2)
        MsApp.CustomFieldDelete(MSProject.PjCustomField.pjCustomTaskCost3)
        MsApp.CustomFieldDelete(MSProject.PjCustomField.pjCustomTaskCost4)
        MsApp.CustomFieldDelete(MSProject.PjCustomField.pjCustomTaskCost5)
        MsApp.CustomFieldDelete(MSProject.PjCustomField.pjCustomTaskCost6)
        MsApp.CustomFieldDelete(MSProject.PjCustomField.pjCustomTaskCost7)
        MsApp.CustomFieldDelete(MSProject.PjCustomField.pjCustomTaskCost8)
        MsApp.CustomFieldDelete(MSProject.PjCustomField.pjCustomTaskCost9)
        MsApp.CustomFieldDelete(MSProject.PjCustomField.pjCustomTaskCost10)

    End Sub

    ''' <summary>
    ''' Case-insensitive linear search of a 1-based Collection. Returns True on the first match, and
    ''' False for an empty collection.
    ''' </summary>
    Public Function CollectionContient(ByVal COl As Collection, ByVal nom As String) As Boolean

        Dim A As Integer
        CollectionContient = False

        For A = 1 To COl.Count
            If UCase(COl.Item(A)) = UCase(nom) Then
                CollectionContient = True
                Exit Function
            End If
        Next A

    End Function

    ''' <summary>
    ''' Shows Ver and one of two texts. When the active project has a "Macro" custom property,
    ''' msg2Version is followed by that property's value.
    ''' </summary>
    Public Sub AfficherVersion()

        Dim Message As String

        DocProps = MsApp.ActiveProject.CustomDocumentProperties

        If Not ExistePropriete(MsApp.ActiveProject, "Macro") Then
            Message = Ver & vbNewLine & msg1Version
        Else
            Message = Ver & vbNewLine & msg2Version & DocProps("Macro").Value
        End If

        MsgBox(Message, , msg3Version)

    End Sub

    ''' <summary>
    ''' Marks each task of the active project in the Chaine field, Oui when Project flags it on the
    ''' task path of the task in the active cell and Non otherwise. It then filters on that field,
    ''' or shows a message and all tasks when no task is on the path.
    ''' </summary>
    Public Sub AfficherChaine()

        Dim Tache As MSProject.Task
        Dim TrouverChaine As Boolean
        Dim FrmAvanc As New frmBarreAvancement
        Dim FrmChoix As New frmChaine
        Dim ChargerEnGras As Boolean

        Cancel = False
        FrmChoix.ShowDialog()

        If Cancel = False Then
            ' The highlight option is passed as FilterApply's highlight argument, so the path is
            ' shown in bold instead of hiding the other tasks.
            If FrmChoix.OptHighlight.Checked Then
                ChargerEnGras = True
            Else
                ChargerEnGras = False
            End If

            FrmChoix.Close()
            ' TSel is captured before the loop because the path flags are relative to this task,
            ' and it is reselected with EditGoTo at the end.
            TSel = MsApp.ActiveCell.Task
            ' Calculation stays manual while every task's field is written. Every way out after
            ' this line, including the early exit on Cancel, sets it back to automatic.
            MsApp.Calculation = MSProject.PjCalculation.pjManual
            FrmAvanc.Text = CaptionfrmChaine
            FrmAvanc.PrbAvancement.Minimum = 1
            FrmAvanc.PrbAvancement.Maximum = MsApp.ActiveProject.Tasks.Count
            FrmAvanc.PrbAvancement.Step = 1
            FrmAvanc.Show()

            If Cancel Then
                MsApp.Calculation = MSProject.PjCalculation.pjAutomatic
                Exit Sub
            End If

            For Each Tache In MsApp.ActiveProject.Tasks
                FrmAvanc.PrbAvancement.PerformStep()
                If Tache IsNot Nothing Then
                    Tache.SetField(ChaineID, strNon)
                    ' The four Path properties are Project's task path flags for the selected
                    ' task: predecessors, driving predecessors, successors and driven successors.
                    ' Any one of them puts the task in the chain.
                    If Tache.PathPredecessor = True Or Tache.PathDrivingPredecessor = True Or Tache.PathSuccessor = True Or Tache.PathDrivenSuccessor = True Then
                        Tache.SetField(ChaineID, strOui)
                        TrouverChaine = True
                    Else
                        MsApp.SetTaskField(Chaine, strNon, , , Tache.ID)
                    End If
                End If
            Next Tache

            FrmAvanc.Close()
            FrmAvanc.Dispose()
            ' The selected task is not flagged on its own path, so it is marked Oui by hand to
            ' stay visible under the filter.
            TSel.SetField(ChaineID, strOui)

            If TrouverChaine Then
                MsApp.FilterApply(filtchaine, ChargerEnGras)
                MsApp.EditGoTo(TSel.ID)
            Else
                MessageBox.Show(msgPasDeChaine)
                MsApp.FilterApply(filtAllTAsks)
            End If

            MsApp.Calculation = MSProject.PjCalculation.pjAutomatic

        End If

    End Sub

    ''' <summary>
    ''' Case-insensitive search of the project's custom document properties by name, stopping at the
    ''' first match.
    ''' </summary>
    Public Function ExistePropriete(ByVal Projet As MSProject.Project, ByVal Nom As String) As Boolean

        Dim ProjetDoc As Office.DocumentProperties
        Dim ProjetPropri As Office.DocumentProperty

        ProjetDoc = Projet.CustomDocumentProperties

        ExistePropriete = False

        For Each ProjetPropri In ProjetDoc
            If UCase(ProjetPropri.Name) = UCase(Nom) Then
                ExistePropriete = True
                Exit For
            End If
        Next ProjetPropri

    End Function

    ''' <summary>
    ''' Ensures a cost resource named Nom exists and sets its group every time. The custom property
    ''' is stored only if it is absent, so an existing property keeps its old value.
    ''' </summary>
    Public Sub AjouterConsultant(ByVal Projet As MSProject.Project, ByVal Nom As String, ByVal Propriete As String, ByVal Groupe As String)

        Dim Docs As Office.DocumentProperties

        Docs = Projet.CustomDocumentProperties

        ' RessourceExiste looks in the active project, so the name is matched there even though
        ' the resource is added to Projet.
        If Not RessourceExiste(Nom) Then
            Projet.Resources.Add(Nom)
            Projet.Resources(Nom).Type = MSProject.PjResourceTypes.pjResourceTypeCost
        End If

        Projet.Resources(Nom).Group = Groupe

        If Not ExistePropriete(Projet, Propriete) Then
            Docs.Add(Propriete, False, Office.MsoDocProperties.msoPropertyTypeString, Nom)
        End If

    End Sub

    ''' <summary>
    ''' Case-sensitive exact name match over the active project's resources. Returns False when none
    ''' match.
    ''' </summary>
    Public Function RessourceExiste(ByVal Averifier As String) As Boolean

        For Each p As MSProject.Resource In MsApp.ActiveProject.Resources
            If p.Name = Averifier Then
                RessourceExiste = True
                Exit Function
            End If
        Next

        Return False

    End Function

    Public Sub RenommerLesChamps()

    End Sub

    Public Function ExtraireHeure(ByVal STRDATE As String) As String

        ' Hours and minutes on 24 hours, as the time lists write them: "08:00" whether the
        ' culture writes "08:00:00" or "8:00:00 AM".
        ExtraireHeure = Format(CDate(STRDATE), "HH:mm")

    End Function

    ''' <summary>
    ''' Keeps the day of DateAcor and replaces its time with the project's default start time (Debut
    ''' True) or default finish time. Both are taken as the first and second space-separated pieces
    ''' of each value's text. For example, a date at 13:30 becomes the same day at the default start
    ''' time.
    ''' </summary>
    Public Function CorrigerDateDuJour(ByVal DateAcor As DateTime, ByVal Debut As Boolean) As DateTime

        Dim strTemp() As String
        Dim strTemp2() As String

        strTemp = Split(DateAcor.ToString, " ")
        If Debut Then
            strTemp2 = Split(MsApp.ActiveProject.DefaultStartTime.ToString, " ")
        Else
            strTemp2 = Split(MsApp.ActiveProject.DefaultFinishTime.ToString, " ")
        End If
        CorrigerDateDuJour = DateTime.Parse(strTemp(0) & " " & strTemp2(1))

    End Function

    ''' <summary>
    ''' Shows a progress form and creates the add-in's tables, filters, groups and views in a fixed
    ''' order. Sep is set first from Project's list separator, and ConserverLiens later splits
    ''' predecessor lists on it.
    ''' </summary>
    Public Sub CreerTout(ByVal ChampsInclus As Boolean)

        Dim frmAvanc As New frmAvancement

        Sep = MsApp.ListSeparator

        frmAvanc.Text = captCreer
        frmAvanc.Label3.Text = ""
        frmAvanc.lblAvancement.Text = ""
        frmAvanc.lblDessin.Text = ""
        frmAvanc.lblTotal.Text = ""

        frmAvanc.Show()

        frmAvanc.lblDescription.Text = msgCreerChamps
        ' Refresh repaints the label at once, since the creation calls that follow keep the UI
        ' thread busy and the form would not redraw otherwise.
        frmAvanc.Refresh()

        frmAvanc.lblDescription.Text = msgCreerTabTaches
        frmAvanc.Refresh()
        CreerTablesTaches()

        frmAvanc.lblDescription.Text = msgCreerTabRes
        frmAvanc.Refresh()
        CreerTablesRessources()

        frmAvanc.lblDescription.Text = msgCreerFiltTaches
        frmAvanc.Refresh()
        CreerFiltresTaches()

        frmAvanc.lblDescription.Text = msgCreerFiltRes
        frmAvanc.Refresh()
        CreerFiltresRessources()

        frmAvanc.lblDescription.Text = msgCreerGrTache
        frmAvanc.Refresh()
        CreerGroupesTaches()

        frmAvanc.lblDescription.Text = msgCreerGrRes
        frmAvanc.Refresh()
        CreerGroupesRessources()

        frmAvanc.lblDescription.Text = msgCreerVues
        frmAvanc.Refresh()
        CreerVues()

        frmAvanc.Hide()
        frmAvanc.Dispose()

    End Sub

    ''' <summary>
    ''' Same start-time shift as ArrondirJour, applied to every task of pj, summaries included,
    ''' without changing the view. Calculation is set to manual for the loop and back to automatic
    ''' afterwards.
    ''' </summary>
    Public Sub AjusterJoursComplet(ByVal pj As MSProject.Project)

        Dim TacheACorriger As MSProject.Task
        Dim DecalageMin As Integer

        CopieEnCours = True
        MsApp.Calculation = MSProject.PjCalculation.pjManual
        For Each TacheACorriger In pj.Tasks
            If Not TacheACorriger Is Nothing Then
                If Split(TacheACorriger.Start.ToString)(1) <> Split(pj.DefaultStartTime.ToString)(1) Then
                    DecalageMin = (DatePart(DateInterval.Minute, CDate(pj.DefaultFinishTime)) + (DatePart(DateInterval.Hour, CDate(pj.DefaultFinishTime)) * 60)) - (DatePart(DateInterval.Minute, CDate(TacheACorriger.Start)) + (DatePart(DateInterval.Hour, CDate(TacheACorriger.Start)) * 60))
                    TacheACorriger.LevelingDelay = TacheACorriger.LevelingDelay + DecalageMin
                End If
            End If
        Next

        CopieEnCours = False
        MsApp.Calculation = MSProject.PjCalculation.pjAutomatic

    End Sub

    ''' <summary>
    ''' Exact, case-sensitive view name match in the active project. Each view name visited is also
    ''' written to the debug output.
    ''' </summary>
    Public Function VueExiste(ByVal NomVue As String) As Boolean

        Dim schema As MSProject.View

        VueExiste = False

        For Each schema In MsApp.ActiveProject.Views
            Debug.Print(schema.Name)
            If schema.Name = NomVue Then
                VueExiste = True
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Exact, case-sensitive match among the active project's task tables.
    ''' </summary>
    Public Function TableExiste(ByVal NomTable As String) As Boolean

        Dim Tbl As MSProject.Table

        TableExiste = False
        For Each Tbl In MsApp.ActiveProject.TaskTables
            If Tbl.Name = NomTable Then
                TableExiste = True
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Exact, case-sensitive match among the active project's task filters.
    ''' </summary>
    Public Function FiltreExiste(ByVal NomFiltre As String) As Boolean

        Dim Filtre As MSProject.Filter

        FiltreExiste = False
        For Each Filtre In MsApp.ActiveProject.TaskFilters
            If Filtre.Name = NomFiltre Then
                FiltreExiste = True
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Exact, case-sensitive match among the active project's task groups, the same test as
    ''' ExisteGroupement.
    ''' </summary>
    Public Function GroupeExiste(ByVal NomGroupe As String) As Boolean

        Dim Groupe As MSProject.Group

        GroupeExiste = False
        For Each Groupe In MsApp.ActiveProject.TaskGroups
            If Groupe.Name = NomGroupe Then
                GroupeExiste = True
                Exit For
            End If
        Next

    End Function

    Public Function ExisteGroupement(ByVal GrName As String) As Boolean

        Dim Gr As MSProject.Group

        ExisteGroupement = False
        For Each Gr In MsApp.ActiveProject.TaskGroups
            If Gr.Name = GrName Then
                ExisteGroupement = True
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Exact, case-sensitive match among the active project's resource groups.
    ''' </summary>
    Public Function ExisteGroupementRessource(ByVal GrName As String) As Boolean
        Dim grRes As MSProject.Group

        ExisteGroupementRessource = False

        For Each grRes In MsApp.ActiveProject.ResourceGroups
            If grRes.Name = GrName Then
                ExisteGroupementRessource = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Counts the value list entries of a custom field by reading items 1 to 100 until one raises
    ''' an error. The handler jumps to L0 with A still set to the failing index. With three entries,
    ''' reading item 4 fails and the result is 3; if all 100 reads succeed, A ends at 101 and the
    ''' result is 100.
    ''' </summary>
    Public Function ValueListCount(ByVal Field As Long) As Long

        Dim A As Integer

        On Error GoTo L0

        For A = 1 To 100
            MsApp.CustomFieldValueListGetItem(Field, MSProject.PjValueListItem.pjValueListDescription, A)
        Next A

L0:     ValueListCount = A - 1

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Case-insensitive search of a 1-based Project List. Returns False when the list is empty or
    ''' nothing matches.
    ''' </summary>
    Public Function Existe_dans_Liste(liste As MSProject.List, terme As String) As Boolean

        Dim J As Integer

        With liste
            For J = 1 To .Count
                If LCase(.Item(J)) = LCase(terme) Then
                    Existe_dans_Liste = True
                    Exit Function
                End If
            Next J
        End With

        Existe_dans_Liste = False

    End Function

    ''' <summary>
    ''' Uses Object.Equals on the 0-based items, so the match is case-sensitive and an item that is
    ''' not a String never equals terme.
    ''' </summary>
    Public Function Existe_dans_ListeBox(liste As ListBox, terme As String) As Boolean

        Dim J As Integer

        With liste.Items
            For J = 0 To .Count - 1
                If Object.Equals(.Item(J), terme) Then
                    Existe_dans_ListeBox = True
                    Exit Function
                End If
            Next J
        End With

        Existe_dans_ListeBox = False

    End Function


    ''' <summary>
    ''' Reads the consultant names from the active project's custom properties into the module
    ''' strings and creates a cost resource in Projet for each one missing. The strings are cleared
    ''' first, so a role without a property ends up empty.
    ''' </summary>
    Public Sub DefinirConsultants(ByVal Projet As MSProject.Project)

        'Declaration des variables
        Dim CollPropriete As Office.DocumentProperties
        Dim Propriete As Office.DocumentProperty
        Dim FrmAjoutConsul As New frmAjoutCOnsultants
        Dim ListeConsultants As Excel.Workbook
        Dim TrouverConsultant As Boolean
        Dim ListeCompagnies As Excel.Worksheet

        gstrArchitecte = ""
        gstrIngStruct = ""
        gstrIngMec = ""
        gstrIngElec = ""
        gstrProp = ""
        gstrEG = ""
        TrouverConsultant = False

        CollPropriete = MsApp.ActiveProject.CustomDocumentProperties
        For Each Propriete In CollPropriete
            Select Case Propriete.Name
                Case "Architecte"
                    gstrArchitecte = Propriete.Value
                    If Not RessourceExiste(gstrArchitecte) Then
                        Projet.Resources.Add(gstrArchitecte)
                        Projet.Resources(gstrArchitecte).Type = MSProject.PjResourceTypes.pjResourceTypeCost
                    End If
                    TrouverConsultant = True
                Case "Structure"
                    gstrIngStruct = Propriete.Value
                    If Not RessourceExiste(gstrIngStruct) Then
                        Projet.Resources.Add(gstrIngStruct)
                        Projet.Resources(gstrIngStruct).Type = MSProject.PjResourceTypes.pjResourceTypeCost
                    End If
                Case "Mecanique"
                    gstrIngMec = Propriete.Value
                    If Not RessourceExiste(gstrIngMec) Then
                        Projet.Resources.Add(gstrIngMec)
                        Projet.Resources(gstrIngMec).Type = MSProject.PjResourceTypes.pjResourceTypeCost
                    End If
                Case "Electrique"
                    gstrIngElec = Propriete.Value
                    If Not RessourceExiste(gstrIngElec) Then
                        Projet.Resources.Add(gstrIngElec)
                        Projet.Resources(gstrIngElec).Type = MSProject.PjResourceTypes.pjResourceTypeCost
                    End If
                Case "Proprietaire"
                    gstrProp = Propriete.Value
                    If Not RessourceExiste(gstrProp) Then
                        Projet.Resources.Add(gstrProp)
                        Projet.Resources(gstrProp).Type = MSProject.PjResourceTypes.pjResourceTypeCost
                    End If
                Case "EG"
                    gstrEG = Propriete.Value
                    If Not RessourceExiste(gstrEG) Then
                        Projet.Resources.Add(gstrEG)
                        Projet.Resources(gstrEG).Type = MSProject.PjResourceTypes.pjResourceTypeCost
                    End If
            End Select

        Next

        ' Only an "Architecte" property sets TrouverConsultant. When it is absent, the user is
        ' asked to add consultants, and the project is saved unless that dialog set Cancel.
        If Not TrouverConsultant Then
            MsgBox(msgExisteGroupeCO)
            FrmAjoutConsul.ShowDialog()

            If Cancel Then
            Else
                MsApp.FileSave()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends one line to a log file, opening and closing the file on each call. Without a name,
    ''' the project's full path loses its last four characters (the dot and extension) and gets
    ''' "Journal.txt", so Plan.mpp gives PlanJournal.txt.
    ''' </summary>
    Public Sub EcrireJournal(ByVal Entree As String, Optional ByVal Nom As String = "")

        If String.IsNullOrEmpty(Nom) Then
            Nom = Left(MsApp.ActiveProject.FullName, Len(MsApp.ActiveProject.FullName) - 4) & "Journal.txt"
        End If

        Dim Journal As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Nom, True)

        Journal.WriteLine(Entree)

        Journal.Close()

    End Sub

    ''' <summary>
    ''' True when any resource of the active project has a Group exactly equal to Gr.
    ''' </summary>
    Public Function ExisteGroupe(ByVal Gr As String) As Boolean
        Dim Res As MSProject.Resource

        ExisteGroupe = False

        For Each Res In MsApp.ActiveProject.Resources

            If Res.Group = Gr Then
                ExisteGroupe = True
                Exit For
            End If

        Next Res

    End Function

    ''' <summary>
    ''' ApproExiste is only ever set to True here, when some task has a non-zero TypeAct, so the
    ''' caller must pass it in False. Tasks of type 11 with no outline children are retyped to 1.
    ''' </summary>
    Public Sub CorrigerTypePreparationDessin(ByVal Projet As MSProject.Project, ByRef ApproExiste As Boolean)

        Dim Tache As MSProject.Task

        For Each Tache In Projet.Tasks
            If Tache IsNot Nothing Then
                If Tache.GetField(TypeActID) <> 0 Then 'Test Type tache
                    ApproExiste = True
                End If
                If Tache.GetField(TypeActID) = 11 And Tache.OutlineChildren.Count = 0 Then
                    Tache.SetField(TypeActID, "1")
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds enum names such as "pjCustomTaskText" &amp; B and parses them into PjCustomField
    ''' constants. It then deletes the first numbered field whose custom name equals NomAVerifier.
    ''' </summary>
    Public Sub EffaceNomChamp(ByVal NomAVerifier As String, ByVal Typechamp As MSProject.PjFieldType, ByVal TypeChampPers As MSProject.PjCustomFieldType)
        'Cette fonction parcourt les noms de champs possibles en fonction du type depuis le 1 et efface dès qu'elle trouve le premier.
        Dim nomChampAtester As String
        Dim TypePj As String = ""
        Dim ChEnum As Long
        Dim B As Integer
        Dim NombreChampsDispo As Integer

        ' Text fields have 30 slots, Flag and Number 20, and the others 10. A field type not
        ' listed leaves NombreChampsDispo at 0, so the loop below does nothing.
        If Typechamp = MSProject.PjFieldType.pjTask Then

            Select Case TypeChampPers
                Case MSProject.PjCustomFieldType.pjCostCustomField
                    TypePj = "pjCustomTaskCost"
                    NombreChampsDispo = 10
                Case MSProject.PjCustomFieldType.pjDateCustomField
                    TypePj = "pjCustomTaskDate"
                    NombreChampsDispo = 10
                Case MSProject.PjCustomFieldType.pjDurationCustomField
                    TypePj = "pjCustomTaskDuration"
                    NombreChampsDispo = 10
                Case MSProject.PjCustomFieldType.pjFinishCustomField
                    TypePj = "pjCustomTaskFinish"
                    NombreChampsDispo = 10
                Case MSProject.PjCustomFieldType.pjFlagCustomField
                    TypePj = "pjCustomTaskFlag"
                    NombreChampsDispo = 20
                Case MSProject.PjCustomFieldType.pjNumberCustomField
                    TypePj = "pjCustomTaskNumber"
                    NombreChampsDispo = 20
                Case MSProject.PjCustomFieldType.pjStartCustomField
                    TypePj = "pjCustomTaskStart"
                    NombreChampsDispo = 10
                Case MSProject.PjCustomFieldType.pjTextCustomField
                    TypePj = "pjCustomTaskText"
                    NombreChampsDispo = 30
            End Select
        Else
            Select Case TypeChampPers
                Case MSProject.PjCustomFieldType.pjCostCustomField
                    TypePj = "pjCustomResourceCost"
                    NombreChampsDispo = 10
                Case MSProject.PjCustomFieldType.pjDateCustomField
                    TypePj = "pjCustomResourceDate"
                    NombreChampsDispo = 10
                Case MSProject.PjCustomFieldType.pjDurationCustomField
                    TypePj = "pjCustomResourceDuration"
                    NombreChampsDispo = 10
                Case MSProject.PjCustomFieldType.pjFinishCustomField
                    TypePj = "pjCustomResourceFinish"
                    NombreChampsDispo = 10
                Case MSProject.PjCustomFieldType.pjFlagCustomField
                    TypePj = "pjCustomResourceFlag"
                    NombreChampsDispo = 20
                Case MSProject.PjCustomFieldType.pjNumberCustomField
                    TypePj = "pjCustomResourceNumber"
                    NombreChampsDispo = 20
                Case MSProject.PjCustomFieldType.pjStartCustomField
                    TypePj = "pjCustomResourceStart"
                    NombreChampsDispo = 10
                Case MSProject.PjCustomFieldType.pjTextCustomField
                    TypePj = "pjCustomResourceText"
                    NombreChampsDispo = 30
            End Select
        End If

        For B = 1 To NombreChampsDispo
            nomChampAtester = TypePj & B
            ChEnum = [Enum].Parse(GetType(MSProject.PjCustomField), nomChampAtester)
            If MsApp.CustomFieldGetName(ChEnum) = NomAVerifier Then
                MsApp.CustomFieldDelete(ChEnum)
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sets Project options through positional arguments. The scheduling call makes new tasks fixed
    ''' duration.
    ''' </summary>
    Public Sub FixerOptions()


        MsApp.OptionsViewEx(, , True)

        MsApp.OptionsSchedule(, False, False, False, , MSProject.PjTaskFixedType.pjFixedDuration, , , , True)

        MsApp.OptionsGeneralEx(, , , , , , , , , True, , True)

        MsApp.OptionsCalculation(True, , , , , , True, , True)

    End Sub

    ''' <summary>
    ''' Imports rows of an Excel sheet chosen in FrmUniformat as new tasks of the active project.
    ''' Calculation stays manual and the copy flag is raised until the end, and Excel is quit and
    ''' its COM objects collected on both the cancel and the normal path.
    ''' </summary>
    Public Sub Importer_Uniformat()

        Dim frmUni As New FrmUniformat
        Dim CodeUni As String
        Dim NomUni As String
        Dim UniformatCout As String
        Dim UniFichier As String
        Dim NumLigne As Long
        Dim NouvTache As MSProject.Task
        Dim UniSheet As Excel.Worksheet
        Dim NbTachesAvant As Long = MsApp.ActiveProject.Tasks.Count

        MsApp.Calculation = MSProject.PjCalculation.pjManual
        Dessins_Atelier.CopieEnCours = True

        ' Excel is started before the dialog, which leaves its workbook in TempWKS. On cancel that
        ' workbook, if one was chosen, is closed before Excel quits, and calculation and the flag
        ' are set back.
        XlApp = CreateObject("Excel.application")
        frmUni.ShowDialog()

        If Cancel = True Then
            If frmUni.TempWKS IsNot Nothing Then frmUni.TempWKS.Close(SaveChanges:=False)
            XlApp.Quit()
            XlApp = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
            MsApp.Calculation = MSProject.PjCalculation.pjAutomatic
            Dessins_Atelier.CopieEnCours = False
            Exit Sub
        End If

        frmUni.Hide()

        With frmUni
            CodeUni = .CboCodeUni.Text
            NomUni = .CboNomUni.Text
            UniformatCout = .CboCoutUni.Text
            UniFichier = .TXtNomFichierUni.Text
            ' The sheet is picked by the name shown in CboFeuille. The code, name and cost combos
            ' hold column references that Cells accepts as its second argument.
            Dim UniWKS As Excel.Worksheet = .TempWKS.Worksheets.Item(.CboFeuille.Text)
            UniSheet = UniWKS
            ' The last row is the start row plus the row count of the region around A1. With data
            ' starting on row 3 and a region of 50 rows, rows 3 to 53 are read.
            Dim ligneDebut As Long = .NudDonnees.Value
            Dim TotalLignes As Long = UniWKS.Range("A1").CurrentRegion.Rows.Count
            Dim ligneFin As Long = .NudDonnees.Value + TotalLignes


            For ligneUni = ligneDebut To ligneFin

                With UniWKS
                    ' A row becomes a task only when its cost text is neither "0,00", empty nor
                    ' zero, so structure rows without a cost are skipped.
                    If .Cells(ligneUni, UniformatCout).text <> "0,00" And String.IsNullOrEmpty(UniWKS.Cells(ligneUni, UniformatCout).text) = False Then
                        If UniWKS.Cells(ligneUni, UniformatCout).text <> 0 Then


                            'création du corps


                            NouvTache = MsApp.ActiveProject.Tasks.Add(Name:=.Cells(ligneUni, NomUni).text)

                            ' The outline level comes from the code length: one character gives
                            ' level 1, three give 2, five give 3, and any other length gives 4.
                            ' Tasks are added in sheet order, so each code must follow its
                            ' parent's code.
                            Select Case Len(.Cells(ligneUni, CodeUni).text)
                                Case 1
                                    NouvTache.OutlineLevel = 1
                                Case 3
                                    NouvTache.OutlineLevel = 2
                                Case 5
                                    NouvTache.OutlineLevel = 3
                                Case Else
                                    NouvTache.OutlineLevel = 4
                            End Select

                            NouvTache.SetField(CodeUniformatID, .Cells(ligneUni, CodeUni).text)
                            NouvTache.SetField(CodeUniformatID, .Cells(ligneUni, CodeUni).text)
                            ' Number12 keeps the source row, which the cost pass below uses to
                            ' read the cost back from the sheet.
                            NouvTache.Number12 = ligneUni

                        End If
                    End If
                End With

            Next ligneUni

        End With

        Dim Tache As MSProject.Task

        ' Costs are set in a second pass, after every task has been added, because a task only
        ' becomes a summary once lower-level tasks follow it. Summary costs are left for Project
        ' to roll up. Number12 carries each task's source row back to the sheet; the tasks that
        ' were in the project before the import (IDs up to NbTachesAvant) are left alone.
        For Each Tache In MsApp.ActiveProject.Tasks
            If Tache IsNot Nothing Then
                If Tache.Summary <> True And Tache.ID > NbTachesAvant Then
                    Tache.Cost = UniSheet.Cells(Tache.Number12, UniformatCout).text
                End If
            End If
        Next
        ' The workbook is closed before Excel quits, so the process does not stay open with it.
        frmUni.TempWKS.Close()

        XlApp.Quit()
        XlApp = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
        MsApp.Calculation = MSProject.PjCalculation.pjAutomatic
        Dessins_Atelier.CopieEnCours = False


    End Sub

    ''' <summary>
    ''' Adds one child node per outline child of tache and recurses only into children that have
    ''' children of their own. Every node's key and Name hold the task ID and its text is "ID Name",
    ''' which TreeActSelected relies on to turn checked nodes back into task IDs.
    ''' </summary>
    Public Sub CreerNoeud(ByVal noeud As TreeNode, ByVal tache As MSProject.Task)
        Dim NewTask As MSProject.Task

        If Not tache.OutlineChildren.Count = 0 Then
            Dim Noeud_Enfant As TreeNode
            For Each NewTask In tache.OutlineChildren()
                If Not NewTask.OutlineChildren.Count = 0 Then
                    Noeud_Enfant = noeud.Nodes.Add(NewTask.ID.ToString(), NewTask.Name)
                    Noeud_Enfant.Text = NewTask.ID.ToString & " " & NewTask.Name
                    Noeud_Enfant.Name = NewTask.ID.ToString
                    CreerNoeud(Noeud_Enfant, NewTask)
                Else
                    Noeud_Enfant = noeud.Nodes.Add(NewTask.ID.ToString(), NewTask.Name)
                    Noeud_Enfant.Text = NewTask.ID.ToString & " " & NewTask.Name
                    Noeud_Enfant.Name = NewTask.ID.ToString
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Walks the tree depth first and adds to Choix the ID, read from Name, of every checked leaf.
    ''' A checked node that has children is never added itself, only its checked leaves.
    ''' </summary>
    Public Sub TreeActSelected(ByVal noeud As TreeNode, ByRef Choix As Collection)
        Dim NoeudEnfant As TreeNode

        For Each NoeudEnfant In noeud.Nodes
            If Not NoeudEnfant.Nodes.Count = 0 Then
                TreeActSelected(NoeudEnfant, Choix)
            Else
                If NoeudEnfant.Checked = True Then
                    Choix.Add(CLng(NoeudEnfant.Name))
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns ChampTest when it has no custom name. Otherwise it returns another field of the same
    ''' kind with no custom name, searching from the highest number down, or 0 after a message when
    ''' every slot is named.
    ''' </summary>
    Public Function TrouverChampLibre(ByVal ChampTest As Long) As Long
        Dim NomChampATester As String
        Dim Temp As String
        Dim BaseTypeChamp As Integer
        Dim A As Integer
        Dim Cpt As Integer
        Dim localPjEnumCustomFields As [Enum]
        Dim TypeDechamp As Integer
        Dim strTypeDeChamp As String

        Dim TypeChampPJ As MSProject.PjCustomFieldType

        If String.IsNullOrEmpty(MsApp.CustomFieldGetName(ChampTest)) Then
            TrouverChampLibre = ChampTest
        Else
            ' Digits are stripped from the field name, so "Text12" becomes "Text" and "Number3"
            ' becomes "Number". That stem picks the slot count and rebuilds the candidate names.
            Temp = MsApp.FieldConstantToFieldName(ChampTest)

            For A = 0 To 9
                Temp = Replace(Temp, A.ToString, "")
            Next A

            ' Constants above this threshold are treated as resource fields, as the inline comment
            ' says, and the 0 or 1 is cast to PjFieldType for FieldNameToFieldConstant.
            If ChampTest > 205000000 Then
                TypeDechamp = 1 'de ressource
            Else
                TypeDechamp = 0 'de tache

            End If

            Select Case Temp
                Case "Text"
                    BaseTypeChamp = 30
                Case "Number", "Flag"
                    BaseTypeChamp = 20


                Case Else
                    BaseTypeChamp = 10
            End Select

            ' For a named Text5 the search tries Text30, Text29 and so on, and returns the first
            ' one whose custom name is empty.
            For Cpt = BaseTypeChamp To 1 Step -1


                NomChampATester = Temp & Cpt

                'Le voisin est-il libre ?
                If String.IsNullOrEmpty(MsApp.CustomFieldGetName(MsApp.FieldNameToFieldConstant(NomChampATester, CType(TypeDechamp, MSProject.PjFieldType)))) Then
                    TrouverChampLibre = MsApp.FieldNameToFieldConstant(NomChampATester, CType(TypeDechamp, MSProject.PjFieldType))
                    Exit Function
                End If
            Next Cpt

            MsgBox("Il n'y a pas de champ " & Temp & " disponible")

            TrouverChampLibre = 0
        End If

    End Function

    ''' <summary>
    ''' Collects the unique IDs of linked tasks whose TypeAct equals a type chosen from this task's
    ''' type and the link direction (pred True for predecessors). It then checks them against
    ''' newvalue, a list of task IDs separated by Sep.
    ''' </summary>
    Public Function ConserverLiens(ByVal tache As MSProject.Task, ByVal newvalue As Object, ByVal pred As Boolean) As Boolean

        Dim Tacheliens As MSProject.Tasks
        Dim TypeDeLien As Integer
        ' Holds up to three unique IDs, slots 0 to 2, with 0 meaning empty. Only the SaveTaskID
        ' case collects more than the first match.
        Dim ToutConserver(2) As Long
        Dim CI As Integer
        Dim Trouve As Boolean
        Dim SaveTaskID As Boolean

        If pred Then

            Tacheliens = tache.PredecessorTasks

        Else

            Tacheliens = tache.SuccessorTasks

        End If

        Select Case tache.GetField(TypeActID)
            Case 4 And pred = False
                TypeDeLien = 1
            Case 1 And pred = True
                TypeDeLien = 4
            Case 1 And pred = False
                TypeDeLien = 2
            Case 2 And pred = True
                TypeDeLien = 1
            Case 2 And pred = False
                TypeDeLien = 3
            Case 3 And pred = True
                TypeDeLien = 2
                SaveTaskID = True
        End Select


        CI = 0

        For Each Lien In Tacheliens
            If Lien.GetField(TypeActID) = TypeDeLien Then
                ToutConserver(CI) = Lien.uniqueID
                If SaveTaskID Then
                    CI = CI + 1
                Else
                    Exit For
                End If
            End If
        Next Lien

        ' Trouve starts True, so the result is True when no linked task was kept. For each kept ID
        ' it is reset and set back only when an entry of newvalue names a task with that UniqueID,
        ' so the value returned is the outcome for the last non-empty slot.
        Trouve = True

        For CI = 0 To 2

            If ToutConserver(CI) <> 0 Then
                Trouve = False
                For Each NoLien In Split(newvalue, Sep)
                    ' Val turns each entry into a number and non-positive entries are skipped.
                    ' AndAlso keeps Tasks from being indexed with 0.
                    If Val(NoLien) > 0 AndAlso MsApp.ActiveProject.Tasks(CLng(Val(NoLien))).UniqueID = ToutConserver(CI) Then
                        Trouve = True
                    End If
                Next
            End If

        Next CI

        Return Trouve

    End Function

End Module
