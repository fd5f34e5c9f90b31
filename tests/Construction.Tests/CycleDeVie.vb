Imports System.IO
Imports System.Xml.Linq
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Construction_2017
Imports ConstructionHost

''' <summary>Life-cycle jobs: new project, opened project, saves and the journal, reset, stakeholders.</summary>
Public Class CycleDeVie

    ''' <summary>
    ''' Each call makes a new folder under the temp path, named by a GUID in "N" format (32 hex
    ''' digits, no hyphens). Tests can therefore all use names like Tour.mpp without sharing a file
    ''' or a journal. CreateDirectory does nothing if the folder already exists.
    ''' </summary>
    Friend Shared Function Dossier() As String
        Dim d = Path.Combine(Path.GetTempPath(), "construction-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>File > New with the add-in loaded, answering the language, the working hours and Save As.</summary>
    Friend Shared Function NouveauProjet(fichier As String, Optional langue As String = "Français", Optional culture As String = "fr-CA") As MSProject.Project
        ' The culture is set and the add-in loaded before the answers are armed, so the forms the
        ' add-in raises use this culture.
        Dim app = Demarrage.Demarrer(culture)
        ' The answers are armed before NewProjectFile, since the language form, the working-hours
        ' form and the Save As dialog all open during that call.
        Using d As New Dialogues(
            Dialogues.Formulaire(Of FrmLangue)(Sub(f)
                                                   ' The item is picked by its text, so langue must be
                                                   ' an entry the form lists; tests pass "Français",
                                                   ' "Anglais" and "English".
                                                   f.CboLangue.SelectedItem = langue
                                                   f.CmdOK.PerformClick()
                                               End Sub),
            Dialogues.Formulaire(Of frmOptionTemps)(Sub(f) f.cmbOK.PerformClick()),
            Dialogues.Fichier(fichier))
            Dim pj = app.NewProjectFile()
            ' Joining the messages with " | " puts any unexpected box text into the failure, so a
            ' test that stalls on a dialog shows what was asked.
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            ' Returning inside Using still disposes the answers on the way out, so later dialogs
            ' are not answered by this set.
            Return pj
        End Using
    End Function

    ''' <summary>
    ''' The value comes back as whatever type the add-in stored, which is why tests compare it with
    ''' both Integer and String.
    ''' </summary>
    Private Shared Function Propriete(pj As MSProject.Project, nom As String) As Object
        Return pj.CustomDocumentProperties(nom).Value
    End Function

    Private Shared Function Formule(fichier As String, pj As MSProject.Project, nom As String) As String
        ' The .mpp is read as XML. Within CustomFields, the element whose id attribute equals the
        ' field number kept in the property named nom is chosen. Single throws if no element
        ' matches, or if more than one does.
        Dim champ = XElement.Load(fichier).Element("CustomFields").Elements().Single(Function(c) CInt(c.Attribute("id")) = CInt(Propriete(pj, nom)))
        ' Among that field's P children, the one with n="Formula" holds the formula text in its v
        ' attribute.
        Return CStr(champ.Elements("P").Single(Function(p) CStr(p.Attribute("n")) = "Formula").Attribute("v"))
    End Function

    Private Shared Function Journal(fichier As String) As String()
        ' The last 4 characters (".mpp") are dropped and "Journal.txt" appended, so Tour.mpp gives
        ' TourJournal.txt in the same folder. Blank lines are removed, so indexes count only
        ' written lines.
        Return File.ReadAllLines(fichier.Substring(0, fichier.Length - 4) & "Journal.txt").Where(Function(l) l <> "").ToArray()
    End Function

    ''' <summary>The add-in's modules outlive a host in this process: a new host has no update in progress.</summary>
    Private Shared Sub AucuneMiseAJourEnCours()
        ' The shared flag would otherwise keep the value left by an earlier test's host in the
        ' same process.
        MiseAJour.EnSauvegarde = False
    End Sub

    ''' <summary>File > Open in a new host, answering the debug notice and the version notice.</summary>
    Private Shared Function Ouvrir(fichier As String) As MSProject.Project
        Dim app = Demarrage.Demarrer("fr-CA")
        ' Reset after Demarrer and before FileOpenEx, so the open runs with no save in progress.
        AucuneMiseAJourEnCours()
        Dim avis As String = Nothing
        ' Two answers: an "OK" box, and the version notice. From the notice, its label is kept for
        ' the assertion below, then CmbReinit is clicked.
        Using d As New Dialogues(Dialogues.Bouton("OK"), Dialogues.Formulaire(Of FrmAvisVersion)(Sub(f)
                                                                                                    avis = f.Label1.Text
                                                                                                    f.CmbReinit.PerformClick()
                                                                                                End Sub))
            app.FileOpenEx(fichier)
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            ' Only the box text lands in Messages, so exactly one message is expected; the version
            ' form is checked through avis instead.
            Assert.Equal({"VErsion Debug"}, d.Messages)
        End Using
        Assert.Equal("Ce projet a été créé avec une ancienne version du Complément Construction", avis)
        ' After FileOpenEx, ActiveProject is the file just opened.
        Return app.ActiveProject
    End Function

    ''' <summary>A project made without the add-in, with Number4 already named by its user.</summary>
    Private Shared Function FichierSansMacro() As String
        Dim fichier = Path.Combine(Dossier(), "Ancien.mpp")
        ' No Demarrer here: the add-in is not loaded, so the project gets none of its properties
        ' and is not saved in the add-in's form.
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("fr-CA")
        Dim app As New MSProject.Application
        app.NewProjectFile()
        ' Taking Number4 forces the later reset to look elsewhere for the task type's field.
        app.CustomFieldRename(MSProject.PjCustomField.pjCustomTaskNumber4, "Quantité")
        app.FileSaveAs(fichier)
        Return fichier
    End Function

    Private Shared Sub Reinitialiser()
        Using d As New Dialogues(Dialogues.Bouton("OK"))
            ' The reset is expected to raise exactly one box, answered with OK; its text must
            ' start with the notice below.
            Hote.Ruban().ReInit.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            Assert.StartsWith("Votre projet a été modifié pour tenir compte", d.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub UnNouveauProjetEstPrepareEtEnregistre()
        Dim fichier = Path.Combine(Dossier(), "Tour.mpp")
        Dim pj = NouveauProjet(fichier)
        Dim app = Globals.ThisAddIn.Application

        Assert.True(File.Exists(fichier))
        ' NouveauProjet answered Save As with this path, so the project is already saved under it.
        Assert.Equal(fichier, pj.FullName)
        ' The fields are claimed at their default numbers and named; the views, tables, filters and groups built.
        Assert.Equal(CInt(MSProject.PjCustomField.pjCustomTaskNumber4), Propriete(pj, "TypeAct"))
        Assert.Equal("Type Activité", app.CustomFieldGetName(MSProject.PjCustomField.pjCustomTaskNumber4))
        Assert.NotNull(pj.Views("Dessins d'atelier"))
        Assert.NotNull(pj.TaskTables("Dessins d'atelier"))
        Assert.NotNull(pj.TaskFilters("Dessins d'atelier"))
        Assert.NotNull(pj.TaskGroups("MAJ"))
        ' The 75 stakeholders of the list, then the consultants; the owner ("Client") is already in the list.
        Assert.Equal(75 + 5, pj.Resources.Count)
        Assert.Equal("CO", pj.Resources("Architecte").Group)
        Assert.Equal("Architecte", Propriete(pj, "Architecte"))
        ' The four properties are read as strings and compared in order, so the language shows as
        ' "1036" here.
        Assert.Equal({"AddIn Debug version", "1036", "QRT", "ODC"}, {"Macro", "Langue", "DIT", "ODC"}.Select(Function(n) CStr(Propriete(pj, n))))
        Assert.True(Hote.Ruban().Creerexcel.Enabled)
        Assert.False(Hote.Ruban().ShowDAView.Enabled)
        ' The file on disk holds what was built, and the journal starts with the creation line and its header.
        Assert.Contains(XElement.Load(fichier).Element("DocumentProperties").Elements(), Function(p) CStr(p.Attribute("name")) = "Macro")
        Dim lignes = Journal(fichier)
        ' Index 0 is the creation line and index 1 the six tab-separated column headers, since
        ' Journal drops blank lines.
        Assert.StartsWith("Ce projet a été créé le ", lignes(0))
        Assert.Equal("DATE" & vbTab & "ID" & vbTab & "UniqueID" & vbTab & "Nom" & vbTab & "Champ" & vbTab & "Valeur", lignes(1))
    End Sub

    <Fact>
    Public Sub UnEcheancierEnAnglaisRecoitSesIntervenantsEnAnglais()
        ' The language is chosen as "Anglais" while the culture stays at the fr-CA default.
        Dim pj = NouveauProjet(Path.Combine(Dossier(), "Tower.mpp"), "Anglais")

        ' Choosing the English entry stores 1033, where the French default stores 1036.
        Assert.Equal(1033, Propriete(pj, "Langue"))
        Assert.Equal("OW", pj.Resources("Owner").Group)
        Assert.Equal("CO", pj.Resources("Architect").Group)
        Assert.Equal("Architect", Propriete(pj, "Architecte"))
    End Sub

    <Fact>
    Public Sub LesFormulesDUnProjetAnglaisSeparentParDesVirgulesEtCrochetentLeCout()
        Dim fichier = Path.Combine(Dossier(), "Tower.mpp")
        ' Both the language and the host culture are English here, so the formulas are written for
        ' an en-US host.
        Dim pj = NouveauProjet(fichier, "English", "en-US")

        ' The formula is read from the saved XML, so this checks what reached the file, including
        ' the comma separators.
        Assert.Equal("Iif([Cost]=0, """",Format([Actual Cost]/[Cost],""0.00%""))", Formule(fichier, pj, "PourcentageAch"))
        Dim vp = Formule(fichier, pj, "VP")
        Assert.StartsWith("Iif([Cost]=0,0,Iif([Baseline Finish]<[Status Date],[Cost],", vp)
        Assert.DoesNotContain(";", vp)
        ' Only the two start texts carry a semicolon of their own.
        Assert.DoesNotContain(";", Formule(fichier, pj, "TexteDatesInv").Replace("start; ", "").Replace("date; ", ""))
    End Sub

    <Fact>
    Public Sub UnProjetOuvertEnVersionDebugAvertitEtRecreeSonJournal()
        Dim fichier = Path.Combine(Dossier(), "Tour.mpp")
        NouveauProjet(fichier)
        ' Replace gives the same path Journal builds, so the journal is removed before the reopen.
        File.Delete(fichier.Replace(".mpp", "Journal.txt"))

        ' With no journal on disk, the open must write a new one, and its first line is asserted
        ' below.
        Dim pj = Ouvrir(fichier)

        ' The language is read back, not asked, and the ribbon follows the file (no procurement).
        Assert.Equal(1036, Propriete(pj, "Langue"))
        Assert.True(Hote.Ruban().Creerexcel.Enabled)
        Assert.False(Hote.Ruban().ShowDAView.Enabled)
        Assert.Equal("Ce fichier existant n'avait pas de journal", Journal(fichier)(0))
    End Sub

    <Fact>
    Public Sub ReinitialiserRebatitUnProjetOuvertEtLEnregistre()
        Dim fichier = Path.Combine(Dossier(), "Tour.mpp")
        NouveauProjet(fichier)
        Dim pj = Ouvrir(fichier)
        ' Removing a view gives the reset something to rebuild, and the check below finds it again
        ' after Reinitialiser.
        pj.Views("Dessins d'atelier").Delete()

        Reinitialiser()

        Assert.NotNull(pj.Views("Dessins d'atelier"))
        Assert.Equal("AddIn Debug version", Propriete(pj, "Macro"))
        Assert.True(Hote.Ruban().Creerexcel.Enabled)
        ' The last journal line shows that the reset ended by saving the file; the XML check then
        ' confirms the view is on disk.
        Assert.EndsWith(vbTab & "Le projet a été sauvegardé", Journal(fichier).Last())
        Assert.Contains(XElement.Load(fichier).Element("Views").Elements(), Function(v) CStr(v.Attribute("name")) = "Dessins d'atelier")
    End Sub

    <Fact>
    Public Sub UnFichierSansMacroEstSignalePuisReinitialiseAutourDesChampsDejaNommes()
        Dim fichier = FichierSansMacro()
        Dim app = Demarrage.Demarrer("fr-CA")
        Dim avis As String = Nothing
        ' Only the version notice is armed, so any "OK" box would fail TousRepondus. CmbAnnuler
        ' declines the reset offered at open.
        Using d As New Dialogues(Dialogues.Formulaire(Of FrmAvisVersion)(Sub(f)
                                                                            avis = f.Label1.Text
                                                                            f.CmbAnnuler.PerformClick()
                                                                        End Sub))
            app.FileOpenEx(fichier)
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using
        Dim pj = app.ActiveProject
        Assert.Equal("Ce projet n'a pas été créé en utilisant le Complément Construction", avis)
        ' After declining, only ReInit stays available and the workbook button is off.
        Assert.False(Hote.Ruban().Creerexcel.Enabled)
        Assert.True(Hote.Ruban().ReInit.Enabled)

        Reinitialiser()

        ' Number4 is the user's: the task type takes the highest free Number field.
        Assert.Equal("Quantité", app.CustomFieldGetName(MSProject.PjCustomField.pjCustomTaskNumber4))
        ' With Number4 taken by the user, the reset records the field it chose in TypeAct, here
        ' Number20.
        Assert.Equal(CInt(MSProject.PjCustomField.pjCustomTaskNumber20), Propriete(pj, "TypeAct"))
        Assert.Equal("Type Activité", app.CustomFieldGetName(MSProject.PjCustomField.pjCustomTaskNumber20))
        Assert.Equal("AddIn Debug version", Propriete(pj, "Macro"))
        Assert.True(Hote.Ruban().Creerexcel.Enabled)
        Assert.Contains(XElement.Load(fichier).Element("DocumentProperties").Elements(), Function(p) CStr(p.Attribute("name")) = "Macro")
    End Sub

    <Fact>
    Public Sub IntervenantsAjouteLaListeEtGardeLesConsultants()
        Dim pj = NouveauProjet(Path.Combine(Dossier(), "Tour.mpp"))

        ' No dialog is armed, so the button must finish without asking anything.
        Hote.Ruban().Intervenants.PerformClick()

        ' The list is added again; the consultants already there are kept once.
        Assert.Equal(80 + 75, pj.Resources.Count)
        ' "Client" appears twice: once from the first list and once from the list added again.
        ' "Architecte" appears once.
        Assert.Equal(2, pj.Resources.Cast(Of MSProject.Resource)().Count(Function(r) r.Name = "Client"))
        Assert.Single(pj.Resources.Cast(Of MSProject.Resource)(), Function(r) r.Name = "Architecte")
    End Sub

    <Fact>
    Public Sub LesSauvegardesEcriventLeJournal()
        Dim fichier = Path.Combine(Dossier(), "Tour.mpp")
        NouveauProjet(fichier)
        Dim app = Globals.ThisAddIn.Application

        app.FileSave()
        Dim copie = Path.Combine(Path.GetDirectoryName(fichier), "Tour2.mpp")
        app.FileSaveAs(copie)

        Dim ancien = Journal(fichier)
        ' Four lines: creation, header, the save, and the save-as line naming the copy.
        Assert.Equal(4, ancien.Length)
        Assert.EndsWith(vbTab & "Le projet a été sauvegardé", ancien(2))
        Assert.EndsWith(vbTab & "le projet a été sauvegardé sous le nom Tour2.mpp", ancien(3))
        Dim nouveau = Journal(copie)
        Assert.Equal(3, nouveau.Length)
        ' The copy's journal names the source path without ".mpp", since Substring drops the last
        ' 4 characters; the header follows at index 2.
        Assert.EndsWith(vbTab & "Ce projet a été copié à partir du projet " & fichier.Substring(0, fichier.Length - 4), nouveau(1))
        Assert.StartsWith("DATE" & vbTab, nouveau(2))
    End Sub

    <Fact>
    Public Sub AvecDeuxProjetsOuvertsLaSauvegardeVaAuJournalDuProjetEnregistre()
        ' The local is also named dossier, and Visual Basic names ignore case, so the shared
        ' function has to be reached through the class name.
        Dim dossier = CycleDeVie.Dossier()
        Dim deux = Path.Combine(dossier, "Deux.mpp"), un = Path.Combine(dossier, "Un.mpp")
        NouveauProjet(deux)
        NouveauProjet(un)
        Dim app = Globals.ThisAddIn.Application
        ' Reopening Deux raises two boxes, both answered with OK.
        Using d As New Dialogues(Dialogues.Bouton("OK"), Dialogues.Bouton("OK"))
            app.FileOpenEx(deux)
        End Using
        ' Un is activated so that FileSave acts on it rather than on Deux, the last file opened.
        app.WindowActivate("Un.mpp")

        app.FileSave()

        Assert.EndsWith(vbTab & "Le projet a été sauvegardé", Journal(un).Last())
        ' No save line may reach Deux, even though its window was opened last.
        Assert.DoesNotContain(Journal(deux), Function(l) l.EndsWith("Le projet a été sauvegardé"))
    End Sub
End Class
