' Ribbon code behind for an Office add-in in Microsoft Project. Each click handler does one of
' four things: it forwards to a procedure in another module, opens a modal form, applies a named
' view to the active window, or hands an address to the shell. Apart from the shared MsApp object
' and the imported view-name and address values, the handlers share no state. None of them depends
' on another having run first.
Imports Microsoft.Office.Tools.Ribbon
Imports System.Windows.Forms
Imports Project = Microsoft.Office.Interop.MSProject.Project
Imports Tasks = Microsoft.Office.Interop.MSProject.Tasks
Imports Task = Microsoft.Office.Interop.MSProject.Task
Imports Microsoft.Office.Interop.MSProject
Imports Microsoft.VisualBasic.Interaction
Imports Construction_2017.General
Imports Construction_2017.Langues
Imports System.Diagnostics

Public Class RubanConstruction

    ''' <summary>
    ''' Nothing needs to be set up when the ribbon loads, so this handler is left empty.
    ''' </summary>
    Private Sub RubanConstruction_Load(ByVal sender As System.Object, ByVal e As RibbonUIEventArgs) Handles MyBase.Load

    End Sub

    Private Sub Creerexcel_Click(sender As Object, e As RibbonControlEventArgs) Handles Creerexcel.Click
        ' The drawing-related buttons below all call procedures in Dessins_Atelier, which does the
        ' work against the open project.
        Call Dessins_Atelier.CreerClasseur()
    End Sub

    Private Sub ImporterExcel_Click(sender As Object, e As RibbonControlEventArgs) Handles ImporterExcel.Click
        Call Dessins_Atelier.ImporterDessins()
    End Sub

    Private Sub LiensConstruction_Click(sender As Object, e As RibbonControlEventArgs) Handles LiensConstruction.Click
        Call Dessins_Atelier.Liens_Construction()
    End Sub

    Private Sub NouveauDessin_Click(sender As Object, e As RibbonControlEventArgs) Handles NouveauDessin.Click
        Call Dessins_Atelier.NvDessin()
    End Sub

    Private Sub Supprimer_Dessin(sender As Object, e As RibbonControlEventArgs) Handles SupprimerDessin.Click
        Call Dessins_Atelier.Detruire_Dessin()
    End Sub

    Private Sub DessinRevise_Click(sender As Object, e As RibbonControlEventArgs) Handles DessinRevise.Click
        Call Dessins_Atelier.RevDessin()
    End Sub

    Private Sub PlCourtTerme_Click(sender As Object, e As RibbonControlEventArgs) Handles PlCourtTerme.Click
        ' Site updates, reports and change records go through MiseAJour. This class only routes
        ' the click there.
        Call MiseAJour.Plan_Court_terme()
    End Sub

    Private Sub Rapport_Click(sender As Object, e As RibbonControlEventArgs) Handles Rapport.Click
        Call MiseAJour.CreerRapportChantier()
    End Sub

    Private Sub InscrireDIT_Click(sender As Object, e As RibbonControlEventArgs) Handles InscrireDIT.Click
        Call MiseAJour.CreerDIT()
    End Sub

    Private Sub InscrireDODC_Click(sender As Object, e As RibbonControlEventArgs) Handles InscrireDODC.Click
        Call MiseAJour.AJouterODC()
    End Sub

    Private Sub VerifierConformite(sender As Object, e As RibbonControlEventArgs) Handles Verifier.Click
        Call VerifierEcheancier.CheckConformite()
    End Sub


    Private Sub ComparerEcheancier(sender As Object, e As RibbonControlEventArgs) Handles Comparer.Click
        Call VerifierEcheancier.CompEcheancier()
    End Sub

    Private Sub JourparJours(sender As Object, e As RibbonControlEventArgs)

    End Sub

    Private Sub AuSujetDe_Click(sender As Object, e As RibbonControlEventArgs)
        Call General.AfficherVersion()
    End Sub


    Private Sub NoUnique_Click(sender As Object, e As RibbonControlEventArgs) Handles NoUnique.Click
        ' The form is shown modally, so ShowDialog blocks until the user closes it. A form closed
        ' after ShowDialog is not disposed automatically, so Dispose is called here to release it.
        Dim frmAtteindre As New frmAtteindreUnique
        frmAtteindre.ShowDialog()
        frmAtteindre.Dispose()
    End Sub


    Private Sub ReInit_Click(sender As Object, e As RibbonControlEventArgs) Handles ReInit.Click
        ' The currently active project is passed as an argument, so whichever project window has
        ' focus when the button is pressed is the one that gets processed.
        Call reinitialiser.Reinitialise(MsApp.ActiveProject)
    End Sub

    Private Sub DateFin_Click(sender As Object, e As RibbonControlEventArgs) Handles DateFin.Click
        Call SUivre_date_Fin.SuivreFin()
    End Sub


    Private Sub Inscrire_Click(sender As Object, e As RibbonControlEventArgs) Handles Inscrire.Click
        Call MiseAJour.Mise_A_Jour()
    End Sub

    Private Sub EnrgistrerMaJ_Click(sender As Object, e As RibbonControlEventArgs) Handles EnrgistrerMaJ.Click
        Call MiseAJour.Sauvegarder_Mise_a_Jour()
    End Sub

    Private Sub AnnulerMaJ_Click(sender As Object, e As RibbonControlEventArgs) Handles AnnulerMaJ.Click
        Call MiseAJour.Annuler_Mise_a_Jour()
    End Sub

    Private Sub ProjetProprio_Click(sender As Object, e As RibbonControlEventArgs) Handles ProjetProprio.Click
        Call nettoyerproprio.NettoyerProjet()
    End Sub

    Private Sub Courriel_Click(sender As Object, e As RibbonControlEventArgs) Handles Courriel.Click
        Call Courrielmapi.Transmettre_Echeancier()
    End Sub

    Private Sub Parametre_Click(sender As Object, e As RibbonControlEventArgs) Handles Parametre.Click
        ' This uses the same modal show-then-dispose pattern as the form opened by the NoUnique
        ' button.
        Dim frm As New frmChampsPersonnalises
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As RibbonControlEventArgs) Handles Button1.Click
        MsgBox("Bouton 1")
    End Sub

    Private Sub Intervenants_Click(sender As Object, e As RibbonControlEventArgs) Handles Intervenants.Click
        ' Like ReInit, this acts on MsApp.ActiveProject at the moment of the click rather than on
        ' a stored project reference.
        Call SubInitialisation.AjouterRessources(MsApp.ActiveProject)
    End Sub

    Private Sub BtnUniformat_Click(sender As Object, e As RibbonControlEventArgs) Handles BtnUniformat.Click
        Call General.Importer_Uniformat()
    End Sub

    Private Sub RecalcDA_Click(sender As Object, e As RibbonControlEventArgs) Handles RecalcDA.Click
        Call Dessins_Atelier.NvCalculDessin(False)
    End Sub
    Private Sub btnAide_Click(sender As Object, e As RibbonControlEventArgs) Handles btnAide.Click
        ' Process.Start with a plain address string opens it with the system's default handler for
        ' that kind of address. The value comes from the Langues module imported above.
        Process.Start(Langues.HelpAdresse)
    End Sub

    Private Sub BtnAPropos_Click(sender As Object, e As RibbonControlEventArgs) Handles BtnAPropos.Click
        Call General.AfficherVersion()
    End Sub

    Private Sub ShowDAView_Click(sender As Object, e As RibbonControlEventArgs) Handles ShowDAView.Click
        ' For ViewApply, the second argument True is the SinglePane flag, so the view replaces any
        ' split window. The other view buttons below use the same call.
        MsApp.ViewApply(vueDessinsAteliers, True)
    End Sub

    Private Sub BtnTrucs_Click(sender As Object, e As RibbonControlEventArgs) Handles BtnTrucs.Click
        ' TrucsAdresse is unqualified here. It is resolved through one of the imported modules,
        ' General or Langues.
        Process.Start(TrucsAdresse)
    End Sub
    Private Sub MnuChainePredecesseurs_Click(sender As Object, e As RibbonControlEventArgs)

    End Sub

    Private Sub ChaineLien_Click(sender As Object, e As RibbonControlEventArgs) Handles ChaineLien.Click
        Call General.AfficherChaine()
    End Sub

    Private Sub Budget_Click(sender As Object, e As RibbonControlEventArgs) Handles BtnBudget.Click
        MsApp.ViewApply(vueInscrireBudget, True)
        ' The existing detail rows are removed first so that cumulative cost is the only row in
        ' the timescaled grid. Without this, the new row would be added to whatever rows the view
        ' already showed.
        MsApp.DetailStylesRemoveAll()
        'Cumul couts
        MsApp.DetailStylesAdd(PjTimescaledData.pjCumulativeCost)
        ' The timescale is set to years on the major tier and months on the minor tier. Minor
        ' labels use the abbreviated month name, both tiers are centred, and each tier step counts
        ' one unit.
        MsApp.TimescaleEdit(PjTimescaleUnit.pjTimescaleYears, PjTimescaleUnit.pjTimescaleMonths, , PjMonthLabel.pjMonthLabelMonth_mmm, PjAlignment.pjCenter, PjAlignment.pjCenter, 1, 1, True, True, , True, , , , , , , , , 2)
    End Sub

    Private Sub Paiement_Click(sender As Object, e As RibbonControlEventArgs) Handles BtnPaiement.Click
        MsApp.ViewApply(vueDemandePaiement, True)
    End Sub

    Private Sub VentilationPaiement_Click(sender As Object, e As RibbonControlEventArgs) Handles BtnPrepVent.Click
        MsApp.ViewApply(vuePrepVentilation, True)
    End Sub

    Private Sub VentClient_Click(sender As Object, e As RibbonControlEventArgs) Handles BtnVentClient.Click
        MsApp.ViewApply(vueVentilationClient, True)
    End Sub

    Private Sub BtnGabarit_Click(sender As Object, e As RibbonControlEventArgs) Handles BtnGabarit.Click
        Call General.Gabarit()
    End Sub

    Private Sub VerifierDateInv_Click(sender As Object, e As RibbonControlEventArgs) Handles VerifierDateInv.Click
        ' Like the other view buttons, this only switches the display. Any filtering or
        ' highlighting comes from the definition of the view named in vueDatesInvalides.
        MsApp.ViewApply(vueDatesInvalides, True)
    End Sub
End Class
