Partial Class RubanConstruction
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Requise pour la prise en charge du Concepteur Windows Forms
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub

    'Component remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Elle est requise par le Concepteur Windows Forms
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Forms
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Tab1 = Me.Factory.CreateRibbonTab
        Me.DessinsGroup = Me.Factory.CreateRibbonGroup
        Me.Creerexcel = Me.Factory.CreateRibbonButton
        Me.ImporterExcel = Me.Factory.CreateRibbonButton
        Me.LiensConstruction = Me.Factory.CreateRibbonButton
        Me.ShowDAView = Me.Factory.CreateRibbonButton
        Me.NouveauDessin = Me.Factory.CreateRibbonButton
        Me.SupprimerDessin = Me.Factory.CreateRibbonButton
        Me.DessinRevise = Me.Factory.CreateRibbonButton
        Me.SuiviGroup = Me.Factory.CreateRibbonGroup
        Me.Courriel = Me.Factory.CreateRibbonButton
        Me.PlCourtTerme = Me.Factory.CreateRibbonButton
        Me.Rapport = Me.Factory.CreateRibbonButton
        Me.InscrireDIT = Me.Factory.CreateRibbonButton
        Me.InscrireDODC = Me.Factory.CreateRibbonButton
        Me.ProjetProprio = Me.Factory.CreateRibbonButton
        Me.UtilitaireGroup = Me.Factory.CreateRibbonGroup
        Me.Inscrire = Me.Factory.CreateRibbonButton
        Me.EnrgistrerMaJ = Me.Factory.CreateRibbonButton
        Me.AnnulerMaJ = Me.Factory.CreateRibbonButton
        Me.GroupCout = Me.Factory.CreateRibbonGroup
        Me.BtnBudget = Me.Factory.CreateRibbonButton
        Me.BtnPrepVent = Me.Factory.CreateRibbonButton
        Me.BtnVentClient = Me.Factory.CreateRibbonButton
        Me.BtnPaiement = Me.Factory.CreateRibbonButton
        Me.AnalyseGroup = Me.Factory.CreateRibbonGroup
        Me.NoUnique = Me.Factory.CreateRibbonButton
        Me.DateFin = Me.Factory.CreateRibbonButton
        Me.ChaineLien = Me.Factory.CreateRibbonButton
        Me.Verifier = Me.Factory.CreateRibbonButton
        Me.VerifierDateInv = Me.Factory.CreateRibbonButton
        Me.Comparer = Me.Factory.CreateRibbonButton
        Me.ToolGroup = Me.Factory.CreateRibbonGroup
        Me.BtnGabarit = Me.Factory.CreateRibbonButton
        Me.Intervenants = Me.Factory.CreateRibbonButton
        Me.BtnUniformat = Me.Factory.CreateRibbonButton
        Me.RecalcDA = Me.Factory.CreateRibbonButton
        Me.ReInit = Me.Factory.CreateRibbonButton
        Me.Parametre = Me.Factory.CreateRibbonButton
        Me.HelpGroup = Me.Factory.CreateRibbonGroup
        Me.MenuAide = Me.Factory.CreateRibbonMenu
        Me.btnAide = Me.Factory.CreateRibbonButton
        Me.BtnTrucs = Me.Factory.CreateRibbonButton
        Me.BtnAPropos = Me.Factory.CreateRibbonButton
        Me.Button1 = Me.Factory.CreateRibbonButton
        Me.Tab1.SuspendLayout()
        Me.DessinsGroup.SuspendLayout()
        Me.SuiviGroup.SuspendLayout()
        Me.UtilitaireGroup.SuspendLayout()
        Me.GroupCout.SuspendLayout()
        Me.AnalyseGroup.SuspendLayout()
        Me.ToolGroup.SuspendLayout()
        Me.HelpGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.Groups.Add(Me.DessinsGroup)
        Me.Tab1.Groups.Add(Me.SuiviGroup)
        Me.Tab1.Groups.Add(Me.UtilitaireGroup)
        Me.Tab1.Groups.Add(Me.GroupCout)
        Me.Tab1.Groups.Add(Me.AnalyseGroup)
        Me.Tab1.Groups.Add(Me.ToolGroup)
        Me.Tab1.Groups.Add(Me.HelpGroup)
        Me.Tab1.Label = "Construction"
        Me.Tab1.Name = "Tab1"
        '
        'DessinsGroup
        '
        Me.DessinsGroup.Items.Add(Me.Creerexcel)
        Me.DessinsGroup.Items.Add(Me.ImporterExcel)
        Me.DessinsGroup.Items.Add(Me.LiensConstruction)
        Me.DessinsGroup.Items.Add(Me.ShowDAView)
        Me.DessinsGroup.Items.Add(Me.NouveauDessin)
        Me.DessinsGroup.Items.Add(Me.SupprimerDessin)
        Me.DessinsGroup.Items.Add(Me.DessinRevise)
        Me.DessinsGroup.Label = "Dessins d'atelier"
        Me.DessinsGroup.Name = "DessinsGroup"
        '
        'Creerexcel
        '
        Me.Creerexcel.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Creerexcel.Label = "Créer classeur excel"
        Me.Creerexcel.Name = "Creerexcel"
        Me.Creerexcel.OfficeImageId = "HyperlinksVerify"
        Me.Creerexcel.ScreenTip = "Crée un classeur Excel"
        Me.Creerexcel.ShowImage = True
        Me.Creerexcel.SuperTip = "Crée un classeur Excel qui contient toutes les colonnes nécessaires pour creer la" & _
