' Rebuilds the project's custom views each time CreerVues runs. For each view name it deletes any
' existing view that VueExiste reports, then recreates it from a table, filter and group held in
' module-level names, so a rerun replaces views rather than adding duplicates. Most are task
' sheets added through ViewsSingle.Add; a few use Gantt, resource sheet or resource usage screens.
' Two combination views pair single views built earlier in the same sub, so the order of creation
' matters. Initialiser separately sets Ver to a label that depends on whether the add-in runs as a
' network deployment.
Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module SubInitialisation
    ''' <summary>
    ''' Works on whatever project MsApp reports as active, so the intended project must be active
    ''' before the call. Every block follows the same pattern: delete if present, then add, which
    ''' keeps each name free before Add uses it.
    ''' </summary>
    Public Sub CreerVues()

        'supprimer et re creer les vues par defaut
        Dim p As MSProject.Project = MsApp.ActiveProject
        'vue temporaire pour la creation de nouvelle vues
        If VueExiste("IntTemp") Then
            p.ViewsSingle("IntTemp").Delete()
        End If
        ' Copy duplicates the view named by vueDiagGantt under the new name, which is why any
        ' older IntTemp is removed just above.
        p.ViewsSingle.Copy(vueDiagGantt, "IntTemp")

        '---auto  rapport
        If VueExiste(vueAutoRapport) Then
            ' Deletion goes through p.Views rather than ViewsSingle, so it finds the name whether
            ' the existing view is a single or a combination view.
            p.Views(vueAutoRapport).Delete()
        End If
        ' ViewsSingle.Add takes name, screen, show-in-menu, table, filter, group and highlight
        ' flag; here False keeps the view out of the View menu, and the final False applies the
        ' filter as a real filter instead of highlighting.
        p.ViewsSingle.Add(vueAutoRapport,
                          MSProject.PjViewScreen.pjTaskSheet,
                          False,
                          tabRapportChantier,
                          filtAutoRapport,
                          grMAJ,
                          False)

        'vue inscrireRapportChantier
        If VueExiste(vueAutoInscRapportChantier) Then
            p.Views(vueAutoInscRapportChantier).Delete()
        End If
        ' Hidden like the view above and shares its filter and group; only the table differs.
        p.ViewsSingle.Add(vueAutoInscRapportChantier,
                          MSProject.PjViewScreen.pjTaskSheet,
                          False,
                          tabInsRapportChantier,
                          filtAutoRapport,
                          grMAJ,
                          False)


        'vue demande paiement
        If VueExiste(vueDemandePaiement) Then p.Views(vueDemandePaiement).Delete()
        ' The True third argument lists this view in the View menu, unlike the two hidden views
        ' before it.
        p.ViewsSingle.Add(vueDemandePaiement,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabDemandePaiement,
                          filtDemandePaiement,
                          grDemandePaiement,
                          False)

        If VueExiste(vueVentilationClient) Then p.Views(vueVentilationClient).Delete()
        ' Reuses grDemandePaiement, so payment-request and client-breakdown views group rows the
        ' same way.
        p.ViewsSingle.Add(vueVentilationClient,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabVentilationClient,
                          filtVentilationClient,
                          grDemandePaiement,
                          False)

        If VueExiste(vueDessinsAteliers) Then p.Views(vueDessinsAteliers).Delete()
        p.ViewsSingle.Add(vueDessinsAteliers,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabDessinsAteliers,
                          filtDA,
                          grSectionDevis,
                          False)

        If VueExiste(VueApprovisionnement) Then p.Views(VueApprovisionnement).Delete()
        ' Same table and filter as the shop-drawing view above; only the group changes.
        p.ViewsSingle.Add(VueApprovisionnement,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabDessinsAteliers,
                          filtDA,
                          GrApprovisionnement,
                          False)

        If VueExiste(vueDIT) Then p.Views(vueDIT).Delete()
        p.ViewsSingle.Add(vueDIT,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabDIT,
                          filtDIT,
                          grAucun,
                          False)

        If VueExiste(vueEntrée) Then p.Views(vueEntrée).Delete()
        p.ViewsSingle.Add(vueEntrée,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabEntree,
                          filtAllTAsks,
                          grAucun,
                          False)

        If VueExiste(vueEntrepreneursSpécialisés) Then p.Views(vueEntrepreneursSpécialisés).Delete()
        p.ViewsSingle.Add(vueEntrepreneursSpécialisés,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabES,
                          filtES,
                          grAucun,
                          False)

        ' This name is only deleted here; no view with this name is added later in the sub.
        If VueExiste(vueFournisseurs) Then p.Views(vueFournisseurs).Delete()

        If VueExiste(vueInscrireRapportChantier) Then p.Views(vueInscrireRapportChantier).Delete()
        p.ViewsSingle.Add(vueInscrireRapportChantier,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabInsRapportChantier,
                          filtAutoRapport,
                          grAucun,
                          False)

        If VueExiste(vuePreparerDemandePaiement) Then p.Views(vuePreparerDemandePaiement).Delete()
        p.ViewsSingle.Add(vuePreparerDemandePaiement,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabVentilationClient,
                          filtDemandePaiement,
                          grDemandePaiement,
                          False)

        If VueExiste(vueProprietesActivites) Then p.Views(vueProprietesActivites).Delete()
        p.ViewsSingle.Add(vueProprietesActivites,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabPropriete,
                          filtAllTAsks,
                          grAucun,
                          False)

        If VueExiste(vueProprietes) Then p.Views(vueProprietes).Delete()
        ' ViewsCombination.Add takes name, top view, bottom view and menu flag; both panes are
        ' single views created earlier in this sub, so moving this line above them would leave it
        ' referring to views that do not exist yet.
        p.ViewsCombination.Add(vueProprietes, vueEntrée, vueProprietesActivites, True)

        If VueExiste(vueRapportChantier) Then p.Views(vueRapportChantier).Delete()
        p.ViewsSingle.Add(vueRapportChantier,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabRapportChantier,
                          filtAutoRapport,
                          grRapportChantier,
                          False)

        If VueExiste(vueVerifierEcheancier) Then p.Views(vueVerifierEcheancier).Delete()
        ' Uses the Gantt screen, so rows show bars alongside the table columns.
        p.ViewsSingle.Add(vueVerifierEcheancier,
                          MSProject.PjViewScreen.pjGantt,
                          True,
                          tabVerifierEcheancier,
                          filtAllTAsks,
                          grAucun,
                          False)

        'comparer'ecehancier
        If VueExiste(vueComparerEcheancier) Then p.Views(vueComparerEcheancier).Delete()
        p.ViewsSingle.Add(vueComparerEcheancier,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabComparerEcheancier,
                          filtAllTAsks,
                          grAucun,
                          False)

        If VueExiste(vueODC) Then p.Views(vueODC).Delete()
        p.ViewsSingle.Add(vueODC,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabODC,
                          filtODC,
                          grAucun,
                          False)


        If VueExiste(vuePlanCourtTerme) Then p.Views(vuePlanCourtTerme).Delete()
        ' Hidden Gantt view that reuses the filter and group of the automatic report views.
        p.ViewsSingle.Add(vuePlanCourtTerme,
                          MSProject.PjViewScreen.pjGantt,
                          False,
                          tabPlanCourtTerme,
                          filtAutoRapport,
                          grMAJ,
                          False)

        If VueExiste(vueOctroiContrat) Then p.Views(vueOctroiContrat).Delete()
        ' Hidden task sheet used only as the top pane of the contract-award combination further
        ' down.
        p.ViewsSingle.Add(vueOctroiContrat,
                          MSProject.PjViewScreen.pjTaskSheet,
                          False,
                          tabOctroiContrat,
                          filtOctroiContrat,
                          grES,
                          False)
        If VueExiste(vueRessourcesOctroyees) Then p.Views(vueRessourcesOctroyees).Delete()
        ' A resource sheet screen needs a resource filter, hence filtAllRes instead of the task
        ' filters used elsewhere.
        p.ViewsSingle.Add(vueRessourcesOctroyees,
                          MSProject.PjViewScreen.pjResourceSheet,
                          True,
                          tabResOctroye,
                          filtAllRes,
                          grAucun,
                          False)
        If VueExiste(vueES) Then p.Views(vueES).Delete()
        p.ViewsSingle.Add(vueES,
                  MSProject.PjViewScreen.pjTaskSheet,
                  True,
                  tabES,
                  filtES,
                  grAucun,
                  False)
        If VueExiste(vueOCtroiCOntrats) Then p.Views(vueOCtroiCOntrats).Delete()
        ' Pairs the hidden contract-award task sheet above with the resource sheet just created;
        ' both must already exist at this point.
        p.ViewsCombination.Add(vueOCtroiCOntrats,
                               vueOctroiContrat,
                               vueRessourcesOctroyees,
                               True)


        'le filtre special avec order en populesA
        If VueExiste(filtESFixe) Then MsApp.ActiveProject.Views(filtESFixe).Delete()
        ' Edits through the application rather than ViewsSingle. True creates the view, the blank
        ' arguments keep their defaults, and the same name is passed as both view name and filter
        ' name; no group is given.
        MsApp.ViewEditSingle(filtESFixe,
                             True,,
                             MSProject.PjViewScreen.pjTaskSheet,,,
                             tabES,
                             filtESFixe,)

        ' The three names used here are capitalised differently from the others but are passed
        ' exactly as declared.
        If VueExiste(VueDASection) Then p.Views(VueDASection).Delete()
        p.ViewsSingle.Add(VueDASection,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          TabDASection,
                          FiltDASection,
                          GrDASection,
                          False)

        If VueExiste(vueInscrireBudget) Then p.Views(vueInscrireBudget).Delete()
        ' Resource usage screen, so both the filter and the group are resource-based, as with the
        ' resource sheet above.
        p.ViewsSingle.Add(vueInscrireBudget,
                          MSProject.PjViewScreen.pjResourceUsage,
                          True,
                          tabInscrireBudget,
                          filtResCoutVentile,
                          grResES,
                          False)


        If VueExiste(vuePrepVentilation) Then p.Views(vuePrepVentilation).Delete()
        ' Task sheet with its own table, filter and group, all specific to preparing the
        ' breakdown.
        p.ViewsSingle.Add(vuePrepVentilation,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabPreparerVentilation,
                          filtPrepVentilation,
                          grPrepVentilation,
                          False)

        If VueExiste(vuePrepGabarit) Then p.Views(vuePrepGabarit).Delete()
        ' Gantt screen with every task shown and no grouping.
        p.ViewsSingle.Add(vuePrepGabarit,
                          MSProject.PjViewScreen.pjGantt,
                          True,
                          tabPreparerGabarit,
                          filtAllTAsks,
                          grAucun,
                          False)

        If VueExiste(vueDatesInvalides) Then p.Views(vueDatesInvalides).Delete()
        p.ViewsSingle.Add(vueDatesInvalides,
                          MSProject.PjViewScreen.pjTaskSheet,
                          True,
                          tabDatesInvalides,
                          filtAllTAsks,
                          grAucun,
                          False)

        ' Clears only the local reference to the COM project object; the views created above stay
        ' in the project.
        p = Nothing

    End Sub

    ''' <summary>
    ''' Sets the module-level Ver string; it creates no views and reads no project.
    ''' </summary>
    Public Sub Initialiser()

        ' CurrentDeployment is valid only for a network-deployed (ClickOnce) application and
        ' raises an exception otherwise, so the flag is checked first.
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            ' Ver becomes "AddIn " followed by the deployment version in its dotted four-part
            ' form.
            Ver = "AddIn " & System.Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion.ToString
        Else
            ' Fixed label used when the add-in runs outside a network deployment, such as when
            ' started from the development environment.
            Ver = "AddIn Debug version"
        End If
    End Sub

End Module
