Imports System.IO
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Construction_2017

''' <summary>Life-cycle jobs: new project, opened project, saves and the journal, reset, stakeholders.</summary>
Public Class CycleDeVie

    Friend Shared Function Dossier() As String
        Dim d = Path.Combine(Path.GetTempPath(), "construction-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>File > New with the add-in loaded, answering the language, the working hours and Save As.</summary>
    Friend Shared Function NouveauProjet(fichier As String, Optional langue As String = "Français") As MSProject.Project
        Dim app = Demarrage.Demarrer("fr-CA")
        Using d As New Dialogues(
            Dialogues.Formulaire(Of FrmLangue)(Sub(f)
                                                   f.CboLangue.SelectedItem = langue
                                                   f.CmdOK.PerformClick()
                                               End Sub),
            Dialogues.Formulaire(Of frmOptionTemps)(Sub(f) f.cmbOK.PerformClick()),
            Dialogues.Fichier(fichier))
            Dim pj = app.NewProjectFile()
            Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            Return pj
        End Using
    End Function

    <Fact>
    Public Sub UnNouveauProjetEstPrepareEtEnregistre()
        Dim fichier = Path.Combine(Dossier(), "Tour.mpp")
        Dim pj = NouveauProjet(fichier)

        Assert.True(File.Exists(fichier))
        Assert.Equal(fichier, pj.FullName)
        Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(fichier), "TourJournal.txt")))
        ' The 75 stakeholders of the list, then the consultants; the owner ("Client") is already in the list.
        Assert.Equal(75 + 5, pj.Resources.Count)
        Assert.Equal("CO", pj.Resources("Architecte").Group)
    End Sub
End Class
