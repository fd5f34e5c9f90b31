Imports System.IO
Imports System.Xml.Linq
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Construction_2017
Imports ConstructionHost

''' <summary>Update jobs (group MISE À JOUR): progress entered into a dated copy, then saved or cancelled.</summary>
Public Class MisesAJour

    ''' <summary>
    ''' Name of the view left active after progress entry; asserted after Inscrire and again after
    ''' an attempt to switch to the Gantt view.
    ''' </summary>
    Private Const VueSaisie = "AutoInscrire rapport de chantier"

    ''' <summary>Inscrire avancement on a new construction schedule, at today's status date; gives the original file.</summary>
    Private Shared Function Inscrire(pj As MSProject.Project) As String
        ' The name is read before the click because the click makes the dated copy the active
        ' project, so reading it afterwards would give the copy's name.
        Dim original = pj.FullName
        Using d As New Dialogues(Suivi.DateDEtat())
            Hote.Ruban().Inscrire.PerformClick()
            ' If not every queued answer was used, the failure text lists the messages the dialogs
            ' showed.
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using
        Return original
    End Function

    Private Shared Function Copie(original As String) As String
        ' Expected copy path: an Échéanciers_Mis_A_Jour folder beside the original, and a file
        ' named Tour plus today's short date with slashes turned to dashes; a date written a/b/c
        ' gives "Tour a-b-c.mpp", so the name follows the current culture.
        Return Path.Combine(Path.GetDirectoryName(original), "Échéanciers_Mis_A_Jour", "Tour " & Date.Today.ToShortDateString().Replace("/", "-") & ".mpp")
    End Function

    ''' <summary>Whether the task has an actual start in the saved file.</summary>
    Private Shared Function DebutReel(fichier As String, tache As String) As Boolean
        ' Loads the saved file as XML and takes the single task element with an F child whose v
        ' attribute is the task name; Single throws if no task, or more than one, matches.
        Dim t = XElement.Load(fichier).Element("Tasks").Elements().Single(Function(x) x.Elements("F").Any(Function(f) CStr(f.Attribute("v")) = tache))
        ' The actual start counts as present when some F child's id equals the numeric value of
        ' pjTaskActualStart.
        Return t.Elements("F").Any(Function(f) CInt(f.Attribute("id")) = MSProject.PjField.pjTaskActualStart)
    End Function

    <Fact>
    Public Sub InscrireAvancementOuvreUneCopieDateeDansLaVueDeSaisie()
        Dim pj = Suivi.Chantier()
        Dim original = Inscrire(pj)

        Dim app = Globals.ThisAddIn.Application
        Assert.Equal(Copie(original), app.ActiveProject.FullName)
        Assert.True(File.Exists(Copie(original)))
        ' The journal sits beside the copy, and its name is made by replacing .mpp with
        ' Journal.txt.
        Assert.True(File.Exists(Copie(original).Replace(".mpp", "Journal.txt")))
        Assert.Equal(Date.Today, CDate(app.ActiveProject.StatusDate).Date)
        Assert.Equal(VueSaisie, app.ActiveProject.CurrentView)
        Using d As New Dialogues(Dialogues.Bouton("OK"))
            ' Leaving the entry view raises a dialog answered OK, and the next assert shows the
            ' view did not change.
            app.ViewApply("Diagramme de Gantt")
            Assert.True(d.TousRepondus)
        End Using
        Assert.Equal(VueSaisie, app.ActiveProject.CurrentView)
    End Sub

    <Fact>
    Public Sub InscrireAvancementFermeParLaCaseDeFermetureNeFaitRien()
        Dim pj = Suivi.Chantier()
        Dim original = pj.FullName
        ' The status-date form is dismissed with Close rather than with one of its buttons.
        Using d As New Dialogues(Dialogues.Formulaire(Of frmDateDetat)(Sub(f)
                                                                          Suivi.Activer(f)
                                                                          f.Close()
                                                                      End Sub))
            Hote.Ruban().Inscrire.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using

        Assert.Equal(original, Globals.ThisAddIn.Application.ActiveProject.FullName)
        ' Closing the form leaves the original active and creates no dated copy.
        Assert.False(File.Exists(Copie(original)))
    End Sub

    <Fact>
    Public Sub EnregistrerMiseAJourSauvegardeLAvancementDansLaCopieEtLOriginal()
        Dim pj = Suivi.Chantier()
        Dim original = Inscrire(pj)
        Dim app = Globals.ThisAddIn.Application
        ' Progress is entered only in the copy, which is the active project after Inscrire.
        app.ActiveProject.Tasks("Coffrage").ActualStart = Date.Today.AddHours(8)

        ' Answering No to the save prompt keeps the copy open in the entry view and leaves the
        ' original without the actual start.
        Using d As New Dialogues(Dialogues.Bouton("No"))
            Hote.Ruban().EnrgistrerMaJ.PerformClick()
            Assert.True(d.TousRepondus)
        End Using
        Assert.Equal(VueSaisie, app.ActiveProject.CurrentView)
        Assert.False(DebutReel(original, "Coffrage"))

        ' Answering Yes writes the progress into both the copy and the original, then leaves the
        ' original active in the Gantt view.
        Using d As New Dialogues(Dialogues.Bouton("Yes"))
            Hote.Ruban().EnrgistrerMaJ.PerformClick()
            Assert.True(d.TousRepondus)
        End Using
        Assert.True(DebutReel(Copie(original), "Coffrage"))
        Assert.True(DebutReel(original, "Coffrage"))
        Assert.Equal(original, app.ActiveProject.FullName)
        Assert.Equal("Diagramme de Gantt", app.ActiveProject.CurrentView)
    End Sub

    <Fact>
    Public Sub AnnulerMiseAJourRouvreLOriginalEtEffaceLaCopie()
        Dim pj = Suivi.Chantier()
        Dim original = Inscrire(pj)

        ' Cancelling raises two dialogs, each answered OK; afterwards only the original is open,
        ' and both the copy and its journal are deleted.
        Using d As New Dialogues(Dialogues.Bouton("OK"), Dialogues.Bouton("OK"))
            Hote.Ruban().AnnulerMaJ.PerformClick()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
        End Using
        Dim app = Globals.ThisAddIn.Application
        Assert.Equal(original, app.ActiveProject.FullName)
        Assert.Equal(1, app.Projects.Count)
        Assert.False(File.Exists(Copie(original)))
        Assert.False(File.Exists(Copie(original).Replace(".mpp", "Journal.txt")))
        Assert.Equal("Diagramme de Gantt", app.ActiveProject.CurrentView)
    End Sub
End Class