" liste des dessins d'atelier qui sera importe par le bouton Importer Excel"
        '
        'ImporterExcel
        '
        Me.ImporterExcel.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ImporterExcel.Label = "Importer dessins"
        Me.ImporterExcel.Name = "ImporterExcel"
        Me.ImporterExcel.OfficeImageId = "ImportExcel"
        Me.ImporterExcel.ScreenTip = "Importe la liste des dessins d'atelier"
        Me.ImporterExcel.ShowImage = True
        Me.ImporterExcel.SuperTip = "Crée toutes les activités d'approvisionnement nécessaire en se basant sur une li" & _
"ste de dessins d'atelier contenue dans un fichier Excel qui répond au format de " & _
"classeur défini par Créer Excel"
        '
        'LiensConstruction
        '
        Me.LiensConstruction.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.LiensConstruction.Label = "Lier à construction"
        Me.LiensConstruction.Name = "LiensConstruction"
        Me.LiensConstruction.OfficeImageId = "ConnectorTool"
        Me.LiensConstruction.ScreenTip = "Lier aux activites de construction"
        Me.LiensConstruction.ShowImage = True
        Me.LiensConstruction.SuperTip = "Ouvre une boîte de dialogue qui permet de créer les liens entre" & "les activités d'approvisonnement et " & _
"les activités de construction"
        '
        'ShowDAView
        '
        Me.ShowDAView.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ShowDAView.Label = "Affichage"
        Me.ShowDAView.Name = "ShowDAView"
        Me.ShowDAView.OfficeImageId = "DatasheetView"
        Me.ShowDAView.ShowImage = True
        '
        'NouveauDessin
        '
        Me.NouveauDessin.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.NouveauDessin.Label = "Nouveau dessin"
        Me.NouveauDessin.Name = "NouveauDessin"
        Me.NouveauDessin.OfficeImageId = "DesignMode"
        Me.NouveauDessin.ScreenTip = "Incorporer un nouveau dessin"
        Me.NouveauDessin.ShowImage = True
        Me.NouveauDessin.SuperTip = "Crée toutes les activités nécessaires pour ajouter un dessin à la liste des dess" & _
