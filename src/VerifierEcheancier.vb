Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.MSProject
Imports System.Text.RegularExpressions
''' <summary>
''' Checks the tasks of a schedule, or compares two open schedules, and appends codes to
''' CodeVerID/TexteVerID or CodeCompID/TexteCompID.
''' </summary>
Module VerifierEcheancier

    'Declaration des variables
    Public Comparer As Boolean
    '********************************************
    'Declaration des codes d'erreur pour le champ
    '********************************************
    'Codes pour la verification
    Public Const UniquementDansActuel As String = "NT" 'Tache existante dans l'echeancier actuel et non dans l'ancien
    Public Const UniquementDansAncien As String = "SU" 'Tache non existante dans l'echeancier actuel

    'Codes pour la comramason
    Public Const NomDifferent As String = "ND" 'et coincider anomalie de nom de tache non identique avec l'existante
    Public Const PredecesseursDifferents As String = "PD" 'Predecesseurs differents de l'existante
    Public Const SucesseursDifferents As String = "SD"
    Public Const DatesReelDifferentes As String = "AD" 'Dates reel sont differentes
    Public Const DureeDifferente As String = "DD"
    Public Const ACommence As String = "DR"
    Public Const EstTermine As String = "FR"
    Public Const RessourceErreur As String = "RE" 'Utilisation d'une ressource non entreprise comme cout' fixe


    '******************************************************************************************
    '
    'Procèdure de vérification de conformité de conformité des tâches
    '
    '******************************************************************************************
    Public Sub CheckConformite()


        ' Calculation stays manual from before the options dialog until the end of the pass, so
        ' the many SetField writes below do not trigger rescheduling each time.
        Dim FormCheck As New frmChoix
        Dim tsk As Task
        Dim pred As TaskDependency
        Dim TaskPred As Boolean
        Dim DelaiOK As Boolean

        'Declaration et instanciation des formulaaires
        Dim FrmAvanc As New frmAvancement
        Dim frmOptions As New frmHeures

        'Desactivation du calcul automatique
        MsApp.Calculation = PjCalculation.pjManual
        FormCheck.ShowDialog()
        ' Cancel is read once the dialog has closed; automatic calculation must be restored before
        ' leaving, since it was switched off above.
        If Cancel = True Then
            MsApp.Calculation = PjCalculation.pjAutomatic
            Exit Sub
        End If
        ' CopieEnCours and Verification stay True for the whole pass and are cleared only at the
        ' end.
        CopieEnCours = True

        'Permet de verifier si un delai est deduit au diminution des decalages
        DelaiOK = False
        FrmAvanc.Text = frmAvancementVer
        FrmAvanc.lblTotal.Text = MsApp.ActiveProject.Tasks.Count
        FrmAvanc.lblDessin.Text = lblDessinfrmAvancementVer
        FrmAvanc.lblDescription.Text = lblDescriptionfrmAvancementVer
        'Affichage de l'UserForm
        FrmAvanc.Show()

        ' The pass works on whichever project is active when the dialog closes.
        ProjetActuel = MsApp.ActiveProject

        Verification = True

        'Boucle sur toutes les taches
        For Each tsk In ProjetActuel.Tasks
            ' Blank rows in the task list come back as Nothing and are skipped.
            If Not tsk Is Nothing Then
                With tsk

                    'Affichage de l'avancement
                    FrmAvanc.lblAvancement.Text = tsk.ID
                    FrmAvanc.Refresh()

                    'Vider les champs de verification
                    tsk.SetField(CodeVerID, "")
                    ' Clearing both fields first makes each run start from empty, because every
                    ' check below appends.
                    tsk.SetField(TexteVerID, "")

                    'Verification des taches de sommaires
                    If CBool(.Summary) Then
                        'Verifier s'il y a une pred derriere la sommaire
                        If Not String.IsNullOrEmpty(.Predecessors) And Predecesseur = True Then
                            ' Each code is appended to CodeVerID and its text to TexteVerID in the
                            ' same order; e.g. a summary with a predecessor and a constraint gets
                            ' "RP,T,".
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "RP,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + RP + ",")

                        End If
                        'Vérifier s'il y a un succ derrière la sommaire
                        If Not String.IsNullOrEmpty(.Successors) And Successeur = True Then
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "RS,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + RS + ",")
                        End If

                        'Vérifier si autre calendrier derrière la sommaire
                        If .Calendar <> Aucun And Calendrier = True Then
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "RC,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + RC + ",")
                        End If

                        'Vérifier si tache manuelle derriere la tache sommaire
                        If CBool(.Manual) Then
                            ' Unlike normal tasks, a manual summary is flagged whatever the
                            ' ModeTache option is.
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "M,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + M + ",")
                        End If

                        'Verifier s'il y a une contrainte derrière la tache sommaire
                        If CInt(tsk.ConstraintType) <> 0 And Contrainte = True Then
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "T,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + T + ",")
                        End If

                        'Vérifier s'il y a des intervenants derrière la tache sommaire
                        If Not String.IsNullOrEmpty(.ResourceNames) And Intervenant = True Then
                            ' Summaries are flagged for having any resource, normal tasks for
                            ' having none.
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "RI,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + RRI + ",")
                        End If


                        'Verification des taches normales
                    Else

                        'Verifier s'il n'y a pas de pred
                        If Predecesseur = True Then
                            ' An empty Predecessors field means no links at all and gives P; PA is
                            ' only checked when some links exist.
                            If String.IsNullOrEmpty(.Predecessors) Then
                                tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "P,")
                                tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + P + ",")
                            Else
                                'Verifier s'il y a une pred appartenant au meme projet
                                If tsk.GetField(TypeActID) = 0 Then

                                    ' Only a predecessor whose TypeActID is also 0 counts, so a
                                    ' task with only other predecessors still gets PA.
                                    TaskPred = False
                                    For Each tachePred As Task In tsk.PredecessorTasks
                                        If tachePred.GetField(TypeActID) = 0 Then
                                            TaskPred = True
                                            Exit For
                                        End If

                                    Next

                                    If Not TaskPred Then
                                        tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "PA,")
                                        tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + PA + ",")
                                    End If
                                End If
                            End If
                        End If

                        ' TaskPred is reused here for successors. DelaiOK starts True for each
                        ' task, and any qualifying lag clears it.
                        TaskPred = False
                        DelaiOK = True

                        'Verifier s'il y a une succ appartenant au meme projet
                        For Each pred In .TaskDependencies
                            ' TaskDependencies holds links in both directions; a link whose To is
                            ' another task leads out of this one.
                            If pred.To.ID <> tsk.ID Then
                                If pred.Type = PjTaskLinkType.pjFinishToStart Then TaskPred = True
                            End If

                            'Vérifier s'il y a des decalages negatif
                            If pred.Lag < 0 And (-pred.Lag > tsk.Duration Or -pred.Lag > pred.From.Duration) And Delai Then
                                ' A lag is flagged only when negative and its size exceeds this
                                ' task's duration or the predecessor's; e.g. with durations 3 and
                                ' 4, a lag of -5 is flagged and -2 is not.
                                DelaiOK = False
                            End If
                        Next pred

                        'Succ
                        If Not TaskPred And Successeur = True Then
                            ' S is set when there is no outgoing finish-to-start link; other link
                            ' types do not count.
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "S,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + S + ",")
                        End If

                        'Verifier s'il y a des decalages negatif
                        If Not DelaiOK And Delai Then
                            ' When Delai is off, DelaiOK is never cleared and no L is added.
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "L,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + L + ",")
                        End If


                        'Vérifier si autre calendrier derrière la tache
                        If .Calendar <> Aucun And Calendrier = True Then
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "C,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + C + ",")
                        End If

                        'Vérifier si tache manuelle
                        If CBool(.Manual) And ModeTache = True Then
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "M,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + M + ",")
                        End If

                        'Verifier s'il y a une estimee
                        If CBool(.Estimated) And Estime = True Then
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "E,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + E + ",")
                        End If

                        'Verifier s'il y a une contrainte
                        If CInt(tsk.ConstraintType) <> 0 And Contrainte = True Then
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "T,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + T + ",")
                        End If

                        'Vérifier s'il y a des intervenants
                        If String.IsNullOrEmpty(.ResourceNames) And Intervenant = True Then
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "I,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + Interven + ",")
                        End If

                        'Verifier s'il ya plusieurs intervenants affectés
                        If .Resources.Count > 1 And Intervenant = True Then
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "+I,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + IP + ",")
                        End If

                        'Verifier s'il y a une duree fixe
                        If tsk.Type <> PjTaskFixedType.pjFixedDuration And TypeDuree = True Then
                            ' Any type other than fixed duration, that is fixed units or fixed
                            ' work, is flagged.
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "D,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + D + ",")

                        End If

                        'Verifier s'il y a eu un nivelement
                        If tsk.LevelingDelay <> 0 And Nivellement = True Then
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "N,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + N + ",")
                        End If

                        'Verifier s'il a ete fractionne
                        If tsk.SplitParts.Count > 1 And Fractionnement = True Then
                            ' An unsplit task has one part, so more than one means it was split.
                            tsk.SetField(CodeVerID, tsk.GetField(CodeVerID) + "F,")
                            tsk.SetField(TexteVerID, tsk.GetField(TexteVerID) + F + ",")
                        End If

                        'Verifier si une ressource autre que cout est affected (a lui associer un cout)
                        If .Resources.Count <> 0 And Ressources Then
                            ' A resource passes only if it is a cost resource with a non-empty
                            ' Group; the code is appended once per failing resource.
                            For Each res As Object In tsk.Resources
                                If Not (res.Type = PjResourceTypes.pjResourceTypeCost) Or String.IsNullOrEmpty(res.Group) Then
                                    tsk.SetField(CodeVerID, .GetField(CodeVerID) + RessourceErreur + ",")
                                    tsk.SetField(TexteVerID, .GetField(TexteVerID) + R + ",")
                                End If
                            Next
                        End If

                    End If
                End With
            End If
        Next tsk

        'Fermeture de l'UserForm
        FrmAvanc.Close()

        'Application de la vue comparer echeancier
        MsApp.ViewApply(vueVerifierEcheancier)

        'Verification de la conformité du calendrier
        If VerifierHeuresJournaliere(ProjetActuel) = False Then
            'Activation des commandes du formulaires 
            frmOptions.cmbOptions.Enabled = True
            frmOptions.ccmbAnnuler.Text = strAnnuler
            'Texte non afficher dans l'ouverture de formulaire
            frmOptions.LblOuverture.Text = ""
            ' The form is shown modeless, so calculation is restored below while it is still open.
            frmOptions.Show()
        End If

        'Fin de la copie
        CopieEnCours = False
        ' CalculateAll recomputes everything that was deferred while calculation was manual.
        MsApp.Calculation = PjCalculation.pjAutomatic

        MsApp.CalculateAll()
        Verification = False
        'Disposing the userform
        FrmAvanc.Dispose()


    End Sub
    '******************************************************************************
    'Fonction qui verifie si une tache existe ou pas dans le projet de comparaison
    '******************************************************************************
    Public Sub TacheExiste(ByVal NomProjet As String, ByVal NlleTache As Task, ByRef Resultat As String, ByRef ResultatTexte As String)

        'Déclaration des variables
        Dim Tsk As Task

        'Boucle sur toutes les taches dans l'autre echeancier
        For Each Tsk In MsApp.Projects(NomProjet).Tasks
            ' Matching is by UniqueID, not by name or ID; the first match writes the codes and
            ' returns. Resultat is reset on a match but ResultatTexte is not, so the caller must
            ' pass it empty.
            If Not Tsk Is Nothing Then
                'verification s'il existe une tache avec le meme ID
                If Tsk.UniqueID = NlleTache.UniqueID Then
                    Resultat = ""
                    'Verifier si elle a differente
                    If Tsk.Name <> NlleTache.Name Then
                        ' The name check comes first and assigns rather than appends; e.g. a
                        ' renamed task with a new duration gets "ND,DD,".
                        Resultat = NomDifferent + ","
                        ResultatTexte = ND + ","
                    End If
                    'Verifer s'il y a differentes duree
                    If Tsk.Duration <> NlleTache.Duration Then
                        Resultat = Resultat + DureeDifferente + ","
                        ResultatTexte = ResultatTexte + DD + ","
                    End If
                    'Verifier s'il y a differentes succ
                    If Tsk.UniqueIDSuccessors <> NlleTache.UniqueIDSuccessors Then
                        Resultat = Resultat + SucesseursDifferents + ","
                        ResultatTexte = ResultatTexte + SD + ","
                    End If
                    'Verifier s'il y a differentes pred
                    If Tsk.UniqueIDPredecessors <> NlleTache.UniqueIDPredecessors Then
                        Resultat = Resultat + PredecesseursDifferents + ","
                        ResultatTexte = ResultatTexte + PD + ","
                    End If
                    'Verification des tache normales
                    If Not Tsk.Summary Then
                        'Vérifier si les dates reels sont differentes
                        If Not IsDate(Tsk.ActualStart) Then
                            ' AD is added when an actual date is set on one side only, or set on
                            ' both but different; start and finish can each add it.
                            If IsDate(NlleTache.ActualStart) Then
                                Resultat = Resultat + DatesReelDifferentes + ","
                                ResultatTexte = ResultatTexte + AD + ","
                            End If
                        Else
                            If Not IsDate(NlleTache.ActualStart) Then
                                Resultat = Resultat + DatesReelDifferentes + ","
                                ResultatTexte = ResultatTexte + AD + ","
                            Else
                                If Tsk.ActualStart <> NlleTache.ActualStart Then
                                    Resultat = Resultat + DatesReelDifferentes + ","
                                    ResultatTexte = ResultatTexte + AD + ","
                                End If
                            End If
                        End If

                        If Not IsDate(Tsk.ActualFinish) Then
                            If IsDate(NlleTache.ActualFinish) Then
                                Resultat = Resultat + DatesReelDifferentes + ","
                                ResultatTexte = ResultatTexte + AD + ","
                            End If
                        Else
                            If Not IsDate(NlleTache.ActualFinish) Then
                                Resultat = Resultat + DatesReelDifferentes + ","
                                ResultatTexte = ResultatTexte + AD + ","
                            Else
                                If Tsk.ActualFinish <> NlleTache.ActualFinish Then
                                    Resultat = Resultat + DatesReelDifferentes + ","
                                    ResultatTexte = ResultatTexte + AD + ","
                                End If
                            End If
                        End If

                    End If
                    ' DR and FR mark tasks started or finished in both schedules; this also runs
                    ' for summaries.
                    If IsDate(Tsk.ActualStart) And IsDate(NlleTache.ActualStart) Then
                        Resultat = Resultat + ACommence + ","
                        ResultatTexte = ResultatTexte + DR + ","
                    End If
                    If IsDate(Tsk.ActualFinish) And IsDate(NlleTache.ActualFinish) Then
                        Resultat = Resultat + EstTermine + ","
                        ResultatTexte = ResultatTexte + FR + ","
                    End If
                    'Sortir de la boucle
                    Exit Sub
                End If
            End If
        Next
        ' Reached only when no task in NomProjet has this UniqueID.
        Resultat = UniquementDansActuel
        ResultatTexte = ResultatTexte + NT + ","

    End Sub

    '*****************************************************************
    'Fonction verifiant si les heures journalieres sont tous les memes
    '*****************************************************************
    Public Function VerifierHeuresJournaliere(ByVal ProjetOuvre As Microsoft.Office.Interop.MSProject.Project) As Boolean

        'Déclaration des variables
        Dim CalProj As Calendar
        ' Returns False if a working weekday's first shift start or second shift finish differs
        ' from the project default times, or if the summed shift hours differ from HoursPerWeek.
        ' Only Shift1 and Shift2 are read.
        Dim jour As WeekDay
        Dim Heure As Double
        VerifierHeuresJournaliere = True
        'Determiner le calendrier du projet
        CalProj = ProjetOuvre.Calendar
        Heure = 0

        For Each jour In CalProj.WeekDays
            If jour.Working Then
                ' Only the first five characters of each default time are compared, as text.
                If jour.Shift1.Start <> Microsoft.VisualBasic.Left(ProjetOuvre.DefaultStartTime, 5) Or jour.Shift2.Finish <> Microsoft.VisualBasic.Left(ProjetOuvre.DefaultFinishTime, 5) Then
                    VerifierHeuresJournaliere = False
                End If
                ' Each working day adds both shifts: 08:00-12:00 and 13:00-17:00 give 4 + 4 = 8
                ' hours, and five such days give 40.
                Heure = Heure + HeureNum(jour.Shift1.Finish) - HeureNum(jour.Shift1.Start) + HeureNum(jour.Shift2.Finish) - HeureNum(jour.Shift2.Start)
            End If
        Next

        'Verify that the number of hours of work is the same in the calendar and in the project itself
        If Heure <> ProjetOuvre.HoursPerWeek Then
            VerifierHeuresJournaliere = False
        End If
    End Function
    ''' <summary>
    ''' Hours come from the first two characters and minutes from the last two, so input must be
    ''' hh:mm; e.g. "08:30" gives 8 + 30/60 = 8.5.
    ''' </summary>
    Public Function HeureNum(ByVal strHeure As String) As Double
        Dim Heure As Double
        Dim Minute As Double
        Heure = Microsoft.VisualBasic.Left(strHeure, 2)
        Minute = Microsoft.VisualBasic.Right(strHeure, 2) / 60
        HeureNum = Heure + Minute
    End Function
    Public Sub VerifierOptionsCalendrier(ByVal Projet As Project)
        Dim OptionCal As New frmHeures
        ' The same form is shown again until the calendar passes the check, or until Cancel is
        ' set.
        While Not VerifierHeuresJournaliere(Projet)
            OptionCal.ShowDialog()
            If Cancel = True Then Exit Sub
        End While

    End Sub
    '******************************************************
    'Procedure qui compare deux echeanciers et deux taches
    '******************************************************
    Public Sub CompEcheancier()

        'Declaration et instanciation des formulaires
        Dim Compar2 As New frmComparer
        ' Compares the schedule named NomActuel with NomAncien; both names are read after the
        ' dialog closes.
        Dim Resultat As String
        Dim ResultatTexte As String
        Dim Tache As Task
        Dim ProjActuel As Project
        Dim NomsTaches() As String
        Dim i As Integer

        Dim FrmAvanc As New frmAvancement


        Compar2.ShowDialog()
        'Verifier si l'utilisateur appuie sur ok si clique sur cancel sortir de la sub
        If Cancel = True Then
            Exit Sub
        End If
        Dim ProjAncien As Project

        ' Both schedules are found before calculation and the change checks are switched off, so
        ' a name that matches no open project leaves neither behind.
        ProjAncien = MsApp.Projects(NomAncien)
        ProjActuel = MsApp.Projects(NomActuel)

        ' Calculation is switched to manual only after the dialog, so a cancel has nothing to
        ' restore.
        MsApp.Calculation = PjCalculation.pjManual

        CopieEnCours = True

        FrmAvanc.Text = frmAvancementVer
        FrmAvanc.lblTotal.Text = ProjActuel.Tasks.Count
        FrmAvanc.lblDessin.Text = lblDessinfrmAvancementVer
        FrmAvanc.lblDescription.Text = lblDescriptionfrmAvancementVer
        'Affichage de l'UserForm
        FrmAvanc.Show()
        Verification = True

        For Each Tache In ProjActuel.Tasks
            Resultat = ""
            If Not Tache Is Nothing Then
                'Affichage de l'avancement
                FrmAvanc.lblAvancement.Text = Tache.ID
                FrmAvanc.Refresh()
                Resultat = ""
                ResultatTexte = ""
                TacheExiste(NomAncien, Tache, Resultat, ResultatTexte)

                ' Current tasks get their comparison codes written; the earlier schedule's own
                ' tasks are collected by name in the loop that follows.
                If Resultat = UniquementDansAncien Then
                    i = i + 1
                    ' The array starts filling at index 1 and index 0 stays empty, which is why
                    ' the later loop starts at 1.
                    ReDim Preserve NomsTaches(i)

                    NomsTaches(i) = Tache.Name

                Else

                    Tache.SetField(CodeCompID, Resultat)
                    Tache.SetField(TexteCompID, ResultatTexte)



                End If

            End If

        Next Tache

        ' Tasks of the earlier schedule that the current one lacks are collected by name for the
        ' list added below.
        For Each Tache In ProjAncien.Tasks
            If Not Tache Is Nothing Then
                Resultat = ""
                ResultatTexte = ""
                TacheExiste(NomActuel, Tache, Resultat, ResultatTexte)
                If Resultat = UniquementDansActuel Then
                    i = i + 1
                    ReDim Preserve NomsTaches(i)
                    NomsTaches(i) = Tache.Name
                End If
            End If
        Next Tache

        ' When nothing was collected, no rows are added.
        If i = 0 Then

        Else
            ' A heading row is added first, then each collected name is added as a level-2 task
            ' under it with code SU.
            ProjActuel.Tasks.Add(str1Verifier & NomAncien)
            For p As Integer = 1 To UBound(NomsTaches)
                Tache = ProjActuel.Tasks.Add(NomsTaches(p))
                Tache.OutlineLevel = 2
                Tache.SetField(CodeCompID, UniquementDansAncien)

            Next p
        End If
        Verification = False
        FrmAvanc.Close()
        ' The current schedule is activated first, so the view is applied to it.
        MsApp.WindowActivate(ProjActuel.Name)
        MsApp.ViewApply(vueComparerEcheancier)

        CopieEnCours = False

        MsApp.Calculation = PjCalculation.pjAutomatic

        MsApp.CalculateAll()
    End Sub
End Module
