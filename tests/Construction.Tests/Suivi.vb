Imports System.IO
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Construction_2017
Imports ConstructionHost

''' <summary>Follow-up jobs (group SUIVI), each from its ribbon button on a saved construction schedule.</summary>
Public Class Suivi

    ''' <summary>A new project with three construction tasks, two for one subcontractor and one for another, saved.</summary>
    Friend Shared Function Chantier() As MSProject.Project
        Dim pj = CycleDeVie.NouveauProjet(Path.Combine(CycleDeVie.Dossier(), "Tour.mpp"))
        ' Takes the first two resources of group "ES"; index 0 gets Coffrage and Bétonnage, index
        ' 1 gets Électricité, so one subcontractor has two tasks and the other one. With fewer
        ' than two such resources, es(1) fails when Électricité is assigned.
        Dim es = pj.Resources.Cast(Of MSProject.Resource)().Where(Function(r) r.Group = "ES").Take(2).ToList()
        For Each x In {("Coffrage", 0), ("Bétonnage", 0), ("Électricité", 1)}
            Dim t = pj.Tasks.Add(x.Item1)
            t.Assignments.Add(ResourceID:=es(x.Item2).ID)
        Next
        ' Saving gives the project a folder, and later tests build paths from pj.Path
        ' (Echeancier_Reference, TourProprio.mpp).
        Globals.ThisAddIn.Application.FileSave()
        Return pj
    End Function

    ''' <summary>Raises Activated, as the window manager does when the dialog gets the focus (Xvfb has none).</summary>
    Friend Shared Sub Activer(f As Form)
        ' OnActivated is Protected, so it is reached by reflection with the NonPublic and Instance
        ' flags. Invoking it raises the form's Activated event with empty arguments.
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The field number is stored as a custom document property under nom (e.g. "MailST",
    ''' "TypeAct", "LivRequise"). Its value is converted to Integer and cast to PjField, so the same
    ''' field can be found whatever number the project gave it.
    ''' </summary>
    Private Shared Function Champ(pj As MSProject.Project, nom As String) As MSProject.PjField
        Return CType(CInt(pj.CustomDocumentProperties(nom).Value), MSProject.PjField)
    End Function

    ''' <summary>Types the subcontractor's e-mail in its row of the view Ressources octroyées, in the host's window, as a user does.</summary>
    Private Shared Sub InscrireCourriel(pj As MSProject.Project, r As MSProject.Resource, adresse As String)
        Using fenetre As New FenetrePrincipale(Globals.ThisAddIn.Application, Hote.Ruban())
            fenetre.Show()
            ' LINQ Single fails unless exactly one top-level menu item has this text, so a renamed
            ' or duplicated menu stops the test here.
            Dim affichage = fenetre.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().Single(Function(m) m.Text = "Affichage")
            affichage.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = Langues.vueRessourcesOctroyees).PerformClick()
            Dim grille = fenetre.Controls.OfType(Of DataGridView)().Single()
            ' The row is matched by comparing its first cell, as text, with the resource ID as
            ' text.
            Dim ligne = grille.Rows.Cast(Of DataGridViewRow)().Single(Function(l) CStr(l.Cells(0).Value) = CStr(r.ID))
            ' The column is the one whose Tag equals the MailST field number. CInt is applied to
            ' each column's Tag in turn, so the Tags must convert to Integer.
            ligne.Cells(grille.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) CInt(c.Tag) = Champ(pj, "MailST")).Index).Value = adresse
            ' Lets queued window messages run before the Using block disposes the window.
            Application.DoEvents()
        End Using
    End Sub

    ''' <summary>
    ''' Transmettre to every subcontractor: the e-mail text (texte, or the one shown when Nothing), then
    ''' OK on each of the messages that follow, then reads the lists of sent and not sent.
    ''' </summary>
    Private Shared Function Transmettre(texte As String, messages As Integer) As (Envoyes As String(), NonEnvoyes As String())
        ' Set only inside the frmEnvoie handler: index 0 holds the sent names, index 1 the
        ' not-sent names.
        Dim lus As String()() = Nothing
        ' Handlers are listed in the order the dialogs are expected to appear: text of the e-mail,
        ' choice of subcontractors, the OK boxes, then the report.
        Dim reponses As New List(Of Action(Of Form)) From {
            Dialogues.Formulaire(Of frmTexteCourriel)(Sub(f)
                                                          Activer(f)
                                                          ' With texte Nothing, the text already in the box is
                                                          ' sent unchanged.
                                                          If texte IsNot Nothing Then f.rtbTexteCourriel.Text = texte
                                                          f.cmbOK.PerformClick()
                                                      End Sub),
            Dialogues.Formulaire(Of FrmChoixST)(Sub(f)
                                                    f.cmbTousES.PerformClick()
                                                    f.cmbOK.PerformClick()
                                                End Sub)}
        ' One "OK" answer per expected message box: the successful send passes 1, the failing send
        ' passes 2.
        reponses.AddRange(Enumerable.Repeat(Dialogues.Bouton("OK"), messages))
        reponses.Add(Dialogues.Formulaire(Of frmEnvoie)(Sub(f)
                                                            lus = {f.lstEnvoye.Items.Cast(Of String)().ToArray(), f.lstNonEnvoye.Items.Cast(Of String)().ToArray()}
                                                            f.cmdOK.PerformClick()
                                                        End Sub))
        Using d As New Dialogues(reponses.ToArray())
            ' The dialogs are answered by the Dialogues handlers while this click runs.
            Hote.Ruban().Courriel.PerformClick()
            ' On failure, the messages seen are joined with " | " so the assertion text shows what
            ' appeared.
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using
        Return (lus(0), lus(1))
    End Function

    <Fact>
    Public Sub TransmettreEnvoieLEcheancierDeChaqueSousTraitantAvecAdresse()
        Dim outbox = CycleDeVie.Dossier()
        ' The outbox location comes from this environment variable, so it is set before the send.
        Environment.SetEnvironmentVariable("CONSTRUCTION_OUTBOX", outbox)
        Dim pj = Chantier()
        ' Project collections are 1-based. avec is the resource on Coffrage and Bétonnage and gets
        ' an address; sans is the one on Électricité and gets none.
        Dim avec = pj.Tasks("Coffrage").Resources(1), sans = pj.Tasks("Électricité").Resources(1)
        InscrireCourriel(pj, avec, "coffreur@example.com")
        Dim envoi = Transmettre("Voici votre échéancier.", 1)

        Assert.Equal({avec.Name}, envoi.Envoyes)
        Assert.Equal(1, envoi.NonEnvoyes.Length)
        ' The not-sent entry begins with the name followed by a space, so text follows the name.
        Assert.StartsWith(sans.Name & " ", envoi.NonEnvoyes(0))
        ' The schedule is written under Echeancier_Reference in the project folder, named after
        ' the resource with ".PDF", and is read back as text.
        Dim pdf = Path.Combine(pj.Path, "Echeancier_Reference", avec.Name & ".PDF")
        Dim listing = File.ReadAllText(pdf)
        ' The listing holds both tasks of avec but not Électricité, which belongs to sans.
        Assert.Contains("Header Center: Échéancier du sous-traitant en " & avec.Name, listing)
        Assert.Contains("Coffrage", listing)
        Assert.Contains("Bétonnage", listing)
        Assert.DoesNotContain("Électricité", listing)
        ' Single requires exactly one message file: only one subcontractor has an address.
        Dim message = Directory.GetFiles(outbox, "*.txt").Single()
        Dim texte = File.ReadAllText(message)
        Assert.Contains("To: coffreur@example.com", texte)
        Assert.Contains("Voici votre échéancier.", texte)
        ' The attachment sits in a folder named after the message file without its extension; for
        ' example outbox\m.txt goes with outbox\m\<name>.PDF.
        Assert.True(File.Exists(Path.Combine(Path.ChangeExtension(message, Nothing), avec.Name & ".PDF")))
    End Sub

    <Fact>
    Public Sub TransmettreListeNonEnvoyeUnCourrielQuiNaPuPartir()
        Dim outbox = Path.Combine(CycleDeVie.Dossier(), "Outbox")
        ' An empty file is created at the outbox path, so that path names a file rather than a
        ' folder. The test expects the send to fail there.
        File.WriteAllText(outbox, "")
        Environment.SetEnvironmentVariable("CONSTRUCTION_OUTBOX", outbox)
        Dim pj = Chantier()
        Dim avec = pj.Tasks("Coffrage").Resources(1)
        InscrireCourriel(pj, avec, "coffreur@example.com")
        ' Nothing keeps the shown text. Two OK boxes are expected here, against one in the
        ' successful case.
        Dim envoi = Transmettre(Nothing, 2)

        Assert.Empty(envoi.Envoyes)
        ' The collection overload of Assert.Contains needs an entry exactly equal to the name.
        Assert.Contains(avec.Name, envoi.NonEnvoyes)
    End Sub

    <Fact>
    Public Sub TransmettreFermeParLaCaseDeFermetureNEnvoieRien()
        Dim outbox = CycleDeVie.Dossier()
        Environment.SetEnvironmentVariable("CONSTRUCTION_OUTBOX", outbox)
        Dim pj = Chantier()
        InscrireCourriel(pj, pj.Tasks("Coffrage").Resources(1), "coffreur@example.com")
        ' The close box on the text, then on the choice of subcontractors.
        Dim texteOK = Dialogues.Formulaire(Of frmTexteCourriel)(Sub(f)
                                                                   Activer(f)
                                                                   f.cmbOK.PerformClick()
                                                               End Sub)
        ' First run: close box on the text dialog. Second run: OK on the text, then all ES checked
        ' and the choice form closed. Both runs must end without a message.
        For Each reponses In {({Dialogues.Formulaire(Of frmTexteCourriel)(Sub(f)
                                                                             Activer(f)
                                                                             f.Close()
                                                                         End Sub)}),
                              ({texteOK, Dialogues.Formulaire(Of FrmChoixST)(Sub(f)
                                                                                 f.cmbTousES.PerformClick()
                                                                                 f.Close()
                                                                             End Sub)})}
            Using d As New Dialogues(reponses)
                Hote.Ruban().Courriel.PerformClick()
                Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            End Using
        Next

        ' Neither run may leave a message file in the outbox.
        Assert.Empty(Directory.GetFiles(outbox, "*.txt"))
    End Sub

    ''' <summary>What the current view shows, as the host prints it.</summary>
    Private Shared Function Vue() As String
        Dim fichier = Path.Combine(CycleDeVie.Dossier(), "vue.txt")
        ' The current view is exported to vue.txt in the test folder; each call overwrites the
        ' previous export.
        Globals.ThisAddIn.Application.DocumentExport(fichier)
        Return File.ReadAllText(fichier)
    End Function

    Friend Shared Function DateDEtat() As Action(Of Form)
        ' Accepts the proposed status date as is. It is shared by the three-week plan and site
        ' report tests.
        Return Dialogues.Formulaire(Of frmDateDetat)(Sub(f)
                                                        Activer(f)
                                                        f.cmbOK.PerformClick()
                                                    End Sub)
    End Function

    <Fact>
    Public Sub PlanTroisSemainesMontreLesTachesNonTermineesDeLaFenetre()
        Dim pj = Chantier()
        ' A start 60 days ahead falls outside the three-week window.
        pj.Tasks("Électricité").Start = Date.Today.AddDays(60)
        ' An actual finish of today marks Bétonnage as completed, leaving only Coffrage to be
        ' shown.
        pj.Tasks("Bétonnage").ActualFinish = Date.Today
        Using d As New Dialogues(DateDEtat())
            Hote.Ruban().PlCourtTerme.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using

        Assert.Equal("Plan court terme", pj.CurrentView)
        Dim montre = Vue()
        Assert.Contains("Coffrage", montre)
        Assert.DoesNotContain("Bétonnage", montre)
        Assert.DoesNotContain("Électricité", montre)
    End Sub

    <Fact>
    Public Sub RapportDeChantierMontreLesTachesDeLaFenetre()
        Dim pj = Chantier()
        Using d As New Dialogues(DateDEtat())
            Hote.Ruban().Rapport.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using

        Assert.Equal("AutoRapport de chantier", pj.CurrentView)
        Assert.Contains("Électricité", Vue())
    End Sub

    <Fact>
    Public Sub RapportDeChantierMontreLesValeursReelles()
        Dim pj = Chantier()
        Dim t = pj.Tasks("Électricité")
        ' The required delivery date is written as a short date string, five days ahead.
        t.SetField(Champ(pj, "LivRequise"), Date.Today.AddDays(5).ToShortDateString())
        Using d As New Dialogues(DateDEtat())
            Hote.Ruban().Rapport.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using

        ' Splits on either CRLF or LF, whichever the export uses.
        Dim lignes = Vue().Split({vbCrLf, vbLf}, StringSplitOptions.None)
        ' The header row is the first line containing the strADebute title; its tab-separated
        ' cells give each column's position.
        Dim titres = lignes.First(Function(l) l.Contains(Langues.strADebute)).Split(CChar(vbTab))
        Dim valeurs = lignes.First(Function(l) l.Contains("Électricité")).Split(CChar(vbTab))
        ' Each column title is paired with the task field its value must equal; strLivreLe is
        ' checked against the actual finish.
        For Each c As (Titre As String, Champ As MSProject.PjField) In {(Langues.strADebute, MSProject.PjField.pjTaskActualStart), (Langues.strTermineLe, MSProject.PjField.pjTaskActualFinish),
                       (Langues.strADure, MSProject.PjField.pjTaskActualDuration), (Langues.strLivreLe, MSProject.PjField.pjTaskActualFinish)}
            ' The column index comes from the header row. For example, if strADebute is cell 3,
            ' valeurs(3) must equal GetField(pjTaskActualStart).
            Assert.Equal(t.GetField(c.Champ), valeurs(Array.IndexOf(titres, c.Titre)))
        Next
    End Sub

    Private Shared Sub Cocher(arbre As TreeView, tache As String)
        ' Only the children of the first root node are searched, and the first node whose text
        ' matches gets checked.
        arbre.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = tache).Checked = True
    End Sub

    <Fact>
    Public Sub InscrireDITAjouteLaDemandeSousLeSommaireDIT()
        Dim pj = Chantier()
        ' The change order is registered first, so the summary "Demandes de changement" already
        ' exists when the DIT requests are added.
        InscrireODC()
        Dim proposes As New List(Of String)
        For Each no In {1, 2}
            Using d As New Dialogues(Dialogues.Formulaire(Of frmDIT)(Sub(f)
                                                                        ' The number the form proposes is recorded before it
                                                                        ' is overwritten; the test expects "1", then "2".
                                                                        proposes.Add(f.txtDITNo.Text.Trim())
                                                                        f.txtDITNo.Text = CStr(no)
                                                                        f.txtDescription.Text = "Détail " & no
                                                                        f.cobCons.Text = "Architecte"
                                                                        Cocher(f.TrvActivites, "Coffrage")
                                                                        f.cmbOK.PerformClick()
                                                                    End Sub))
                Hote.Ruban().InscrireDIT.PerformClick()
                Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            End Using
        Next

        ' The first one creates the DIT summary before the change orders, the second goes under it.
        Assert.Equal({"1", "2"}, proposes)
        ' Range(4, 4) gives tasks 4 to 7: the QRT summary, the two requests, then the change-order
        ' summary pushed after them.
        Assert.Equal({"QRT", "QRT No 1 Détail 1", "QRT No 2 Détail 2", "Demandes de changement"}, Enumerable.Range(4, 4).Select(Function(i) pj.Tasks(i).Name))
        ' The summary is at outline level 1 and each request at level 2.
        Assert.Equal({1, 2, 2}, Enumerable.Range(4, 3).Select(Function(i) CInt(pj.Tasks(i).OutlineLevel)))
        ' DIT tasks carry TypeAct "5", whereas change-order tasks carry "6".
        Assert.All(Enumerable.Range(4, 3), Sub(i) Assert.Equal("5", pj.Tasks(i).GetField(Champ(pj, "TypeAct"))))
        Dim dit = pj.Tasks("QRT No 2 Détail 2")
        Assert.Equal("Architecte", dit.ResourceNames)
        ' The request is linked as a predecessor of the checked task, Coffrage.
        Assert.Equal("Coffrage", dit.SuccessorTasks(1).Name)
        ' The request's actual start is today at 8:00.
        Assert.Equal(Date.Today.AddHours(8), CDate(dit.ActualStart))
        Assert.Equal("QRT", pj.CurrentView)
    End Sub

    ''' <summary>Inscrire ODC: change order 7, which Bétonnage waits for.</summary>
    Private Shared Sub InscrireODC()
        Using d As New Dialogues(Dialogues.Formulaire(Of frmODC)(Sub(f)
                                                                    f.txtNoAvis.Text = "7"
                                                                    f.txtDescription.Text = "Porte ajoutée"
                                                                    ' Bétonnage is checked, so the last step of the
                                                                    ' change-order chain precedes it.
                                                                    Cocher(f.TrvActivites, "Bétonnage")
                                                                    f.cmbOK.PerformClick()
                                                                End Sub))
            Hote.Ruban().InscrireDODC.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using
    End Sub

    <Fact>
    Public Sub InscrireODCAjouteLaDemandeDeChangementEtSaChaine()
        Dim pj = Chantier()
        InscrireODC()

        Dim typeAct = Champ(pj, "TypeAct")
        ' Range(Count - 6, 7) gives the last seven tasks; for example, with Count = 10 it gives 4
        ' to 10.
        Dim ajoutees = Enumerable.Range(pj.Tasks.Count - 6, 7).Select(Function(i) pj.Tasks(i)).ToList()
        ' The summary is at level 1, the change order at level 2, and its five steps at level 3.
        Assert.Equal({1, 2, 3, 3, 3, 3, 3}, ajoutees.Select(Function(t) CInt(t.OutlineLevel)))
        Assert.All(ajoutees, Sub(t) Assert.Equal("6", t.GetField(typeAct)))
        Assert.Equal("Demandes de changement", ajoutees(0).Name)
        Assert.Equal("Demande de changement No. 7 Porte ajoutée", ajoutees(1).Name)
        Assert.Equal({"Architecte", "Entrepreneur général", "Architecte", "Client", "Entrepreneur général"}, ajoutees.Skip(2).Select(Function(t) t.ResourceNames))
        For i = 3 To 6
            ' Each step's first predecessor is the task just before it, so the five steps form one
            ' chain under the change order.
            Assert.Equal(ajoutees(i - 1).Name, ajoutees(i).PredecessorTasks(1).Name)
        Next
        ' The first step's actual finish is today at 17:00.
        Assert.Equal(Date.Today.AddHours(17), CDate(ajoutees(2).ActualFinish))
        Assert.Equal("Bétonnage", ajoutees(6).SuccessorTasks(1).Name)
        Assert.Equal("ODC", pj.CurrentView)
    End Sub

    <Fact>
    Public Sub InscrireODCAnnuleLaisseLeCalculAutomatique()
        Dim pj = Chantier()
        Dim taches = pj.Tasks.Count
        ' Annuler, then the title-bar close box.
        For Each fermer As Action(Of frmODC) In {Sub(f As frmODC) f.cmbAnnuler.PerformClick(), Sub(f As frmODC) f.Close()}
            Using d As New Dialogues(Dialogues.Formulaire(fermer))
                Hote.Ruban().InscrireDODC.PerformClick()
                Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            End Using

            ' After either dismissal, calculation must be automatic and no task may have been
            ' added.
            Assert.Equal(MSProject.PjCalculation.pjAutomatic, Globals.ThisAddIn.Application.Calculation)
            Assert.Equal(taches, pj.Tasks.Count)
        Next
    End Sub

    <Fact>
    Public Sub CopieProprietaireEnregistreUneCopieSansNotes()
        Dim pj = Chantier()
        pj.Tasks("Coffrage").Notes = "Prix négocié"
        ' Both a task note and a resource note are set and saved, so the copy can be checked for
        ' the absence of each.
        pj.Tasks("Coffrage").Resources(1).Notes = "Contact privé"
        Globals.ThisAddIn.Application.FileSave()
        ' Answers the password dialog, then OK on three message boxes.
        Using d As New Dialogues(Dialogues.Formulaire(Of frmMotDePasse)(Sub(f)
                                                                           f.TxtMotDePasse.Text = "secret"
                                                                           f.cmbOK.PerformClick()
                                                                       End Sub),
                                 Dialogues.Bouton("OK"), Dialogues.Bouton("OK"), Dialogues.Bouton("OK"))
            Hote.Ruban().ProjetProprio.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            ' One of the messages reports the copy's full path, TourProprio.mpp in the project
            ' folder.
            Assert.Contains("Le Fichier a été sauvegardé sous le nom : " & Path.Combine(pj.Path, "TourProprio.mpp"), d.Messages)
        End Using

        Dim app = Globals.ThisAddIn.Application
        ' The original stays active and is the only open project, so the copy is not left open.
        Assert.Equal(Path.Combine(pj.Path, "Tour.mpp"), app.ActiveProject.FullName)
        Assert.Equal(1, app.Projects.Count)
        ' The original keeps its notes; only the copy loses them.
        Assert.Equal("Prix négocié", app.ActiveProject.Tasks("Coffrage").Notes)
        ' The copy is read as text: neither note may appear, and the password must be stored as
        ' the WriteResPassword value.
        Dim copie = File.ReadAllText(Path.Combine(pj.Path, "TourProprio.mpp"))
        Assert.DoesNotContain("Prix négocié", copie)
        Assert.DoesNotContain("Contact privé", copie)
        Assert.Contains("""WriteResPassword"" t=""s"" v=""secret""", copie)
    End Sub
End Class