"ins d'atelier à suivre"
        '
        'SupprimerDessin
        '
        Me.SupprimerDessin.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.SupprimerDessin.Label = "Supprimer Dessin"
        Me.SupprimerDessin.Name = "SupprimerDessin"
        Me.SupprimerDessin.OfficeImageId = "DeleteItem"
        Me.SupprimerDessin.ScreenTip = "Supprimer un dessin"
        Me.SupprimerDessin.ShowImage = True
        Me.SupprimerDessin.SuperTip = "Supprime toutes les activités liée à un dessin d'atelier"
        '
        'DessinRevise
        '
        Me.DessinRevise.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.DessinRevise.Label = "Dessin Révisé"
        Me.DessinRevise.Name = "DessinRevise"
        Me.DessinRevise.OfficeImageId = "CopyToPersonalCalendar"
        Me.DessinRevise.ScreenTip = "Crée un dessin révisé"
        Me.DessinRevise.ShowImage = True
        Me.DessinRevise.SuperTip = "Lorsqu'un dessin doit être resoumis, crée les activités nécessaires pour suivre c" & _
"e dessin avec la mention révisé"
        '
        'SuiviGroup
        '
        Me.SuiviGroup.Items.Add(Me.Courriel)
        Me.SuiviGroup.Items.Add(Me.PlCourtTerme)
        Me.SuiviGroup.Items.Add(Me.Rapport)
        Me.SuiviGroup.Items.Add(Me.InscrireDIT)
        Me.SuiviGroup.Items.Add(Me.InscrireDODC)
        Me.SuiviGroup.Items.Add(Me.ProjetProprio)
        Me.SuiviGroup.Label = "SUIVI"
        Me.SuiviGroup.Name = "SuiviGroup"
        '
        'Courriel
        '
        Me.Courriel.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Courriel.Description = "Transmettre échéancier"
        Me.Courriel.Label = "Transmettre "
        Me.Courriel.Name = "Courriel"
        Me.Courriel.OfficeImageId = "GanttTaskNew"
        Me.Courriel.ScreenTip = "TRansmettre l'échéancier aux sous-tratants"
        Me.Courriel.ShowImage = True
        Me.Courriel.SuperTip = "Transmets aux sous-traitants laliste de leurs activités avec les dates prévues de " & _
"réalisation."
        '
        'PlCourtTerme
        '
        Me.PlCourtTerme.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.PlCourtTerme.Label = "Plan 3 semaines"
        Me.PlCourtTerme.Name = "PlCourtTerme"
        Me.PlCourtTerme.OfficeImageId = "PlanAMeeting"
        Me.PlCourtTerme.ScreenTip = "Affiche la planification a court terme"
        Me.PlCourtTerme.ShowImage = True
        Me.PlCourtTerme.SuperTip = "Affiche toutes les activités qui sont prévues dans un certain délais avant et apr" & _
"ès une date choisie"
        '
        'Rapport
        '
        Me.Rapport.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Rapport.Label = "Rapport de chantier"
        Me.Rapport.Name = "Rapport"
        Me.Rapport.OfficeImageId = "ReportInProgressGallery"
        Me.Rapport.ScreenTip = "Cree un rapport de chantier"
        Me.Rapport.ShowImage = True
        Me.Rapport.SuperTip = "Crée un rapport de chantier qui montre les activités à exécuter durant une période" & _
" définie par l'utilisateur.Ce rapport sera complété par le surintendant pour ind" & _
"iquer l'avancement des travaux"
        '
        'InscrireDIT
        '
        Me.InscrireDIT.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.InscrireDIT.Label = "Inscrire DIT"
        Me.InscrireDIT.Name = "InscrireDIT"
        Me.InscrireDIT.OfficeImageId = "QueryAppend"
        Me.InscrireDIT.ScreenTip = "Incrire une DIT"
        Me.InscrireDIT.ShowImage = True
        Me.InscrireDIT.SuperTip = "Affiche une boîte de dialogue qui aide à créer une activité pour contrôler la dem" & _
