Imports System.IO
Imports System.Xml.Linq
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Core
Imports Construction_2017
Imports ConstructionHost

''' <summary>Project's events as the add-in handles them: task changes and the journal, new and deleted tasks,
''' resources, recalculation, view changes and leaving a project's window.</summary>
Public Class Evenements

    ''' <summary>
    ''' Task names shared by the schedules the tests build, and used to look tasks up by name, so a
    ''' test that renames a task must keep its own reference to it.
    ''' </summary>
    Private Const NomOctroi = "Octroi du sous contrat de Acier", NomPrep = "Préparation du dessin Acier",
                  NomAppr = "Approbation du dessin Acier", NomFab = "Fabrication/Livraison Acier", NomMontage = "Montage acier"

    ''' <summary>
    ''' A new schedule with a procurement block laid out as the drawing import lays it out: one drawing (award,
    ''' preparation, approval, fabrication) before the steel erection, the drawing required in 30 days. The
    ''' drawing's date and the task types are set through the model.
    ''' </summary>
    Private Shared Function Chantier(Optional lieAuMontage As Boolean = True) As MSProject.Project
        ' Each test starts from a fresh project built by the new-project flow, so the journal may
        ' already hold lines; tests count the lines before acting and read only what follows.
        Dim pj = CycleDeVie.NouveauProjet(Path.Combine(CycleDeVie.Dossier(), "Tour.mpp"))
        ' The tuples give the name and outline level. Task IDs follow this order: the award is 4,
        ' preparation 6, approval 8, fabrication 10 and erection 11, which the index-based
        ' assertions below rely on.
        For Each x In {("Excavation", 1), ("Approvisionnement", 1), ("Octroi des sous-contrats", 2), (NomOctroi, 3),
                       ("Préparation des dessins d'atelier", 2), (NomPrep, 3), ("Approbation des dessins d'atelier", 2), (NomAppr, 3),
                       ("Fabrication/Livraison", 2), (NomFab, 3), (NomMontage, 1)}
            pj.Tasks.Add(x.Item1).OutlineLevel = x.Item2
        Next
        ' Links the chain award → preparation → approval → fabrication; the erection link is
        ' optional so that one test can leave the procurement block unconnected.
        pj.Tasks(NomPrep).LinkPredecessors(pj.Tasks(NomOctroi))
        pj.Tasks(NomAppr).LinkPredecessors(pj.Tasks(NomPrep))
        pj.Tasks(NomFab).LinkPredecessors(pj.Tasks(NomAppr))
        If lieAuMontage Then pj.Tasks(NomMontage).LinkPredecessors(pj.Tasks(NomFab))
        ' The required date is written as a short date string in the current culture, 30 days from
        ' today.
        pj.Tasks(NomPrep).SetField(Champ(pj, "DessinRequis"), Date.Today.AddDays(30).ToShortDateString())
        ' Sets each procurement task's type code through the field that the "TypeAct" property
        ' names.
        For Each x In {(NomOctroi, "4"), (NomFab, "3"), (NomAppr, "2"), (NomPrep, "1")}
            pj.Tasks(x.Item1).SetField(Champ(pj, "TypeAct"), x.Item2)
        Next
        Return pj
    End Function

    Private Shared Function App() As MSProject.Application
        Return Globals.ThisAddIn.Application
    End Function

    ''' <summary>
    ''' Custom fields are found through document properties: each named property holds a field
    ''' number, which is read as an integer and cast to PjField.
    ''' </summary>
    Private Shared Function Champ(pj As MSProject.Project, nom As String) As MSProject.PjField
        Return CType(CInt(pj.CustomDocumentProperties(nom).Value), MSProject.PjField)
    End Function

    ''' <summary>
    ''' Journal path: the project's full name less its last four characters, plus "Journal.txt", so
    ''' Tour.mpp gives TourJournal.txt. Blank lines are dropped, so counts taken before and after an
    ''' action compare only non-empty lines.
    ''' </summary>
    Private Shared Function Journal(pj As MSProject.Project) As String()
        Return File.ReadAllLines(pj.FullName.Substring(0, pj.FullName.Length - 4) & "Journal.txt").Where(Function(l) l <> "").ToArray()
    End Function

    ''' <summary>
    ''' Clicks the ribbon's end-date button and answers its form by choosing the project finish. If
    ''' the form never opens, the assertion fails and lists whatever messages were seen.
    ''' </summary>
    Private Shared Sub SuivreLaFinDuProjet()
        Using d As New Dialogues(Dialogues.Formulaire(Of frmDateDeFin)(Sub(f)
                                                                          f.optFinProjet.Checked = True
                                                                          f.cmdOK.PerformClick()
                                                                      End Sub))
            Hote.Ruban().DateFin.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using
    End Sub

    ''' <summary>
    ''' A rename outside the drawing view is refused with a message and undone, while a rename of an
    ''' ordinary task writes exactly one journal line.
    ''' </summary>
    <Fact>
    Public Sub RenommerUnDessinHorsDeSaVueEstRefuseRenommerUneAutreTacheEstJournalise()
        Dim pj = Chantier()
        Dim avant = Journal(pj).Length
        ' One OK answers the refusal box; any further modal window would be closed unanswered and
        ' recorded in Messages.
        Using d As New Dialogues(Dialogues.Bouton("OK"))
            pj.Tasks(NomAppr).Name = "Approbation du dessin Poutres"
            Assert.Equal({"Pour changer le nom d'un dessin, vous devez être dans l'affichage Dessins d'atelier "}, d.Messages)
        End Using
        ' Task 8 is the approval, so its name is back to what it was before the rename.
        Assert.Equal(NomAppr, pj.Tasks(8).Name)

        Dim montage = pj.Tasks(NomMontage)
        montage.Name = "Montage de l'acier"

        ' Single() proves that the refused rename logged nothing and the accepted one logged one
        ' line; the columns are tab-separated.
        Dim ligne = Journal(pj).Skip(avant).Single().Split(CChar(vbTab))
        Assert.True(IsDate(ligne(0)))
        ' After the date come the task ID with a leading space (" 11" for the erection, the 11th
        ' task), its UniqueID, the old name, the field and the new value.
        Assert.Equal({" 11", " " & montage.UniqueID, NomMontage, "Name", "Montage de l'acier"}, ligne.Skip(1))
    End Sub

    <Fact>
    Public Sub DansLaVueDesDessinsRenommerLaPreparationRenommeLaChaineSansJournaliserLesCopies()
        Dim pj = Chantier()
        Using d As New Dialogues(Dialogues.Bouton("OK"))
            ' Entering the drawing view may raise a box, which is dismissed here; the journal
            ' count is taken only after this, so nothing the view change writes is counted.
            App().ViewApply("Dessins d'atelier")
        End Using
        Dim avant = Journal(pj).Length

        pj.Tasks(NomPrep).Name = "Préparation du dessin Colonnes"

        ' Tasks 6, 8 and 10 are preparation, approval and fabrication: the rename's last word
        ' replaces "Acier" in each of them.
        Assert.Equal({"Préparation du dessin Colonnes", "Approbation du dessin Colonnes", "Fabrication/Livraison Colonnes"},
                     {6, 8, 10}.Select(Function(i) pj.Tasks(i).Name))
        ' The add-in's own edits (the chain's names, the drawing's dates) are neither checked nor logged.
        Assert.EndsWith(vbTab & "Name" & vbTab & "Préparation du dessin Colonnes", Journal(pj).Skip(avant).Single())
    End Sub

    <Fact>
    Public Sub DansLaVueDesDessinsRenommerUnDessinDUnSousTitreRenommeSesVoisinsEtLaFabrication()
        ' A drawing and a sample under one sub-title (type 11), as the import lays out code 4.
        Dim pj = CycleDeVie.NouveauProjet(Path.Combine(CycleDeVie.Dossier(), "Tour.mpp"))
        ' In this layout the IDs are: sub-title 2, drawing 3, sample 4, the two approvals 6 and 7,
        ' fabrication 9 and erection 10.
        Dim ech = "Préparation de l'échantillon Acier", apprEch = "Approbation de l'échantillon Acier"
        For Each x In {("Préparation des dessins d'atelier", 1), ("Acier", 2), (NomPrep, 3), (ech, 3), ("Approbation des dessins d'atelier", 1),
                       (NomAppr, 2), (apprEch, 2), ("Fabrication/Livraison", 1), (NomFab, 2), (NomMontage, 1)}
            pj.Tasks.Add(x.Item1).OutlineLevel = x.Item2
        Next
        ' Fabrication has two predecessors, the drawing's approval and the sample's approval, so a
        ' rename must reach it through both branches.
        For Each x In {(NomAppr, NomPrep), (apprEch, ech), (NomFab, NomAppr), (NomFab, apprEch), (NomMontage, NomFab)}
            pj.Tasks(x.Item1).LinkPredecessors(pj.Tasks(x.Item2))
        Next
        For Each x In {("Acier", "11"), (NomFab, "3"), (NomAppr, "2"), (apprEch, "2"), (NomPrep, "1"), (ech, "1")}
            pj.Tasks(x.Item1).SetField(Champ(pj, "TypeAct"), x.Item2)
        Next
        Using d As New Dialogues(Dialogues.Bouton("OK"))
            App().ViewApply("Dessins d'atelier")
        End Using

        pj.Tasks(NomPrep).Name = "Préparation du dessin Colonnes"

        Assert.Equal({"Préparation du dessin Colonnes", "Préparation de l'échantillon Colonnes", "Approbation du dessin Colonnes",
                      "Approbation de l'échantillon Colonnes", "Fabrication/Livraison Colonnes"}, {3, 4, 6, 7, 9}.Select(Function(i) pj.Tasks(i).Name))
        ' The add-in's own renames are over: the next manual edit is logged.
        pj.Tasks(NomMontage).Name = "Montage de l'acier"
        Assert.EndsWith(vbTab & "Name" & vbTab & "Montage de l'acier", Journal(pj).Last())
    End Sub

    ''' <summary>
    ''' Clearing a preparation's predecessors is refused and reverted; a list that still holds the
    ''' award is accepted and logged.
    ''' </summary>
    <Fact>
    Public Sub LesPredecesseursDUnePreparationGardentSonOctroi()
        Dim pj = Chantier()
        Dim prep = pj.Tasks(NomPrep), octroi = pj.Tasks(NomOctroi)
        Using d As New Dialogues(Dialogues.Bouton("OK"))
            prep.Predecessors = ""
            Assert.Equal({"Vous ne devez pas modifier la liste des prédécesseurs d'une activité d'approvisionnement"}, d.Messages)
        End Using
        Assert.Equal(NomOctroi, prep.PredecessorTasks(1).Name)

        Dim avant = Journal(pj).Length
        ' The list is joined with the application's list separator, so it parses whatever
        ' separator the regional settings use.
        Dim liste = octroi.ID & App().ListSeparator & pj.Tasks("Excavation").ID
        prep.Predecessors = liste

        Assert.Equal(2, prep.PredecessorTasks.Count)
        ' The logged value is the list followed by the award's UniqueID in parentheses; the first
        ' line after the count is the one checked.
        Assert.EndsWith(vbTab & "Predecessors" & vbTab & liste & "(" & octroi.UniqueID & ")", Journal(pj)(avant))
    End Sub

    <Fact>
    Public Sub LesDatesReellesDesDessins()
        Dim pj = Chantier()
        Using d As New Dialogues(Dialogues.Bouton("OK"))
            pj.Tasks(NomAppr).ActualStart = Date.Today
            Assert.Equal({"Vous ne devez pas inscrire les dates réelles des activités d'approvisonnement hors de l'afffichage dessins d'atelier"}, d.Messages)
        End Using
        ' The refused actual start is undone, so the field no longer holds a date.
        Assert.False(IsDate(pj.Tasks(NomAppr).ActualStart))

        ' A started fabrication marks the drawing received (light 5).
        pj.Tasks(NomFab).ActualStart = Date.Today

        ' The light is read from the preparation task, although only the fabrication was changed.
        Assert.Equal("5", pj.Tasks(NomPrep).GetField(Champ(pj, "Lumieres")))
    End Sub

    <Fact>
    Public Sub UnNumeroDeDessinSuitLaChaine()
        Dim pj = Chantier()
        Dim no = Champ(pj, "NoDessin")

        pj.Tasks(NomPrep).SetField(no, "A-101")

        ' A drawing number set on the preparation is copied to both the approval and the
        ' fabrication.
        Assert.Equal({"A-101", "A-101"}, {NomAppr, NomFab}.Select(Function(n) pj.Tasks(n).GetField(no)))
    End Sub

    <Fact>
    Public Sub LesDatesDuDessinSontVerifieesContreLaChaine()
        Dim pj = Chantier()
        Dim prep = pj.Tasks(NomPrep), soumis = Champ(pj, "SoumisArch"), jour = Date.Today.ToShortDateString()
        ' Three answers for three warnings, one per date column, each given in the order the
        ' fields are set.
        Using d As New Dialogues(Dialogues.Bouton("OK"), Dialogues.Bouton("OK"), Dialogues.Bouton("OK"))
            prep.SetField(soumis, jour)
            prep.SetField(Champ(pj, "RecuArch"), jour)
            prep.SetField(Champ(pj, "RetourST"), jour)
            ' Each message names its column between "avant d'inscrire une date dans " and the
            ' first carriage return; only that part is compared.
            Assert.Equal({"la colonne Soumis à l'architecte", "la colonne Reçu de l'architecte", "la colonne Retour au S/T"},
                         d.Messages.Select(Function(m) m.Split({"avant d'inscrire une date dans "}, StringSplitOptions.None)(1).Split(CChar(vbCr))(0)))
        End Using
        ' Answering OK reverts the submitted date to "NC".
        Assert.Equal("NC", prep.GetField(soumis))

        ' Cancel lets the date through; the approval then starts that day.
        Using d As New Dialogues(Dialogues.Bouton("Cancel", "Annuler"))
            prep.SetField(soumis, jour)
        End Using

        Assert.Equal(Date.Today, CDate(prep.GetField(soumis)).Date)
        Assert.Equal(Date.Today, CDate(pj.Tasks(NomAppr).ActualStart).Date)
    End Sub

    <Fact>
    Public Sub UneNouvelleTacheNEstJournaliseeQuUneFoisCreee()
        Dim pj = CycleDeVie.NouveauProjet(Path.Combine(CycleDeVie.Dossier(), "Tour.mpp"))
        pj.Tasks.Add("Excavation")
        Dim avant = Journal(pj).Length

        Dim coffrage = pj.Tasks.Add("Coffrage")
        ' Adding a task writes nothing; the first edit of the new task is logged with its name.
        Assert.Equal(avant, Journal(pj).Length)
        coffrage.Duration = "3j"

        Assert.EndsWith(vbTab & "Coffrage" & vbTab & "Duration" & vbTab & "3j", Journal(pj).Single(Function(l) l.Contains("Coffrage")))
    End Sub

    <Fact>
    Public Sub SupprimerUnDessinOuUnOctroiLieEstRefuseLesAutresSuppressionsSontJournalisees()
        Dim pj = Chantier()
        ' Two answers, one for each refused deletion.
        Using d As New Dialogues(Dialogues.Bouton("OK"), Dialogues.Bouton("OK"))
            pj.Tasks(NomPrep).Delete()
            pj.Tasks(NomOctroi).Delete()
            Assert.Equal(2, d.Messages.Count)
            Assert.StartsWith("Pour effacer la préparation, l'approbation ou la fabrication livraison", d.Messages(0))
            Assert.StartsWith("Vous ne pouvez pas supprimer cet octroi de contrat", d.Messages(1))
        End Using
        ' Both refusals leave all 11 tasks in place.
        Assert.Equal(11, pj.Tasks.Count)

        ' A task marked 1000 (as the add-in marks what it deletes) goes, as does a construction task.
        pj.Tasks(NomFab).SetField(Champ(pj, "TypeAct"), "1000")
        pj.Tasks(NomFab).Delete()
        pj.Tasks(NomMontage).Delete()

        Assert.Equal(9, pj.Tasks.Count)
        ' Deletion lines end with an empty column and then "Supprimée"; column 3 of each is the
        ' task name, in deletion order.
        Assert.Equal({NomFab, NomMontage}, Journal(pj).Where(Function(l) l.EndsWith(vbTab & vbTab & "Supprimée")).Select(Function(l) l.Split(CChar(vbTab))(3)))
    End Sub

    <Fact>
    Public Sub UneRessourceModifieeEstJournalisee()
        Dim pj = CycleDeVie.NouveauProjet(Path.Combine(CycleDeVie.Dossier(), "Tour.mpp"))
        ' The stakeholders the new-project flow added (Verification on) are not in the journal.
        Assert.DoesNotContain(Journal(pj), Function(l) l.Contains(vbTab & "Resources "))
        Dim ressource = pj.Resources(1), nom = pj.Resources(1).Name

        ressource.Name = "Excavation Tremblay"

        ' The resource line has an empty column where task lines put the UniqueID, then the old
        ' name, the field and the new value.
        Assert.EndsWith(vbTab & "Resources  1" & vbTab & vbTab & nom & vbTab & "Name" & vbTab & "Excavation Tremblay", Journal(pj).Last())
    End Sub

    <Fact>
    Public Sub LeCalculAnnonceLaFinSuivieEtAjusteLaLivraisonDuDessin()
        Dim pj = Chantier()
        ' Following the project finish must be switched on first, otherwise the duration change
        ' announces no new finish.
        SuivreLaFinDuProjet()
        Dim prep = pj.Tasks(NomPrep), fab = pj.Tasks(NomFab)

        Using d As New Dialogues(Dialogues.Bouton("OK"))
            prep.Duration = "10j"
            Assert.StartsWith("La date de fin est modifiée", d.Messages.Single())
        End Using

        ' After the drawing's change, its delivery dates follow its fabrication once recalculated.
        Assert.Equal(CDate(fab.Finish), CDate(prep.GetField(Champ(pj, "LivPrev"))))
        ' The required delivery is the fabrication finish moved by its free slack through the
        ' application's DateAdd, so the working calendar applies.
        Assert.Equal(CDate(App().DateAdd(fab.Finish, fab.FreeSlack)), CDate(prep.GetField(Champ(pj, "LivRequise"))))
    End Sub

    <Fact>
    Public Sub EntrerDansLesVuesDesDessinsVerifieLesLiensPuisAllumeLesDessins()
        ' The erection stays unlinked, so the check on entering the view finds an unconnected
        ' procurement task.
        Dim pj = Chantier(lieAuMontage:=False)
        Using d As New Dialogues(Dialogues.Bouton("OK"))
            App().ViewApply("Dessins d'atelier")
            Assert.Equal({"Vous n'avez pas créé de section Approvisionnement avec le complément Construction dans ce projet"}, d.Messages)
        End Using
        ' What the drawing import leaves on the project.
        CType(pj.CustomDocumentProperties, DocumentProperties).Add("Appro", False, MsoDocProperties.msoPropertyTypeBoolean, True)
        Using d As New Dialogues(Dialogues.Bouton("OK"))
            ' Switching to another view and back makes the drawing view's entry checks run again.
            App().ViewApply("Diagramme de Gantt")
            App().ViewApply("Dessins d'atelier")
            Assert.StartsWith("Les activités d'approvisionnement ne sont pas toutes connectées aux activités de Construction", d.Messages.Single())
        End Using
        ' With the block unconnected, the drawing's light stays 0.
        Assert.Equal("0", pj.Tasks(NomPrep).GetField(Champ(pj, "Lumieres")))

        ' Once the erection is linked to the fabrication, re-entering the view lights the drawing.
        pj.Tasks(NomMontage).LinkPredecessors(pj.Tasks(NomFab))
        App().ViewApply("Diagramme de Gantt")
        App().ViewApply("Dessins d'atelier")

        ' Required in 30 days, beyond the warning delay: in progress.
        Assert.Equal("3", pj.Tasks(NomPrep).GetField(Champ(pj, "Lumieres")))
    End Sub

    <Fact>
    Public Sub EntrerDansLesVuesDOctroiEtDAnalyseLogique()
        Dim pj = Chantier()
        Dim octroi = pj.Tasks(NomOctroi)

        App().ViewApply("Octroi de contrat")

        ' The award is due at its early finish plus the free slack down its chain (none here).
        Assert.Equal(CDate(octroi.EarlyFinish), CDate(octroi.GetField(Champ(pj, "SansRetard"))))

        ' The logic-analysis view is made as a copy of the Gantt chart so that it can be applied
        ' by name.
        pj.Views.Copy("Diagramme de Gantt", "Analyse logique")
        App().ViewApply("Analyse logique")
        App().FileSave()
        ' Saving writes the project file, which is loaded here as XML; the GanttBarLinks option's
        ' first value must be "0" after the view is entered.
        Dim liens = XElement.Load(pj.FullName).Element("Options").Elements().Single(Function(o) CStr(o.Attribute("name")) = "GanttBarLinks")
        Assert.Equal("0", CStr(liens.Element("V").Attribute("v")))
    End Sub

    <Fact>
    Public Sub LesHeuresDeLAvertissementRestentCellesDeLActivationQuandLaListeRecoitLeFocus()
        ' The form reads the current project, which must be set before the form is shown and
        ' activated.
        General.ProjetActuel = CycleDeVie.NouveauProjet(Path.Combine(CycleDeVie.Dossier(), "Tour.mpp"))
        Using f As New frmHeures
            f.Show()
            Suivi.Activer(f)
            ' Reads the last sub-item of each list row, so the same values can be compared before
            ' and after the list gets focus.
            Dim options = Function() f.livHeures.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(i.SubItems.Count - 1).Text).ToArray()
            Dim activees = options()

            ' OnEnter is protected, so it is called by reflection to raise Enter as if the list
            ' had received focus.
            GetType(Control).GetMethod("OnEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.livHeures, {EventArgs.Empty})

            Assert.Equal(activees, options())
        End Using
    End Sub

    <Fact>
    Public Sub QuitterUnProjetSuitSaVersionEtDemandeSiLaFinResteSuivie()
        Dim dossier = CycleDeVie.Dossier()
        Dim deux = Path.Combine(dossier, "Deux.mpp"), un = Path.Combine(dossier, "Un.mpp")
        CycleDeVie.NouveauProjet(deux)
        CycleDeVie.NouveauProjet(un)
        ' Opening the second project raises two boxes, answered OK in turn.
        Using d As New Dialogues(Dialogues.Bouton("OK"), Dialogues.Bouton("OK"))
            App().FileOpenEx(deux)
        End Using
        SuivreLaFinDuProjet()
        ' Following the finish shows "Suivre Fin Actif" in the status bar; answering No on the
        ' switch of windows clears it.
        Assert.Equal("Suivre Fin Actif", CStr(App().StatusBar))

        Using d As New Dialogues(Dialogues.Bouton("No", "Non"))
            App().WindowActivate("Un.mpp")
            Assert.Equal({"Désirez-vous suivre la date de fin de ce projet ?"}, d.Messages)
        End Using

        Assert.Equal("", CStr(App().StatusBar))
        ' A debug Macro value is this debug add-in's own version: the ribbon stays on, drawings off.
        Assert.True(Hote.Ruban().Creerexcel.Enabled)
        Assert.False(Hote.Ruban().NouveauDessin.Enabled)
    End Sub
End Class
