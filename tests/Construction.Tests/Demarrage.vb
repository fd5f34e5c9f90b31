Imports System.Globalization
Imports System.Threading
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports ConstructionHost
Imports Construction_2017

''' <summary>The add-in started as the host starts it, in each language the host can run in.</summary>
Public Class Demarrage

    ''' <summary>
    ''' Starts the add-in in a new host. The test keeps the host's Application, as the host does:
    ''' the add-in's modules are touched only once it has started.
    ''' </summary>
    Friend Shared Function Demarrer(culture As String) As MSProject.Application
        Thread.CurrentThread.CurrentCulture = New CultureInfo(culture)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(culture)
        Dim app As New MSProject.Application
        Hote.ChargerAddIn(app)
        Return app
    End Function

    <Fact>
    Public Sub LeDemarrageEnFrancaisNActiveQueLesOutilsDeBase()
        Demarrer("fr-CA")
        Dim ruban = Hote.Ruban()

        Assert.Equal("Créer classeur excel", ruban.Creerexcel.Label)
        Assert.Equal("Réinitialiser", ruban.ReInit.Label)
        Dim actifs = {ruban.Creerexcel, ruban.ImporterExcel, ruban.LiensConstruction, ruban.ShowDAView, ruban.NouveauDessin,
                      ruban.SupprimerDessin, ruban.DessinRevise, ruban.Courriel, ruban.PlCourtTerme, ruban.Rapport,
                      ruban.InscrireDIT, ruban.InscrireDODC, ruban.ProjetProprio, ruban.Inscrire, ruban.EnrgistrerMaJ,
                      ruban.AnnulerMaJ, ruban.BtnBudget, ruban.BtnPrepVent, ruban.BtnVentClient, ruban.BtnPaiement,
                      ruban.NoUnique, ruban.DateFin, ruban.ChaineLien, ruban.Verifier, ruban.VerifierDateInv, ruban.Comparer,
                      ruban.Intervenants, ruban.BtnGabarit, ruban.BtnUniformat, ruban.RecalcDA, ruban.Parametre,
                      ruban.ReInit, ruban.btnAide, ruban.BtnAPropos}.Where(Function(b) b.Enabled).Select(Function(b) b.Name)
        Assert.Equal({"Parametre", "ReInit", "btnAide", "BtnAPropos"}, actifs)
    End Sub

    <Fact>
    Public Sub LeDemarrageEnAnglaisDonneLesLibellesAnglais()
        Demarrer("en-US")
        Dim ruban = Hote.Ruban()

        Assert.Equal("Create Excel Workbook", ruban.Creerexcel.Label)
        Assert.Equal("Settings", ruban.Parametre.Label)
    End Sub

    ''' <summary>Both languages set the same texts: a text set in one language only stays empty in the other.</summary>
    <Fact>
    Public Sub LesDeuxLanguesDonnentLesMemesTextes()
        Dim textes = Function(culture As String) As String()
                         Demarrer(culture)
                         Dim champs = GetType(Langues).GetFields().Where(Function(f) f.FieldType Is GetType(String) AndAlso f.Name <> "Sep").ToArray()
                         For Each champ In champs
                             champ.SetValue(Nothing, Nothing)
                         Next
                         Langues.CreerMessage()
                         Return champs.Where(Function(f) f.GetValue(Nothing) IsNot Nothing).Select(Function(f) f.Name).ToArray()
                     End Function
        Assert.Equal(textes("en-US"), textes("fr-CA"))
    End Sub
End Class