"ande d'information technique"
        '
        'InscrireDODC
        '
        Me.InscrireDODC.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.InscrireDODC.Label = "Inscrire ODC"
        Me.InscrireDODC.Name = "InscrireDODC"
        Me.InscrireDODC.OfficeImageId = "NewTaskRequest"
        Me.InscrireDODC.ScreenTip = "Incrire une ODC"
        Me.InscrireDODC.ShowImage = True
        Me.InscrireDODC.SuperTip = "Affiche une boîte de dialogue qui aide à créer toutes les activités requises pour" & _
" contrôler un ordre de changement"
        '
        'ProjetProprio
        '
        Me.ProjetProprio.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ProjetProprio.Label = "Copie Proprietaire"
        Me.ProjetProprio.Name = "ProjetProprio"
        Me.ProjetProprio.OfficeImageId = "AddOrRemoveAttendees"
        Me.ProjetProprio.ScreenTip = "Creer une copie denude de l'echeancier pour le proprietaire"
        Me.ProjetProprio.ShowImage = True
        Me.ProjetProprio.SuperTip = "Enlève dans l'échéancier, toutes les valeurs de coût et toutes les remarques et c" & _
"rée une copie de l'échéancier identifié proprio"
        '
        'UtilitaireGroup
        '
        Me.UtilitaireGroup.Items.Add(Me.Inscrire)
        Me.UtilitaireGroup.Items.Add(Me.EnrgistrerMaJ)
        Me.UtilitaireGroup.Items.Add(Me.AnnulerMaJ)
        Me.UtilitaireGroup.Label = "MISE À JOUR"
        Me.UtilitaireGroup.Name = "UtilitaireGroup"
        '
        'Inscrire
        '
        Me.Inscrire.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Inscrire.Label = "Inscrire Avancement"
        Me.Inscrire.Name = "Inscrire"
        Me.Inscrire.OfficeImageId = "RecordsSaveRecord"
        Me.Inscrire.ScreenTip = "Incrire avancement du projet"
        Me.Inscrire.ShowImage = True
        Me.Inscrire.SuperTip = "Affiche la table pour inscrire les informations notés sur le rapport de chantier d" & _
"ans l'échéancier"
        '
        'EnrgistrerMaJ
        '
        Me.EnrgistrerMaJ.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.EnrgistrerMaJ.Label = "Enregistrer Mise à jour"
        Me.EnrgistrerMaJ.Name = "EnrgistrerMaJ"
        Me.EnrgistrerMaJ.OfficeImageId = "SaveAll"
        Me.EnrgistrerMaJ.ScreenTip = "Enregistrer l'avancement du projet"
        Me.EnrgistrerMaJ.ShowImage = True
        Me.EnrgistrerMaJ.SuperTip = "Enregistre l'avancement du projet et crée un fichier archive de la mise à jour"
        '
        'AnnulerMaJ
        '
        Me.AnnulerMaJ.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.AnnulerMaJ.Label = "Annuler Mise à Jour"
        Me.AnnulerMaJ.Name = "AnnulerMaJ"
        Me.AnnulerMaJ.OfficeImageId = "CancelRequest"
        Me.AnnulerMaJ.ScreenTip = "Annule les informations d'avancement"
        Me.AnnulerMaJ.ShowImage = True
        Me.AnnulerMaJ.SuperTip = "Enlève dans l'échéancier, toutes les valeurs de coût et toutes les remarques et c" & _
