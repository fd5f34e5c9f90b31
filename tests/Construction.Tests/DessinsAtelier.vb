Imports System.IO
Imports ClosedXML.Excel
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Construction_2017
Imports ConstructionHost

''' <summary>Shop-drawing jobs (group "Dessins d'atelier", Outils > Calculer Dessins and the award view), from the host.</summary>
Public Class DessinsAtelier

    ''' <summary>A new project from 8 Jan 2024 with four construction tasks; "Étanchéité", above which the procurement goes, is selected.</summary>
    Private Shared Function Chantier() As MSProject.Project
        ' Each pair is a task name and its resource; "Mobilisation" gets no resource, so it stays
        ' unassigned.
        Dim pj = CycleDeVie.NouveauProjet(Path.Combine(CycleDeVie.Dossier(), "Tour.mpp"))
        For Each x In {("Mobilisation", ""), ("Étanchéité", "Calfeutrage"), ("Revêtement de sol", "Céramique"), ("Finition", "Céramique")}
            Dim t = pj.Tasks.Add(x.Item1)
            If x.Item2 <> "" Then t.ResourceNames = x.Item2
        Next
        ' The expected dates in the tests below are computed from this start.
        pj.ProjectStart = #2024-01-08 08:00#
        ' The selection is made after the tasks exist; tests that insert more rows select this
        ' task again before importing.
        App().EditGoTo(pj.Tasks("Étanchéité").ID)
        Return pj
    End Function

    Private Shared Function App() As MSProject.Application
        ' This is the Application that Demarrer handed to the add-in, so tests and the add-in act
        ' on the same host.
        Return Globals.ThisAddIn.Application
    End Function

    ''' <summary>The drawing list (by default a drawing for the caulker with no number, a drawing and a sample for the tiler).</summary>
    Private Shared Function Classeur(pj As MSProject.Project, ParamArray lignes As String()()) As String
        ' The workbook is written next to the project, in the temp folder Chantier made.
        Dim f = Path.Combine(pj.Path, "Dessins.xlsx")
        ' Each default row has ten cells, one for each header column, in the same order.
        If lignes.Length = 0 Then lignes = {
            New String() {"05", "", "Mur rideau", "X", "", "", "Calfeutrage", "10", "Architecte", "20"},
            New String() {"09", "09-A", "Carrelage", "X", "X", "", "Céramique", "5", "Architecte", "15"}}
        Using wb As New XLWorkbook()
            Dim ws = wb.AddWorksheet("Dessins")
            ' The header is split on spaces into ten names and put first, so data row k lands on
            ' worksheet row k + 1. The second data row is therefore row 3.
            lignes = {"Section No Titre Dessin Échantillon Fiche Préparation Jours Approbation Livraison".Split(" "c)}.Concat(lignes).ToArray()
            For i = 0 To lignes.Length - 1
                For j = 0 To lignes(i).Length - 1
                    ' Every value is written as text, durations included.
                    ws.Cell(i + 1, j + 1).SetValue(lignes(i)(j))
                Next
            Next
            wb.SaveAs(f)
        End Using
        Return f
    End Function

    ''' <summary>Importer dessins with this workbook, the awards after "Mobilisation"; then the answers given.</summary>
    Private Shared Function Importer(classeur As String, ParamArray suite As Action(Of Form)()) As Dialogues
        ' Answers in use: "Yes" to the opening question, then the import form, then the answers
        ' passed in suite.
        Dim d As New Dialogues({Dialogues.Bouton("Yes"),
            Dialogues.Formulaire(Of frmImporterDessins)(Sub(f)
                                                            f.txtNomFichier.Text = classeur
                                                            ' Find searches the tree by key at every depth. Key
                                                            ' "1" is task ID 1, which is "Mobilisation" in
                                                            ' Chantier. Single throws unless exactly one node
                                                            ' matches.
                                                            f.TrvActivites.Nodes.Find("1", True).Single().Checked = True
                                                            f.cmdOK.PerformClick()
                                                        End Sub)}.Concat(suite).ToArray())
        ' The Dialogues is returned undisposed, so each caller ends it with Using or Dispose.
        Hote.Ruban().ImporterExcel.PerformClick()
        Return d
    End Function

    ''' <summary>Links each fabrication to the trade's tasks (the first offered, both for the tiler), then the closing message.</summary>
    Private Shared Function Lier() As Action(Of Form)()
        ' BeginInvoke queues the clicks on the form's thread, so they run after this callback
        ' returns instead of inside it.
        Return {Dialogues.Formulaire(Of frmLiensConstruction)(Sub(f) f.BeginInvoke(Sub()
                                                                                  f.cmdSuivant.PerformClick()
                                                                                  ' Item 1 is the second row offered, selected for the
                                                                                  ' second fabrication before the last Suivant.
                                                                                  f.LivSuccesseurs.Items(1).Selected = True
                                                                                  f.cmdSuivant.PerformClick()
                                                                              End Sub)),
                Dialogues.Bouton("OK")}
    End Function

    ''' <summary>The drawings imported and linked to construction.</summary>
    Private Shared Function Relie() As MSProject.Project
        Dim pj = Chantier()
        ' The order is: "Yes", the import form, "Yes" to go on to linking, the linking form, then
        ' the closing "OK".
        Using d = Importer(Classeur(pj), {Dialogues.Bouton("Yes")}.Concat(Lier()).ToArray())
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using
        Return pj
    End Function

    Private Shared Function Lire(pj As MSProject.Project, tache As String, champ As String) As String
        ' The property holds a field number; cast to PjField, it lets GetField read that custom
        ' field as text.
        Return pj.Tasks(tache).GetField(CType(CInt(pj.CustomDocumentProperties(champ).Value), MSProject.PjField))
    End Function

    ''' <summary>Each task as "level name | type section | resources | days | predecessors".</summary>
    Private Shared Function Lignes(pj As MSProject.Project) As String()
        ' Duration is in minutes, so dividing by 480 (an 8-hour day) gives days: 4800 gives 10.
        ' Summary rows leave the days empty, and predecessors are joined with ", ".
        Return pj.Tasks.Cast(Of MSProject.Task)().Select(
            Function(t) $"{t.OutlineLevel} {t.Name} | {Lire(pj, t.Name, "TypeAct")} {Lire(pj, t.Name, "SectionDevis")} | {t.ResourceNames} | " &
                        $"{If(CBool(t.Summary), "", CStr(CDbl(t.Duration) / 480))} | {String.Join(", ", t.PredecessorTasks.Cast(Of MSProject.Task)().Select(Function(p) p.Name))}").ToArray()
    End Function

    Private Shared Function Journal(pj As MSProject.Project) As String
        ' Chantier always saves the project as Tour.mpp, so its journal is TourJournal.txt.
        Return File.ReadAllText(Path.Combine(pj.Path, "TourJournal.txt"))
    End Function

    <Fact>
    Public Sub CreerClasseurEnregistreLaListeVierge()
        Dim pj = Chantier()
        Dim f = Path.Combine(pj.Path, "Liste.xlsx")
        ' The save dialog gets the path, then "OK" closes the confirmation box, whose text is
        ' compared exactly.
        Using d As New Dialogues(Dialogues.Fichier(f), Dialogues.Bouton("OK"))
            Hote.Ruban().Creerexcel.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            Assert.Equal("Le classeur Excel a été créé sous le nom" & f, d.Messages.Single())
        End Using
        Using wb As New XLWorkbook(f)
            Dim ws = wb.Worksheet(1)
            Assert.Equal("Dessins", ws.Name)
            Assert.Equal({"Section du devis", "No du(des) dessin(s)", "Titre", "Dessins d'atelier", "Échantillons", "Fiches techniques",
                          "Responsable Préparation", "Durée de préparation en jours ouvrables", "Responsable Approbation", "Durée livraison en jours ouvrables"},
                         Enumerable.Range(1, 10).Select(Function(c) ws.Cell(1, c).GetString()))
            Dim noms = pj.Resources.Cast(Of MSProject.Resource)().Select(Function(r) r.Name).ToList()
            ' From column 27 on, row 1 holds each resource name once, in current-culture order.
            Assert.Equal(noms.OrderBy(Function(n) n, StringComparer.CurrentCulture), Enumerable.Range(27, noms.Count).Select(Function(c) ws.Cell(1, c).GetString()))
            ' G2 and I400 are under the two "Responsable" columns, at the first data row and far
            ' down the sheet.
            For Each c In {"G2", "I400"}
                Assert.Equal(XLAllowedValues.List, ws.Cell(c).DataValidation.AllowedValues)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CreerClasseurAnnuleSansErreur()
        Chantier()
        ' "Cancel" closes the save dialog, then "OK" answers the cancellation notice.
        Using d As New Dialogues(Dialogues.Bouton("Cancel"), Dialogues.Bouton("OK"))
            Hote.Ruban().Creerexcel.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            Assert.Equal("L'utilisateur a annulé", d.Messages.Single())
        End Using
    End Sub

    ''' <summary>Declining the import, or cancelling its dialog, puts back the automatic calculation and the change checks.</summary>
    <Fact>
    Public Sub ImporterAbandonneRetablitLeCalcul()
        Chantier()
        ' Two runs: answering "No" to the question, or "Yes" and then Annuler on the form. Each
        ' set is parenthesised so it stays one element of the outer array.
        For Each reponses In {({Dialogues.Bouton("No")}),
                              ({Dialogues.Bouton("Yes"), Dialogues.Formulaire(Of frmImporterDessins)(Sub(f) f.cmdAnnuler.PerformClick())})}
            Using d As New Dialogues(reponses)
                Hote.Ruban().ImporterExcel.PerformClick()
                Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            End Using
            ' Both ways of abandoning must leave calculation automatic and the import flag
            ' cleared.
            Assert.Equal(MSProject.PjCalculation.pjAutomatic, App().Calculation)
            Assert.False(Dessins_Atelier.ImportDessins)
        Next
    End Sub

    <Fact>
    Public Sub ImporterCreeLApprovisionnementEtLesDessins()
        Dim pj = Chantier()
        ' "No" skips the linking, and "OK" answers the closing box.
        Using d = Importer(Classeur(pj), Dialogues.Bouton("No"), Dialogues.Bouton("OK"))
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using

        ' Each row reads: level and name, type and section, resource, days, predecessors.
        ' Preparation days come from the workbook (10 and 5). Award and approval days match
        ' DureeOctroi 5 and DureeApprobation 15. Fabrication days come from the Livraison column
        ' (20 and 15). Carrelage has both a drawing and a sample, so the two rows sit under a "3
        ' Carrelage" summary.
        Assert.Equal({
            "1 Mobilisation | 0  |  | 1 | ",
            "1 Approvisionnement | 0  |  |  | ",
            "2 Octroi des sous-contrats | 0  |  |  | ",
            "3 Octroi du sous contrat de Calfeutrage | 4  | Calfeutrage | 5 | Mobilisation",
            "3 Octroi du sous contrat de Céramique | 4  | Céramique | 5 | Mobilisation",
            "2 Préparation des dessins d'atelier | 0  |  |  | ",
            "3 Préparation du dessin Mur rideau | 1 05 | Calfeutrage | 10 | Octroi du sous contrat de Calfeutrage",
            "3 Carrelage | 11 09 |  |  | ",
            "4 Préparation du dessin Carrelage | 1 09 | Céramique | 5 | Octroi du sous contrat de Céramique",
            "4 Préparation de l'échantillon Carrelage | 1 09 | Céramique | 5 | Octroi du sous contrat de Céramique",
            "2 Approbation des dessins d'atelier | 0  |  |  | ",
            "3 Approbation du dessin Mur rideau | 2 05 | Architecte | 15 | Préparation du dessin Mur rideau",
            "3 Approbation du dessin Carrelage | 2 09 | Architecte | 15 | Préparation du dessin Carrelage",
            "3 Approbation de l'échantillon Carrelage | 2 09 | Architecte | 15 | Préparation de l'échantillon Carrelage",
            "2 Fabrication/Livraison | 0  |  |  | ",
            "3 Fabrication/Livraison Mur rideau | 3 05 | Calfeutrage | 20 | Approbation du dessin Mur rideau",
            "3 Fabrication/Livraison Carrelage | 3 09 | Céramique | 15 | Approbation du dessin Carrelage, Approbation de l'échantillon Carrelage",
            "1 Étanchéité | 0  | Calfeutrage | 1 | ",
            "1 Revêtement de sol | 0  | Céramique | 1 | ",
            "1 Finition | 0  | Céramique | 1 | "}, Lignes(pj))
        ' A drawing without a number is numbered in its section.
        Assert.Matches("^05- ?\d+$", Lire(pj, "Préparation du dessin Mur rideau", "NoDessin"))
        ' The fabrication carries the number given to its preparation.
        Assert.Equal(Lire(pj, "Préparation du dessin Mur rideau", "NoDessin"), Lire(pj, "Fabrication/Livraison Mur rideau", "NoDessin"))
        ' A number given in the workbook is kept as written.
        Assert.Equal("09-A", Lire(pj, "Approbation de l'échantillon Carrelage", "NoDessin"))
        Assert.Equal("En Attente", Lire(pj, "Préparation de l'échantillon Carrelage", "EtatDessin"))
        Assert.Equal({True, "5", "15"}, {"Appro", "DureeOctroi", "DureeApprobation"}.Select(Function(p) pj.CustomDocumentProperties(p).Value))
        Assert.Contains(vbTab & "Importe les dessins à partir d'un fichier Excel", Journal(pj))
        Dim r = Hote.Ruban()
        Assert.True({r.LiensConstruction, r.ShowDAView, r.NouveauDessin, r.SupprimerDessin, r.DessinRevise}.All(Function(b) b.Enabled))
    End Sub

    <Fact>
    Public Sub UneLigneIncompleteArreteLImportation()
        Dim pj = Chantier()
        ' The second data row leaves column G, the preparer, empty. It sits on worksheet row 3,
        ' which is the line named in the message.
        Dim f = Classeur(pj, New String() {"05", "", "Mur rideau", "X", "", "", "Calfeutrage", "10", "Architecte", "20"},
                             New String() {"09", "", "Carrelage", "X", "", "", "", "5", "Architecte", "15"})
        Using d = Importer(f, Dialogues.Bouton("OK"))
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            Assert.StartsWith("Il manque le nom du sous-traitant responsable du dessin à la(aux) ligne(s)  3, ", d.Messages.Last())
        End Using
        ' The import stops before inserting anything, so only Chantier's four tasks remain.
        Assert.Equal(4, pj.Tasks.Count)
    End Sub

    <Fact>
    Public Sub LierRelieChaqueFabricationALaConstruction()
        Dim pj = Chantier()
        ' At the import, the linking is suspended at once.
        Dim suspendre = Dialogues.Formulaire(Of frmLiensConstruction)(Sub(f) f.BeginInvoke(Sub() f.cmdTerminer.PerformClick()))
        ' The answers run "Yes", the form, "Yes" to linking, the suspended linking form, then
        ' "Yes". The set is disposed right away without checking that every answer was used.
        Importer(Classeur(pj), Dialogues.Bouton("Yes"), suspendre, Dialogues.Bouton("Yes")).Dispose()
        ' Until the linking is done, the required date stays "NC".
        Assert.Equal("NC", Lire(pj, "Préparation du dessin Mur rideau", "DessinRequis"))

        Using d As New Dialogues(Lier())
            Hote.Ruban().LiensConstruction.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            Assert.Equal("vous avez terminé l'ajout des successeurs ", d.Messages.Single())
        End Using
        ' Predecessors holds an ID as text, which CInt turns back into a task. Each construction
        ' task has a single predecessor, and both tiler tasks point to the Carrelage fabrication.
        Assert.Equal({"Fabrication/Livraison Mur rideau", "Fabrication/Livraison Carrelage", "Fabrication/Livraison Carrelage"},
                     {"Étanchéité", "Revêtement de sol", "Finition"}.Select(Function(t) pj.Tasks(t).Predecessors).Select(Function(p) pj.Tasks(CInt(p)).Name))
        ' Then the drawings are computed.
        Assert.Equal("2024-01-29 17:00", Lire(pj, "Préparation du dessin Mur rideau", "DessinRequis"))
        Assert.Equal("2024-03-04 17:00", Lire(pj, "Préparation de l'échantillon Carrelage", "LivRequise"))
    End Sub

    ''' <summary>Two construction tasks share a name: the one picked in the list is linked.</summary>
    <Fact>
    Public Sub LierRelieLaTacheChoisieParmiLesHomonymes()
        Dim pj = Chantier()
        ' The second "Finition" is added at the end, right after the first one, so seconde.ID - 1
        ' is the first "Finition".
        Dim seconde = pj.Tasks.Add("Finition")
        seconde.ResourceNames = "Céramique"
        ' Étanchéité is selected again so that the procurement is inserted above it, as in
        ' Chantier.
        App().EditGoTo(pj.Tasks("Étanchéité").ID)
        Dim choisir = Dialogues.Formulaire(Of frmLiensConstruction)(Sub(f) f.BeginInvoke(Sub()
                                                                                           f.cmdSuivant.PerformClick()
                                                                                           ' Clearing first leaves only item 2, the third row,
                                                                                           ' selected for the tiler's fabrication.
                                                                                           f.LivSuccesseurs.SelectedItems.Clear()
                                                                                           f.LivSuccesseurs.Items(2).Selected = True
                                                                                           f.cmdSuivant.PerformClick()
                                                                                       End Sub))
        Using d = Importer(Classeur(pj), Dialogues.Bouton("Yes"), choisir, Dialogues.Bouton("OK"))
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using
        Assert.Equal({"Fabrication/Livraison Carrelage"}, seconde.PredecessorTasks.Cast(Of MSProject.Task)().Select(Function(t) t.Name))
        ' The first "Finition" gets no link, so only the task picked in the list is linked.
        Assert.Equal(0, pj.Tasks(seconde.ID - 1).PredecessorTasks.Count)
    End Sub

    ''' <summary>When every construction task already has a successor, linking the last fabrication ends the linking, and so does Liens construction.</summary>
    <Fact>
    Public Sub LierTermineQuandToutesLesTachesOntUnSuccesseur()
        Dim pj = Chantier()
        ' Plans is inserted at Étanchéité's position. Each construction task is then given Plans
        ' as successor, so none is left without one.
        Dim plans = pj.Tasks.Add("Plans", pj.Tasks("Étanchéité").ID)
        For Each t In {"Étanchéité", "Revêtement de sol", "Finition"}
            pj.Tasks(t).LinkSuccessors(plans)
        Next
        ' Plans took Étanchéité's old position, so it is selected again before the import.
        App().EditGoTo(pj.Tasks("Étanchéité").ID)
        Importer(Classeur(pj), Dialogues.Bouton("No"), Dialogues.Bouton("OK")).Dispose()
        ' The Mur rideau fabrication is linked by hand, so only the Carrelage fabrication is left
        ' to link.
        pj.Tasks("Fabrication/Livraison Mur rideau").LinkSuccessors(pj.Tasks("Étanchéité"))
        Using d As New Dialogues(Dialogues.Bouton("OK"), Dialogues.Bouton("OK"))
            ' One "OK" answers the box from the form shown directly, and the other the box from
            ' the ribbon button.
            Using f As New frmLiensConstruction
                f.lblActivite.Text = "Fabrication/Livraison Carrelage"
                f.Show()
                f.cmdSuivant.PerformClick()
            End Using
            Hote.Ruban().LiensConstruction.PerformClick()
            Assert.Equal({"vous avez terminé l'ajout des successeurs ", "vous avez terminé l'ajout des successeurs "}, d.Messages)
        End Using
        ' PredecessorTasks is 1-based, so index 1 is the first predecessor.
        Assert.Equal("Fabrication/Livraison Carrelage", pj.Tasks("Revêtement de sol").PredecessorTasks(1).Name)
    End Sub

    ''' <summary>For an approval, the trade button lists the successors of the preparer's trade that it shows.</summary>
    <Fact>
    Public Sub LierUneApprobationOffreLeMetierDuBouton()
        Dim pj = Chantier()
        Importer(Classeur(pj), Dialogues.Bouton("No"), Dialogues.Bouton("OK")).Dispose()
        Using f As New frmLiensConstruction
            f.lblActivite.Text = "Approbation du dessin Mur rideau"
            f.Show()
            ' For an approval, the button shows the trade of the preparer named in the Calfeutrage
            ' row of the workbook.
            Assert.Equal("Calfeutrage", f.cmdSpecialite.Text)
            f.cmdSpecialite.PerformClick()
            ' SubItems(1) is the second column of the list, where each successor's task name
            ' appears.
            Assert.Equal({"Étanchéité"}, f.LivSuccesseurs.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
        End Using
    End Sub

    <Fact>
    Public Sub AffichageMontreLaVueEtSesFeux()
        Dim pj = Relie()
        ' CurrentDate is set before the view is shown, so the lights are computed from it.
        pj.CurrentDate = #2024-01-10#
        Hote.Ruban().ShowDAView.PerformClick()

        Assert.Equal("Dessins d'atelier", pj.CurrentView)
        ' Drawings due later than the warning delay are in progress.
        For Each t In {"Préparation du dessin Mur rideau", "Préparation du dessin Carrelage", "Préparation de l'échantillon Carrelage"}
            Assert.Equal("3", Lire(pj, t, "Lumieres"))
        Next
    End Sub

    <Fact>
    Public Sub NouveauDessinAjouteSesTachesEtLesRelie()
        Dim pj = Relie()
        ' Only the "fiche" box is checked, so the tasks are named "de la fiche" and no drawing or
        ' sample tasks are added.
        Using d As New Dialogues(Dialogues.Formulaire(Of frmdessins)(Sub(f)
                                                                        f.txtSection.Text = "07"
                                                                        f.txtNoDessin.Text = "07-1"
                                                                        f.txtNomDessin.Text = "Solin"
                                                                        f.cobSpecialite.Text = "Calfeutrage"
                                                                        f.cobApprobation.Text = "Architecte"
                                                                        f.chkFiche.Checked = True
                                                                        f.txtDureePrep.Text = "3"
                                                                        f.txtDureeFab.Text = "4"
                                                                        f.cmdOK.PerformClick()
                                                                    End Sub))
            Hote.Ruban().NouveauDessin.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using

        Dim l = Lignes(pj)
        ' Lignes is 0-based, so the row for task ID n is l(n - 1), and l(ID - 2) is the row just
        ' above that task. The new fiche preparation is the last row before the "Approbation des
        ' dessins d'atelier" summary.
        Assert.Equal("3 Préparation de la fiche Solin | 1 07 | Calfeutrage | 3 | Octroi du sous contrat de Calfeutrage", l(pj.Tasks("Approbation des dessins d'atelier").ID - 2))
        Assert.Equal("3 Approbation de la fiche Solin | 2 07 | Architecte | 15 | Préparation de la fiche Solin", l(pj.Tasks("Fabrication/Livraison").ID - 2))
        Assert.Equal("3 Fabrication/Livraison Solin | 3 07 | Calfeutrage | 4 | Approbation de la fiche Solin", l(pj.Tasks("Étanchéité").ID - 2))
        ' l(ID - 1) is Étanchéité's own row, now with both the old and the new fabrication as
        ' predecessors.
        Assert.Equal("1 Étanchéité | 0  | Calfeutrage | 1 | Fabrication/Livraison Mur rideau, Fabrication/Livraison Solin", l(pj.Tasks("Étanchéité").ID - 1))
        Assert.Equal("07-1", Lire(pj, "Fabrication/Livraison Solin", "NoDessin"))
        ' Needed by the finish of its preparation plus the free slack of its fabrication.
        Assert.Equal("2024-02-20 17:00", Lire(pj, "Préparation de la fiche Solin", "DessinRequis"))
        ' Adding the drawing leaves the shop-drawing view displayed.
        Assert.Equal("Dessins d'atelier", pj.CurrentView)
    End Sub

    ''' <summary>Fills Nouveau dessin with drawing 09-B Plinthe for Céramique, approved by the architect.</summary>
    Private Shared Sub Plinthe(f As frmdessins)
        f.txtSection.Text = "09"
        f.txtNoDessin.Text = "09-B"
        f.txtNomDessin.Text = "Plinthe"
        f.cobSpecialite.Text = "Céramique"
        f.cobApprobation.Text = "Architecte"
        ' Only the drawing box is checked, so one preparation, approval and fabrication are
        ' expected.
        f.chkDessin.Checked = True
        f.txtDureePrep.Text = "3"
        f.txtDureeFab.Text = "4"
    End Sub

    ''' <summary>Two construction tasks share a name: the new drawing is linked to the one picked in the list.</summary>
    <Fact>
    Public Sub NouveauDessinRelieLaTacheChoisieParmiLesHomonymes()
        Dim pj = Relie()
        Dim seconde = pj.Tasks.Add("Finition")
        seconde.ResourceNames = "Céramique"
        Using d As New Dialogues(Dialogues.Formulaire(Of frmdessins)(Sub(f)
                                                                        Plinthe(f)
                                                                        f.livActivites.SelectedItems.Clear()
                                                                        ' Item 2, the third row, is taken alone after the
                                                                        ' default selection is cleared.
                                                                        f.livActivites.Items(2).Selected = True
                                                                        f.cmdOK.PerformClick()
                                                                    End Sub))
            Hote.Ruban().NouveauDessin.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using
        Assert.Equal({"Fabrication/Livraison Plinthe"}, seconde.PredecessorTasks.Cast(Of MSProject.Task)().Select(Function(t) t.Name))
        ' The first "Finition", just above seconde, is left without the new fabrication.
        Assert.DoesNotContain("Fabrication/Livraison Plinthe", pj.Tasks(seconde.ID - 1).PredecessorTasks.Cast(Of MSProject.Task)().Select(Function(t) t.Name))
    End Sub

    ''' <summary>A task checked in the tree after Tous is the one linked, though the new drawing's rows move the IDs.</summary>
    <Fact>
    Public Sub NouveauDessinRelieLaTacheCocheeDansTous()
        Dim pj = Relie()
        ' The task object is kept so that the check below still finds it after the new rows shift
        ' the IDs. Its ID is read before the drawing is added.
        Dim finition = pj.Tasks("Finition")
        Using d As New Dialogues(Dialogues.Formulaire(Of frmdessins)(Sub(f)
                                                                        Plinthe(f)
                                                                        f.cmdTous.PerformClick()
                                                                        ' The node key is the task ID as it was before the
                                                                        ' new rows were inserted.
                                                                        f.TrvActivites.Nodes.Find(CStr(finition.ID), True).Single().Checked = True
                                                                        f.cmdOK.PerformClick()
                                                                    End Sub))
            Hote.Ruban().NouveauDessin.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using
        Assert.Contains("Fabrication/Livraison Plinthe", finition.PredecessorTasks.Cast(Of MSProject.Task)().Select(Function(t) t.Name))
    End Sub

    <Fact>
    Public Sub SupprimerDessinRetireSesTaches()
        Dim pj = Relie()
        Dim avant = Lignes(pj).Length
        ' The preparation row is selected, the only kind of row the deletion accepts.
        App().EditGoTo(pj.Tasks("Préparation du dessin Mur rideau").ID)
        Using d As New Dialogues(Dialogues.Bouton("Yes"))
            Hote.Ruban().SupprimerDessin.PerformClick()
            Assert.Equal("Désirez-vous supprimer le dessin Préparation du dessin Mur rideau", d.Messages.Single())
        End Using

        ' Mur rideau had only a drawing, so its preparation, approval and fabrication go, and no
        ' summary row.
        Assert.Equal(avant - 3, pj.Tasks.Count)
        Assert.DoesNotContain(pj.Tasks.Cast(Of MSProject.Task)(), Function(t) t.Name.EndsWith("Mur rideau"))
        ' Finition's predecessor field now holds a single ID: the Carrelage fabrication's.
        Assert.Equal("Fabrication/Livraison Carrelage", pj.Tasks(CInt(pj.Tasks("Finition").Predecessors)).Name)
        For Each t In {"Fabrication/Livraison Mur rideau", "Approbation du dessin Mur rideau", "Préparation du dessin Mur rideau"}
            ' Each deleted task leaves a journal line with its name, an empty column and
            ' "Supprimée".
            Assert.Contains(vbTab & t & vbTab & vbTab & "Supprimée", Journal(pj))
        Next
    End Sub

    <Fact>
    Public Sub SupprimerDessinRefuseUneMauvaiseSelection()
        Dim pj = Relie()
        Dim avant = pj.Tasks.Count
        Using d As New Dialogues(Dialogues.Bouton("OK"), Dialogues.Bouton("OK"))
            ' Height 2 selects two rows, which gives the first refusal. The approval row then
            ' gives the second.
            App().SelectTaskField(pj.Tasks("Préparation du dessin Mur rideau").ID, "Nom", False, Height:=2)
            Hote.Ruban().SupprimerDessin.PerformClick()
            App().EditGoTo(pj.Tasks("Approbation du dessin Mur rideau").ID)
            Hote.Ruban().SupprimerDessin.PerformClick()
            Assert.Equal({"Vous ne pouvez supprimer qu'un seul dessin, fiche ou échantillon à la fois.",
                          "Pour supprimer un dessin vous devez choisir une activité de préparation de dessin."}, d.Messages)
        End Using
        Assert.Equal(avant, pj.Tasks.Count)
        ' The user's edits are journaled again.
        pj.Tasks("Finition").Duration = "2j"
        Assert.Contains(vbTab & "Finition" & vbTab & "Duration" & vbTab & "2j", Journal(pj))
    End Sub

    <Fact>
    Public Sub DessinReviseInsereLaRevision()
        Dim pj = Relie()
        Hote.Ruban().ShowDAView.PerformClick()
        ' The drawing came back to be resubmitted, and was returned to the subcontractor.
        Dim prep = pj.Tasks("Préparation du dessin Mur rideau")
        prep.SetField(CType(CInt(pj.CustomDocumentProperties("EtatDessin").Value), MSProject.PjField), "Resoumettre")
        ' Setting RetourST raises a box, answered with "Cancel".
        Using d As New Dialogues(Dialogues.Bouton("Cancel"))
            prep.SetField(CType(CInt(pj.CustomDocumentProperties("RetourST").Value), MSProject.PjField), "2024-02-20 08:00")
        End Using
        App().EditGoTo(prep.ID)
        ' The revision makes the drawing critical; the user goes on.
        Using d As New Dialogues(Dialogues.Formulaire(Of frmRevision)(Sub(f) f.BeginInvoke(Sub() f.cmdOK.PerformClick())), Dialogues.Bouton("No"))
            Hote.Ruban().DessinRevise.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using

        Dim l = Lignes(pj)
        ' Because l is 0-based, l(prep.ID) is the row just below the preparation. The revision is
        ' inserted there and depends on both the original preparation and its approval.
        Assert.Equal("3 Préparation du dessin Mur rideau Rev.1 | 1 05 | Calfeutrage | 10 | Préparation du dessin Mur rideau, Approbation du dessin Mur rideau", l(prep.ID))
        Dim appro = pj.Tasks("Approbation du dessin Mur rideau")
        Assert.Equal("3 Approbation du dessin Mur rideau Rev.1 | 2 05 | Architecte | 15 | Préparation du dessin Mur rideau Rev.1", l(appro.ID))
        ' appro.ID + 1 is the approval revision, and its only successor is the fabrication.
        Assert.Equal({"Fabrication/Livraison Mur rideau"}, pj.Tasks(appro.ID + 1).SuccessorTasks.Cast(Of MSProject.Task)().Select(Function(t) t.Name))
        Dim rev = pj.Tasks(prep.ID + 1)
        ' The revision starts on the RetourST date set above.
        Assert.Equal(#2024-02-20 08:00#, rev.ActualStart)
        Assert.Equal(Lire(pj, "Préparation du dessin Mur rideau", "NoDessin"), Lire(pj, rev.Name, "NoDessin"))
        ' ARecevoirArch is the approval revision's finish, written in the same format Lire
        ' returns.
        Assert.Equal(CDate(pj.Tasks(appro.ID + 1).Finish).ToString("yyyy-MM-dd HH:mm"), Lire(pj, rev.Name, "ARecevoirArch"))
    End Sub

    <Fact>
    Public Sub CalculerDessinsReporteLesDatesEtFixeLesFeux()
        Dim pj = Relie()
        ' The sample was prepared, approved and is being made.
        Hote.Ruban().ShowDAView.PerformClick()
        pj.Tasks("Préparation de l'échantillon Carrelage").ActualFinish = #2024-01-19 17:00#
        pj.Tasks("Approbation de l'échantillon Carrelage").ActualStart = #2024-01-22 08:00#
        pj.Tasks("Approbation de l'échantillon Carrelage").ActualFinish = #2024-02-02 17:00#
        pj.Tasks("Fabrication/Livraison Carrelage").ActualStart = #2024-02-05 08:00#
        pj.CurrentDate = #2024-01-24#
        Hote.Ruban().RecalcDA.PerformClick()

        Dim echantillon = "Préparation de l'échantillon Carrelage"
        ' The sample's preparation row takes, in order, the approval's actual start, its actual
        ' finish, and the fabrication's actual start.
        Assert.Equal({"2024-01-22 08:00", "2024-02-02 17:00", "2024-02-05 08:00"}, {"SoumisArch", "RecuArch", "RetourST"}.Select(Function(c) Lire(pj, echantillon, c)))
        ' Approved; the tiler's drawing is late, the caulker's due within the warning delay.
        Assert.Equal("4", Lire(pj, echantillon, "Lumieres"))
        Assert.Equal("1", Lire(pj, "Préparation du dessin Carrelage", "Lumieres"))
        Assert.Equal("2", Lire(pj, "Préparation du dessin Mur rideau", "Lumieres"))
    End Sub

    ''' <summary>Initialiser les dates writes the fabrication's slack and duration in days, as Calculer Dessins does; an incomplete chain stops it and leaves the change checks on.</summary>
    <Fact>
    Public Sub InitialiserLesDatesDonneLesJours()
        Dim pj = Relie()
        ' Étanchéité now leads to Revêtement de sol, but the chain stops there. The procurement is
        ' therefore not fully connected, and the run stops at its check.
        pj.Tasks("Étanchéité").LinkSuccessors(pj.Tasks("Revêtement de sol"))
        Using d As New Dialogues(Dialogues.Bouton("OK"))
            Dessins_Atelier.Initialiser_Dates_Preparation()
            Assert.StartsWith("Les activités d'approvisionnement ne sont pas toutes connectées", d.Messages.Single())
        End Using
        ' The stopped run still clears the copy flag and puts calculation back to automatic.
        Assert.False(Dessins_Atelier.CopieEnCours)
        Assert.Equal(MSProject.PjCalculation.pjAutomatic, App().Calculation)

        pj.Tasks("Revêtement de sol").LinkSuccessors(pj.Tasks("Finition"))
        ' With the chain running on to a final "Réception" task, the second run completes.
        pj.Tasks("Finition").LinkSuccessors(pj.Tasks.Add("Réception"))
        Dessins_Atelier.Initialiser_Dates_Preparation()
        Dim fab = pj.Tasks("Fabrication/Livraison Mur rideau")
        ' DureeFab is the 20 days from the workbook's Livraison column for Mur rideau.
        Assert.Equal(20.0, CDbl(Lire(pj, "Préparation du dessin Mur rideau", "DureeFab")))
        ' MargeFab is the fabrication's total slack in minutes divided by 480, that is, in 8-hour
        ' days.
        Assert.Equal(CDbl(fab.TotalSlack) / 480, CDbl(Lire(pj, "Préparation du dessin Mur rideau", "MargeFab")))
    End Sub

    <Fact>
    Public Sub LaVueOctroiDonneLesDatesSansRetard()
        Dim pj = Relie()
        ' The tiler's work cannot start before 18 March: its fabrication has 9 days of free slack.
        pj.Tasks("Revêtement de sol").Start = #2024-03-18 08:00#
        pj.Tasks("Finition").Start = #2024-03-18 08:00#
        ' Applying the view fills SansRetard for the award rows, which are read right after.
        App().ViewApply("Octroi de contrat")

        Assert.Equal("2024-01-15 17:00", Lire(pj, "Octroi du sous contrat de Calfeutrage", "SansRetard"))
        Assert.Equal("2024-01-26 17:00", Lire(pj, "Octroi du sous contrat de Céramique", "SansRetard"))
    End Sub
End Class