"rée une copie de l'échéancier identifié proprio"
        '
        'GroupCout
        '
        Me.GroupCout.Items.Add(Me.BtnBudget)
        Me.GroupCout.Items.Add(Me.BtnPrepVent)
        Me.GroupCout.Items.Add(Me.BtnVentClient)
        Me.GroupCout.Items.Add(Me.BtnPaiement)
        Me.GroupCout.Label = "COÛTS"
        Me.GroupCout.Name = "GroupCout"
        '
        'BtnBudget
        '
        Me.BtnBudget.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.BtnBudget.Label = "Inscrire Budgets"
        Me.BtnBudget.Name = "BtnBudget"
        Me.BtnBudget.OfficeImageId = "Piggy"
        Me.BtnBudget.ShowImage = True
        '
        'BtnPrepVent
        '
        Me.BtnPrepVent.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.BtnPrepVent.Label = "Préparer Ventilation"
        Me.BtnPrepVent.Name = "BtnPrepVent"
        Me.BtnPrepVent.OfficeImageId = "PasteInk"
        Me.BtnPrepVent.ShowImage = True
        '
        'BtnVentClient
        '
        Me.BtnVentClient.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.BtnVentClient.Label = "Ventilation client"
        Me.BtnVentClient.Name = "BtnVentClient"
        Me.BtnVentClient.OfficeImageId = "MarkAllPagesAsRead"
        Me.BtnVentClient.ShowImage = True
        '
        'BtnPaiement
        '
        Me.BtnPaiement.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.BtnPaiement.Label = "Demande de paiement"
        Me.BtnPaiement.Name = "BtnPaiement"
        Me.BtnPaiement.OfficeImageId = "MergeToExistingPublication"
        Me.BtnPaiement.ShowImage = True
        '
        'AnalyseGroup
        '
        Me.AnalyseGroup.Items.Add(Me.NoUnique)
        Me.AnalyseGroup.Items.Add(Me.DateFin)
        Me.AnalyseGroup.Items.Add(Me.ChaineLien)
        Me.AnalyseGroup.Items.Add(Me.Verifier)
        Me.AnalyseGroup.Items.Add(Me.VerifierDateInv)
        Me.AnalyseGroup.Items.Add(Me.Comparer)
        Me.AnalyseGroup.Label = "ANALYSE"
        Me.AnalyseGroup.Name = "AnalyseGroup"
        '
        'NoUnique
        '
        Me.NoUnique.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.NoUnique.ImageName = "SmartArtRightToLeft"
        Me.NoUnique.Label = "No Unique"
        Me.NoUnique.Name = "NoUnique"
        Me.NoUnique.OfficeImageId = "SmartArtRightToLeft"
        Me.NoUnique.ScreenTip = "Atteindre activités avec No Unique"
        Me.NoUnique.ShowImage = True
        Me.NoUnique.SuperTip = "Atteindre une activité en donnant son numéro unique"
        '
        'DateFin
        '
        Me.DateFin.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.DateFin.Label = "Suivre Fin"
        Me.DateFin.Name = "DateFin"
        Me.DateFin.OfficeImageId = "DeliverableCreate"
        Me.DateFin.ScreenTip = "Aviser modification date fin"
        Me.DateFin.ShowImage = True
        Me.DateFin.SuperTip = "Si cette fonction est activé, chaque fois qu'une modification de l'échéancier modi" & _
"fie la date de fin du projet une boîte de dialogue indique ce changement. Clique" & _
"z de nouveau pour arrêter"
        '
        'ChaineLien
        '
        Me.ChaineLien.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ChaineLien.Label = "Voir Chemin de la tâche"
        Me.ChaineLien.Name = "ChaineLien"
        Me.ChaineLien.OfficeImageId = "TagToolbar"
        Me.ChaineLien.ShowImage = True
        '
        'Verifier
        '
        Me.Verifier.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Verifier.Label = "Vérifier échéancier"
        Me.Verifier.Name = "Verifier"
        Me.Verifier.OfficeImageId = "CheckInAll"
        Me.Verifier.ScreenTip = "Vérifier la conformité technique"
        Me.Verifier.ShowImage = True
        Me.Verifier.SuperTip = "Vérifie que l'échéancier est conforme sur le plan technique, il permet aussi de co" & _
"mparer deux" & "versions de l'échéancier"
        '
        'VerifierDateInv
        '
        Me.VerifierDateInv.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.VerifierDateInv.ImageName = "CalendarViewtasklist"
        Me.VerifierDateInv.Label = "Vérifier Dates Invalides"
        Me.VerifierDateInv.Name = "VerifierDateInv"
        Me.VerifierDateInv.OfficeImageId = "CalendarViewTaskList"
        Me.VerifierDateInv.ScreenTip = "Vérifier validité Dates de MAJ"
        Me.VerifierDateInv.ShowImage = True
        Me.VerifierDateInv.SuperTip = "Vérifie que l'échéancier est conforme sur le plan technique, il permet aussi de co" & _
"mparer deux" & "versions de l'échéancier"
        '
        'Comparer
        '
        Me.Comparer.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Comparer.Label = "Comparer échéancier"
        Me.Comparer.Name = "Comparer"
        Me.Comparer.OfficeImageId = "CompareProjects"
        Me.Comparer.ScreenTip = "Comparer deux versions de l'échéancier"
        Me.Comparer.ShowImage = True
        Me.Comparer.SuperTip = "Compare deux versions de l'échaéncier et affiche dnas la colonne code de vérificat" & _
"ion un code pour identifier les différences"
        '
        'ToolGroup
        '
        Me.ToolGroup.Items.Add(Me.BtnGabarit)
        Me.ToolGroup.Items.Add(Me.Intervenants)
        Me.ToolGroup.Items.Add(Me.BtnUniformat)
        Me.ToolGroup.Items.Add(Me.RecalcDA)
        Me.ToolGroup.Items.Add(Me.ReInit)
        Me.ToolGroup.Items.Add(Me.Parametre)
        Me.ToolGroup.Label = "Outils"
        Me.ToolGroup.Name = "ToolGroup"
        '
        'BtnGabarit
        '
        Me.BtnGabarit.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.BtnGabarit.Label = "Gabarits"
        Me.BtnGabarit.Name = "BtnGabarit"
        Me.BtnGabarit.OfficeImageId = "GroupOrganizationChartStyleClassic"
        Me.BtnGabarit.ShowImage = True
        '
        'Intervenants
        '
        Me.Intervenants.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Intervenants.Label = "Intervenants"
        Me.Intervenants.Name = "Intervenants"
        Me.Intervenants.OfficeImageId = "CoauthorCount"
        Me.Intervenants.ScreenTip = "Créer une liste de ressource"
        Me.Intervenants.ShowImage = True
        Me.Intervenants.SuperTip = "Crééeune iste de ressource générique qui pourra être utilisé pour affecter des in" & _
"tervenants aux activités"
        '
        'BtnUniformat
        '
        Me.BtnUniformat.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.BtnUniformat.Label = "Uniformat"
        Me.BtnUniformat.Name = "BtnUniformat"
        Me.BtnUniformat.OfficeImageId = "ImportExcel"
        Me.BtnUniformat.ScreenTip = "Importer des éléments Uniformat"
        Me.BtnUniformat.ShowImage = True
        Me.BtnUniformat.SuperTip = "Transforme les éléments Uniformat contenus dans un fichier Excel en activités Ms " & _
"Project en incluant les coûts"
        '
        'RecalcDA
        '
        Me.RecalcDA.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.RecalcDA.Description = "Recalculer Dessins d'atelier"
        Me.RecalcDA.Label = "Calculer Dessins"
        Me.RecalcDA.Name = "RecalcDA"
        Me.RecalcDA.OfficeImageId = "NewRecurringAppointment"
        Me.RecalcDA.ScreenTip = "Reclacule les dates des dessins d'atelier"
        Me.RecalcDA.ShowImage = True
        Me.RecalcDA.SuperTip = "Permets de reclcler les dessins d'atelier si des modifications anormales on été ap" & _
"portées."
        '
        'ReInit
        '
        Me.ReInit.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.ReInit.Description = "Réinitialise"
        Me.ReInit.Label = "Réinitialiser"
        Me.ReInit.Name = "ReInit"
        Me.ReInit.OfficeImageId = "Redo"
        Me.ReInit.ScreenTip = "Réinitialise affichge, tables, etc.."
        Me.ReInit.ShowImage = True
        Me.ReInit.SuperTip = "Permet d'ajouter ou de corriger les affichage vues filtres nécessaires à l'ensembl" & _
"e construction"
        '
        'Parametre
        '
        Me.Parametre.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Parametre.Description = "Paramètres"
        Me.Parametre.Label = "Paramètres"
        Me.Parametre.Name = "Parametre"
        Me.Parametre.OfficeImageId = "AddInManager"
        Me.Parametre.ShowImage = True
        '
        'HelpGroup
        '
        Me.HelpGroup.Items.Add(Me.MenuAide)
        Me.HelpGroup.Label = "AIDE"
        Me.HelpGroup.Name = "HelpGroup"
        '
        'MenuAide
        '
        Me.MenuAide.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.MenuAide.Items.Add(Me.btnAide)
        Me.MenuAide.Items.Add(Me.BtnTrucs)
        Me.MenuAide.Items.Add(Me.BtnAPropos)
        Me.MenuAide.Label = "Aide"
        Me.MenuAide.Name = "MenuAide"
        Me.MenuAide.OfficeImageId = "Info"
        Me.MenuAide.ShowImage = True
        '
        'btnAide
        '
        Me.btnAide.Label = "AIde"
        Me.btnAide.Name = "btnAide"
        Me.btnAide.ShowImage = True
        '
        'BtnTrucs
        '
        Me.BtnTrucs.Label = "Trucs et conseils"
        Me.BtnTrucs.Name = "BtnTrucs"
        Me.BtnTrucs.OfficeImageId = "JotHelpTour"
        Me.BtnTrucs.ShowImage = True
        '
        'BtnAPropos
        '
        Me.BtnAPropos.Label = "A propos"
        Me.BtnAPropos.Name = "BtnAPropos"
        Me.BtnAPropos.ShowImage = True
        '
        'Button1
        '
        Me.Button1.Label = "Button1"
        Me.Button1.Name = "Button1"
        Me.Button1.ShowImage = True
        '
        'RubanConstruction
        '
        Me.Name = "RubanConstruction"
        Me.OfficeMenu.Items.Add(Me.Button1)
        Me.RibbonType = "Microsoft.Project.Project"
        Me.Tabs.Add(Me.Tab1)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.DessinsGroup.ResumeLayout(False)
        Me.DessinsGroup.PerformLayout()
        Me.SuiviGroup.ResumeLayout(False)
        Me.SuiviGroup.PerformLayout()
        Me.UtilitaireGroup.ResumeLayout(False)
        Me.UtilitaireGroup.PerformLayout()
        Me.GroupCout.ResumeLayout(False)
        Me.GroupCout.PerformLayout()
        Me.AnalyseGroup.ResumeLayout(False)
        Me.AnalyseGroup.PerformLayout()
        Me.ToolGroup.ResumeLayout(False)
        Me.ToolGroup.PerformLayout()
        Me.HelpGroup.ResumeLayout(False)
        Me.HelpGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents DessinsGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents SuiviGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents UtilitaireGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents AnalyseGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents JourParJour As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents NoUnique As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents DateFin As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Verifier As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Comparer As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents HelpGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents Creerexcel As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ImporterExcel As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents LiensConstruction As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents NouveauDessin As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents SupprimerDessin As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents DessinRevise As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents PlCourtTerme As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Rapport As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents InscrireDIT As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents InscrireDODC As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Inscrire As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EnrgistrerMaJ As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents AnnulerMaJ As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ProjetProprio As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ReInit As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Courriel As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Parametre As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button1 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ToolGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents Intervenants As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents BtnUniformat As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents RecalcDA As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents MenuAide As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents btnAide As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents BtnAPropos As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ShowDAView As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents BtnTrucs As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ChaineLien As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents GroupCout As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents BtnBudget As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents BtnPaiement As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents BtnPrepVent As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents BtnVentClient As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents BtnGabarit As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents VerifierDateInv As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class

Partial Class ThisRibbonCollection

    <System.Diagnostics.DebuggerNonUserCode()> _
    Friend ReadOnly Property RubanConstruction() As RubanConstruction
        Get
            Return Me.GetRibbon(Of RubanConstruction)()
        End Get
    End Property
End Class
