Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Microsoft.Office.Core
Imports System.IO
Imports MSProject = Microsoft.Office.Interop.MSProject

Public NotInheritable Class ThisAddIn
    Public VersionAddin As Version
    Private Sub ThisAddIn_Startup() Handles Me.Startup

        MsApp = Globals.ThisAddIn.Application
        ' Rendre Msproject visible pour le manipuler
        MsApp.Visible = True

        ' Set global Language separator
        Sep = MsApp.ListSeparator

        ' INITIALISER LES PARAMÈTRES PAR DÉFAUT
        SubInitialisation.Initialiser()
        ' Créer les messages en fonction des langues disponibles
        Langues.CreerMessage()

        LangueRuban()

        ' Récupère les paramètres nécessaires pour une prise en charge efficace
        FixerOptions()

        ' Known from the start, so a new project's window compares its Macro with it as an opened one does.
        VersionAddin = If(Deployment.Application.ApplicationDeployment.IsNetworkDeployed, Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion, Version.Parse("0.0.0.0"))

        ActiverRuban(True, False, False)
        ' These user keys are written on every startup, under the 16.0 key only.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\MS Project\general", "DisableBootToOfficeStart", 0)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\MS Project\Options\Scheduling", "NewTasksAreManuallyScheduled", 1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\MS Project\Options\General", "Ask for Summary Info at New", 1)
        ' PersonalTemplates is set only when absent, so a path the user chose is kept.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\MS Project\Options\Save", "PersonalTemplates", Nothing) Is Nothing Then
            Dim str As String = System.Environment.GetEnvironmentVariable("APPDATA") + "\Microsoft\MS Project\16"
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\MS Project\Options\Save", "PersonalTemplates", str)
        End If

    End Sub

    ''' <summary>
    ''' A project with a path is handled as an existing file, and one without a path as a new
    ''' project.
    ''' </summary>
    Private Sub Application_NewProject(ByVal pj As MSProject.Project) Handles Application.NewProject
        Dim InterfaceHeures As New frmHeures
        Dim InterfaceOptionTemps As New frmOptionTemps

        ' On affecte le projet ouvert à la variable générale
        ProjetOuvre = pj

        ' Each project starts without end tracking and without drawing import.
        SuivreFinActif = False
        ImportDessins = False


        ' pour fermer le fichier global créé automatiquement avec la première instanciation de microsoft project
        If ProjetOuvre.Name <> "Global.MPT" Then
            ' Faire le test sur le fichier
            ' *******
            If String.IsNullOrEmpty(ProjetOuvre.Path) Then
                ' Si chemin non définit, c'est un nouveau projet
                ProjetExistantOpen = False
                OuvrirNouveauProjet(pj)
            Else
                ProjetExistantOpen = True
                OuvrirProjetExistant(pj)
                If EnSauvegarde = False Then
                    ' Same naming rule as on save. The headers are written only when no journal
                    ' exists, so an existing journal keeps its entries.
                    NomJournal = Left(pj.FullName, Len(pj.FullName) - 4) + "Journal.txt"
                    ' si le fichier journal n'existe pas et que le projet n'est pas en sauvegarde alors, ont créer le fichier journal du projet courant
                    If My.Computer.FileSystem.FileExists(NomJournal) = False Then
                        EcrireJournal(StrEntetePasJournal, NomJournal)
                        EcrireJournal(strEnteteTitre, NomJournal)
                    End If
                End If

            End If

            ' Cleared after opening so the first manual edit is checked and logged.
            CopieEnCours = False

            InterfaceHeures.Dispose()
            InterfaceOptionTemps.Dispose()

        End If

    End Sub


    ''' <summary>
    ''' New project flow: language, fields, tasks, resources, document properties, working hours,
    ''' then a first save.
    ''' </summary>
    Public Sub OuvrirNouveauProjet(ByVal Pj As MSProject.Project)

        Dim InterfaceHeures As New frmHeures
        Dim InterfaceNbr As frmOptionTemps
        Dim DocProp As Microsoft.Office.Core.DocumentProperties
        Dim Propriete As DocumentProperty
        Dim BoutonOK As Boolean = False
        Dim Compteur As Integer
        Dim LangueProjet As MsoLanguageID

        Dim interfaceLangue As New FrmLangue

        InterfaceNbr = New frmOptionTemps

        ' Vérifier si propriété CustomField dans le projet
        '********************


        ' DOCPROP Propriete personnalisée ajoutée au projet
        DocProp = DirectCast(Pj.CustomDocumentProperties, DocumentProperties)
        Compteur = 0
        If DocProp.Count <> 0 Then
            For Each Propriete In DocProp
                If Propriete.Type = MsoDocProperties.msoPropertyTypeNumber Then
                    ' The value of each numeric custom property is passed to CustomFieldDelete
                    ' before the fields are initialised below.
                    MsApp.CustomFieldDelete(Propriete.Value)
                End If
            Next

        End If

        ' rendre visible l'élément analyse logique dans la ligne de requete du projet
        '***************
        Pj.NewTasksCreatedAsManual = False

        ' Initialiser tous les champs
        '***************
        SubInitialisation.InitialiserChamps(Pj)

        ' Choix de la langue
        ' ***********************
        interfaceLangue.Label1.Text = strChoixLangue
        interfaceLangue.ShowDialog()

        Cancel = False

        LangueProjet = MsApp.Application.LocaleID
        ' The strings are rewritten only when the chosen language differs from Project's locale;
        ' otherwise they keep the values they already hold.
        If (ChoixLangue = LangueProjet) = False Then
            'si la langue par defaut de msproject est differente du choix de la langue par l'utilisateur alors on redéfinit les constantes

            ' Créer le DocumentProperties
            Select Case ChoixLangue


                ' 1036 and 1033 are the Windows locale IDs for French (France) and English (United
                ' States).
                Case 1036 'la langue est Francaise
                    EtatRevise = "Révisé"
                    EtatResoumet = "Resoumettre"
                    EtatOK = "En Attente"
                    EtatCorrige = "Révisé avec correction"
                    strGroupeConsultant = "CO"
                    strGroupeFournisseur = "FO"
                    strGroupeSpecialise = "ES"
                    strGroupeEG = "EG"
                    strGroupeProprio = "CL"
                    strArchitecte = "Architecte"
                    strStructure = "Ingénieur en structure"
                    strMecanique = "Ingénieur en mécanique"
                    strElectricite = "Ingénieur en électricité"
                    strProp = "Client"
                    strEG = "Entrepreneur général"
                    strOctroiSC = "Octroi des sous-contrats"
                    strPrepDessins = "Préparation des dessins d'atelier"
                    strAppDessins = "Approbation des dessins d'atelier"
                    strApprovisionnement = "Approvisionnement"
                    strFabLiv = "Fabrication/Livraison"
                    prefixAppDessins = "Approbation du dessin "
                    prefixAppEchantillon = "Approbation de l'échantillon "
                    prefixAppFiche = "Approbation de la fiche "
                    prefixPrepDessins = "Préparation du dessin "
                    prefixPrepEchantillon = "Préparation de l'échantillon "
                    prefixPrepFiche = "Préparation de la fiche "
                    prefixFabDessins = "Fabrication/Livraison "
                    prefixOctroiSC = "Octroi du sous contrat de "
                    strODC = "DC "
                    prefPrixODC = "Préparer prix pour "
                    strODC = " DC "
                    prefModifNoODC = "Demande de changement No. "
                    prefPrixODC = "Préparer prix pour "
                    prefApArchODC = "Négociation avec les consultants pour "
                    prefApProp = "Émission ODC "
                    ExecODC = "Exécuter "
                    TitreODC = "Demandes de changement"
                    msg1ODC = "Émission "



                    ' Langue is stored only for 1036 or 1033. Any other choice that differs from
                    ' the locale leaves no Langue property and the strings unchanged, and the
                    ' language is asked for again when the file is next opened.
                    DocProp.Add("Langue", False, MsoDocProperties.msoPropertyTypeNumber, 1036, Reflection.Missing.Value)

                Case 1033 'La langue est Anglaise

                    EtatRevise = "Revised"
                    EtatResoumet = "Resubmit"
                    EtatOK = "Pending"
                    EtatCorrige = "Revised with correction"
                    strGroupeConsultant = "CO"
                    strGroupeFournisseur = "SU"
                    strGroupeSpecialise = "SC"
                    strGroupeEG = "GC"
                    strGroupeProprio = "OW"
                    strArchitecte = "Architect"
                    strStructure = "Structural engineer"
                    strMecanique = "Mechanical engineer"
                    strElectricite = "Electrical engineer"
                    strProp = "Owner"
                    strEG = "General contractor"
                    strOctroiSC = "Awarding subcontract"
                    strPrepDessins = "Prepare shop drawings"
                    strAppDessins = "Approve shop drawings"
                    strApprovisionnement = "Procurement"
                    strFabLiv = "Manufacturing/Delivery"
                    prefixAppDessins = "Approval of drawing "
                    prefixAppEchantillon = "Approval of sample "
                    prefixAppFiche = "Approval of spec sheet "
                    prefixPrepDessins = "Shop drawings preparation "
                    prefixPrepEchantillon = "Sample Preparation "
                    prefixPrepFiche = "Spec sheet Preparation "
                    prefixFabDessins = "Manufacturing/Delivery "
                    prefixOctroiSC = "Subcontract Awarding "
                    strODC = "CO "
                    prefModifNoODC = "Change Request No. "
                    prefPrixODC = "Prepare price for "
                    prefApArchODC = "Price approval for "
                    prefApProp = "Receive Change Order for "
                    ExecODC = "Perform "
                    TitreODC = "Change Requests"
                    msg1ODC = "Reception "

                    DocProp.Add("Langue", False, MsoDocProperties.msoPropertyTypeNumber, 1033, Reflection.Missing.Value)

            End Select

        Else
            ' When the choice matches the locale, the locale itself is stored as the language.
            DocProp.Add("Langue", False, MsoDocProperties.msoPropertyTypeNumber, MsApp.Application.LocaleID, Reflection.Missing.Value)
        End If

        ' Mettre à 0 les différents compteurs
        '******************

        NouveauProjet = True
        ' The journal needs NouvelleTache False, so task edits aren't logged until ProjectTaskNew
        ' clears it.
        NouvelleTache = True

        ' Insérer toutes les tâches, sauf les livrables fournisseur
        '*******************
        CreerTout(True)


        ' Inscrire les ressources dans le fichier de données
        '**********************
        SubInitialisation.AjouterRessources(Pj)
        ' From here on, resource changes are written to the journal, since that handler logs only
        ' while Verification is False.
        Verification = False

        If ExistePropriete(Pj, "Macro") = False Then
            ' Inscrire le nom du fichier maccro avec le numéro de version dans fichier microsoft project
            DocProp = DirectCast(Pj.CustomDocumentProperties, DocumentProperties)

            ' Ver is stored here and read back on opening to compare the file with the add-in.
            DocProp.Add("Macro", False, MsoDocProperties.msoPropertyTypeString, Ver)
        End If

        'Activer le rubant
        ActiverRuban(True, False, True)


        DocProp.Add("DIT", False, MsoDocProperties.msoPropertyTypeString, NomDIT)
        DocProp.Add("ODC", False, MsoDocProperties.msoPropertyTypeString, NomODC)

        'Rendre visibles la section consacrée au Projet et la section consacrée à la Tâche dans la vue Liste de Project
        Pj.DisplayProjectSummaryTask = True

        ' Permettre la sélection des différents horaires de travail
        '****************
        InterfaceNbr.ShowDialog()

        ' Enregistrer le projet dans la base de données
        '****************
        On Error Resume Next

        ' With no name given, SaveAs shows its dialog. Any error it raises only shows msg3AppProj,
        ' and the form is still disposed below.
        Pj.SaveAs(, MSProject.PjFileFormat.pjMPP)

        ' c'est parce que dans la boite de dialogue SKP trop guosse
        If Err.Number <> 0 Then MsgBox(msg3AppProj)

        ' Refermer les formulaires
        '****************
        InterfaceNbr.Dispose()
        InterfaceHeures.Dispose()
        interfaceLangue.Dispose()

    End Sub

    Public Sub OuvrirProjetExistant(ByVal Pj As MSProject.Project)

        Dim DocProp As DocumentProperties
        Dim InterfaceHeures As New frmHeures
        Dim FrmAvis As New FrmAvisVersion
        Dim interfaceNbr As New frmOptionTemps
        Dim msg As MsgBoxResult
        '*****
        Dim Ma1 As Version
        Dim Mv2 As DocumentProperty
        Dim interfaceLangue As New FrmLangue

        DocProp = DirectCast(Pj.CustomDocumentProperties, DocumentProperties)

        If ExistePropriete(Pj, "Macro") = True Then
            '   On récupère le nom du fichier macro contenu dans le fichier microsoft project
            '   **********************

            ' Si le fichier est équipé de AL
            '*************
            If ExistePropriete(Pj, "Appro") = True Then
                If DocProp("Appro").Value = True Then
                    ActiverRuban(True, True, True)
                Else
                    ActiverRuban(True, False, True)
                End If
            Else
                ' Sinon côté Interface, remettre à zéro
                ' **************
                ActiverRuban(True, False, True)
            End If

            'Récupérer la version de Microsoft Project ouvert
            If Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
                VersionAddin = Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion
            Else
                VersionAddin = Version.Parse("0.0.0.0")
            End If

            ' Récupèrer le fichier addin inclus avec le fichier Microsoft Project
            ' ***************
            Ma1 = If(InStr(UCase(DocProp("Macro").Value), "DEBUG") = 0,
                     Version.Parse(Trim(Replace(UCase(DocProp("Macro").Value), "ADDIN", ""))),
                     Version.Parse("1.0.0.0")
                    )

            If VersionAddin.ToString <> "0.0.0.0" Then
                ' Seulement si le programme est en mode réseau
                ' Initialiser la confirmation du numéro de version du fichier par défaut, activer tout l'interface
                If Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion().CompareTo(Ma1) > 0 Then

                    ActiverRuban(True, False, False)


                    ' Si le fichier est plus vieux que la version 
                    ' ***************

                    FrmAvis.Label1.Text = AvecFrmAvisVersion
                    FrmAvis.Label2.Text = ChoixFrmAvisVersion
                    FrmAvis.CmbReinit.Enabled = True
                    FrmAvis.CmbReinit.Visible = True
                    FrmAvis.CmbMiseAJour.Enabled = False
                    FrmAvis.CmbMiseAJour.Visible = False
                    FrmAvis.CmbAnnuler.Enabled = False
                    FrmAvis.CmbAnnuler.Visible = False
                    FrmAvis.CmbAnnuler.Text = strOK
                    FrmAvis.ShowDialog()
                ElseIf Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion().CompareTo(Ma1) < 0 Then

                    ' Si le fichier est plus récent que la version

                    ' ***************


                    FrmAvis.Label1.Text = RecentefrmAvisVersion
                    FrmAvis.Label2.Text = MiseAjourfrmAvisVersion
                    FrmAvis.CmbReinit.Enabled = False
                    FrmAvis.CmbReinit.Visible = False
                    FrmAvis.CmbMiseAJour.Enabled = True
                    FrmAvis.CmbMiseAJour.Visible = True
                    FrmAvis.CmbAnnuler.Enabled = True
                    FrmAvis.CmbAnnuler.Visible = True
                    FrmAvis.CmbAnnuler.Text = strOK
                    FrmAvis.ShowDialog()

                    ' Si on refuse de mettre à jour le fichier du projet sur la base du programme
                    ' ***************

                    If Cancel = True Then
                        ProjetExistantOpen = False
                        FrmAvis.Dispose()
                        Return
                    End If
                    'On considere que le plus version le macro pris en charge est plus acutel que le projet actuellement ouvert
                    'la versn Du macro est plus recente que la vesion de project
                    ProjetExistantOpen = False
                    InitialiserChamps(Pj)


                Else
                    ' Sinon, si la version est la même, on renvoi la variable du module d'état à "projet ouvert" à false
                    ' *******************
                    ProjetExistantOpen = False
                    InitialiserChamps(Pj)
                End If


            Else
                MsgBox("VErsion Debug")
                FrmAvis.Label1.Text = AvecFrmAvisVersion
                FrmAvis.Label2.Text = ChoixFrmAvisVersion
                FrmAvis.CmbReinit.Enabled = True
                FrmAvis.CmbReinit.Visible = True
                FrmAvis.CmbMiseAJour.Enabled = False
                FrmAvis.CmbMiseAJour.Visible = False
                FrmAvis.CmbAnnuler.Enabled = False
                FrmAvis.CmbAnnuler.Visible = False
                FrmAvis.CmbAnnuler.Text = strOK
                FrmAvis.ShowDialog()
                ProjetExistantOpen = False

            End If


        Else
            ' Si le fichier n'est pas équipé de launcher
            ' ******************

            ActiverRuban(True, False, False)

            FrmAvis.Label1.Text = SansFrmAvisVersion
            FrmAvis.Label2.Text = ChoixFrmAvisVersion
            FrmAvis.CmbMiseAJour.Enabled = False
            FrmAvis.CmbMiseAJour.Visible = False
            FrmAvis.CmbReinit.Visible = False
            FrmAvis.CmbReinit.Enabled = False
            FrmAvis.CmbAnnuler.Text = strOK
            FrmAvis.ShowDialog()

            ' Si on refuse de mettre à jour le fichier du projet sur la base du programme
            ' ***************
            If Cancel = True Then
                ProjetExistantOpen = False

                FrmAvis.CmbAnnuler.Text = strAnnuler
                FrmAvis.Dispose()
                InterfaceHeures.Dispose()
                interfaceNbr.Dispose()
                interfaceLangue.Dispose()
                Return
            End If


        End If

        ' Vérifier si la propriété Langue existe dans le fichier
        '******************

        If ExistePropriete(Pj, "Langue") = False Then

            interfaceLangue.Label1.Text = StrLangueChoisi
            interfaceLangue.ShowDialog()
            DocProp.Add("Langue", False, MsoDocProperties.msoPropertyTypeNumber, ChoixLangue, Reflection.Missing.Value)
        Else
            ' The stored language wins over any earlier choice.
            ChoixLangue = DocProp("Langue").Value
        End If

        If (ChoixLangue = MsApp.LocaleID) = False Then
            'ICI QUAND L'UTILISTEUR CHOISI UNE LANGUE DIFERENTE DE CELLE DE project ALORS METTRE A JOUR LE MODULE CONSTANTE

            Select Case ChoixLangue


                Case 1036 'la langue est Francaise
                    EtatRevise = "Révisé"
                    EtatResoumet = "Resoumettre"
                    EtatOK = "En Attente"
                    EtatCorrige = "Révisé avec correction"
                    strGroupeConsultant = "CO"
                    strGroupeFournisseur = "FO"
                    strGroupeSpecialise = "ES"
                    strGroupeEG = "EG"
                    strGroupeProprio = "CL"
                    strArchitecte = "Architecte"
                    strStructure = "Ingénieur en structure"
                    strMecanique = "Ingénieur en mécanique"
                    strElectricite = "Ingénieur en électricité"
                    strProp = "Client"
                    strEG = "Entrepreneur général"
                    strOctroiSC = "Octroi des sous-contrats"
                    strPrepDessins = "Préparation des dessins d'atelier"
                    strAppDessins = "Approbation des dessins d'atelier"
                    strApprovisionnement = "Approvisionnement"
                    strFabLiv = "Fabrication/Livraison"
                    prefixAppDessins = "Approbation du dessin "
                    prefixAppEchantillon = "Approbation de l'échantillon "
                    prefixAppFiche = "Approbation de la fiche "
                    prefixPrepDessins = "Préparation du dessin "
                    prefixPrepEchantillon = "Préparation de l'échantillon "
                    prefixPrepFiche = "Préparation de la fiche "
                    prefixFabDessins = "Fabrication/Livraison "
                    prefixOctroiSC = "Octroi du sous contrat de "
                    strODC = " DC "
                    prefModifNoODC = "Demande de changement No. "
                    prefPrixODC = "Préparer prix pour "
                    prefApArchODC = "Négociation avec les consultants pour "
                    prefApProp = "Émission ODC "
                    ExecODC = "Exécuter "
                    TitreODC = "Demandes de changement"
                    msg1ODC = "Émission "


                Case 1033 'La langue est Anglaise

                    EtatRevise = "Revised"
                    EtatResoumet = "Resubmit"
                    EtatOK = "Pending"
                    EtatCorrige = "Revised with correction"
                    strGroupeConsultant = "CO"
                    strGroupeFournisseur = "SU"
                    strGroupeSpecialise = "SC"
                    strGroupeEG = "GC"
                    strGroupeProprio = "OW"
                    strArchitecte = "Architect"
                    strStructure = "Structural engineer"
                    strMecanique = "Mechanical engineer"
                    strElectricite = "Electrical engineer"
                    strProp = "Owner"
                    strEG = "General contractor"
                    strOctroiSC = "Awarding subcontract"
                    strPrepDessins = "Prepare shop drawings"
                    strAppDessins = "Approve shop drawings"
                    strApprovisionnement = "Procurement"
                    strFabLiv = "Manufacturing/Delivery"
                    prefixAppDessins = "Approval of drawing "
                    prefixAppEchantillon = "Approval of sample "
                    prefixAppFiche = "Approval of spec sheet "
                    prefixPrepDessins = "Shop drawings preparation "
                    prefixPrepEchantillon = "Sample Preparation "
                    prefixPrepFiche = "Spec sheet Preparation "
                    prefixFabDessins = "Manufacturing/Delivery "
                    prefixOctroiSC = "Subcontract Awarding "
                    strODC = "CO "
                    prefModifNoODC = "Change Request No. "
                    prefPrixODC = "Prepare price for "
                    prefApArchODC = "Price approval for "
                    prefApProp = "Receive Change Order for "
                    ExecODC = "Perform "
                    TitreODC = "Change Requests"
                    msg1ODC = "Reception "

            End Select

        End If

        ' Récupèrer les données du fichier

        If ExistePropriete(Pj, "DIT") = True Then

            ' With a stored DIT name, the ribbon button shows its registered labels. Without one,
            ' the current NomDIT is stored.
            NomDIT = DocProp("DIT").Value
            Globals.Ribbons.RubanConstruction.InscrireDIT.Label = InscrireDITLabel
            Globals.Ribbons.RubanConstruction.InscrireDIT.ScreenTip = InscrireDITScreenTip
            Globals.Ribbons.RubanConstruction.InscrireDIT.SuperTip = InscrireDITSuperTip

        Else
            DocProp.Add("DIT", False, MsoDocProperties.msoPropertyTypeString, NomDIT)
        End If

        If ExistePropriete(Pj, "ODC") = True Then

            NomODC = DocProp("ODC").Value
            Globals.Ribbons.RubanConstruction.InscrireDODC.Label = InscrireDODCLabel
            Globals.Ribbons.RubanConstruction.InscrireDODC.ScreenTip = InscrireDODCScreenTip
            Globals.Ribbons.RubanConstruction.InscrireDODC.SuperTip = InscrireDODCSuperTip

        Else
            DocProp.Add("ODC", False, MsoDocProperties.msoPropertyTypeString, NomODC)
        End If

        If ExistePropriete(Pj, "DureeApprobation") = True Then

            ' Without this property, gstrDureeApprobation keeps its previous value.
            gstrDureeApprobation = DocProp("DureeApprobation").Value

        End If

        ' Refermer les formulaires
        '****************
        InterfaceHeures.Dispose()
        interfaceNbr.Dispose()
        FrmAvis.Dispose()
        interfaceLangue.Dispose()

    End Sub

    Private Sub Application_ProjectAfterSave() Handles Application.ProjectAfterSave

        Dim Entree As String
        Dim Position As Integer
        Dim DateSauvegarde As String

        ' Error resuming covers the whole handler. A journal that can't be written or deleted
        ' never stops the save; the entry is simply lost.
        On Error Resume Next

        ' Réalisation du journal et de la date de sauvegarde
        ' Nouveau projet
        If NouveauJournal = True Then
            ' The journal lives beside the project. The last 4 characters (".mpp") are dropped and
            ' "Journal.txt" is added, so "Tour.mpp" gives "TourJournal.txt". The saved project is
            ' the active one.
            NomJournal = Left(MsApp.ActiveProject.FullName, Len(MsApp.ActiveProject.FullName) - 4) + "Journal.txt"
            ' S'il s'agit d'une première sauvegarde, effacer le fichier antérieur
            If My.Computer.FileSystem.FileExists(NomJournal) = True Then My.Computer.FileSystem.DeleteFile(NomJournal)
            Entree = StrCreationFichier & MsApp.ActiveProject.CurrentDate
            EcrireJournal(Entree, NomJournal)

            EcrireJournal(strEnteteTitre, NomJournal)

            ' Projet existant sous un autre nom?
        ElseIf AncienNom <> MsApp.ActiveProject.FullName Then

            ' Ecrire dans ancien fichier que ancien projet enregistré sous nouveau nom
            NomJournal = Left(AncienNom, Len(AncienNom) - 4) + "Journal.txt"
            DateSauvegarde = FormatDateTime(Now, DateFormat.GeneralDate)
            Entree = DateSauvegarde & vbTab & strEnteteSaveas & MsApp.ActiveProject.Name
            ' Ecrire l'entrée
            EcrireJournal(Entree, NomJournal)

            ' Pour copier correctament nom de l'ancien fichier
            Position = InStr(NomJournal, "Journal.txt")
            ' "Journal.txt" is 11 characters long, so this keeps the old project path without its
            ' extension. "TourJournal.txt" (15) gives 4, which keeps "Tour".
            Position = Len(NomJournal) - 11
            Entree = Left(NomJournal, Position)

            ' Ecrire dans nouveau fichier que ancien projet copié dans nouveau projet
            NomJournal = Left(MsApp.ActiveProject.FullName, Len(MsApp.ActiveProject.FullName) - 4) + "Journal.txt"
            EcrireJournal(strEnteteTitre, NomJournal)

            DateSauvegarde = FormatDateTime(Now, DateFormat.GeneralDate)
            Entree = DateSauvegarde & vbTab & strEnteteCopy & Entree
            EcrireJournal(Entree, NomJournal)

            EcrireJournal(strEnteteTitre, NomJournal)

        Else

            ' Projet enregistré sous l'ancien nom
            ' *******************

            ' Ajouter date et heure dans le fichier journal
            DateSauvegarde = FormatDateTime(Now, DateFormat.GeneralDate)
            Entree = DateSauvegarde & vbTab & strEnteteSave
            NomJournal = Left(MsApp.ActiveProject.FullName, Len(MsApp.ActiveProject.FullName) - 4) + "Journal.txt"

            ' Ecrire l'entrée
            EcrireJournal(Entree, NomJournal)

        End If

    End Sub

    Private Sub Application_ProjectBeforeResourceChange(ByVal res As MSProject.Resource, ByVal Field As MSProject.PjField, ByVal NewVal As Object, ByRef Cancel As Boolean) Handles Application.ProjectBeforeResourceChange

        Dim TexteAdditionnel As String
        Dim Valeur As String
        Dim nomfield As String
        nomfield = Application.FieldConstantToFieldName(Field)

        ' Conserver la nouvelle valeur ajoutée
        ' *******************
        If IsNumeric(NewVal) Then Valeur = Str(NewVal) Else Valeur = NewVal

        ' Enregistrer le changement dans le fichier Journal si requis
        ' ****************
        If Verification = False Then
            ' Resource lines keep the task line columns. "Resources" with the ID goes where the
            ' task ID goes, and the UniqueID column stays empty, so the whole journal reads as one
            ' table.
            TexteAdditionnel = FormatDateTime(Now, DateFormat.GeneralDate) & vbTab & "Resources " & Str(res.ID) & vbTab & vbTab & res.Name & vbTab & nomfield & vbTab & Valeur & vbNewLine
            Construction_2017.EcrireJournal(TexteAdditionnel, "")
        End If

    End Sub

    Private Sub Application_ProjectBeforeSave(ByVal pj As MSProject.Project, ByVal SaveAsUi As Boolean, ByRef Cancel As Boolean) Handles Application.ProjectBeforeSave

        ' Obtenir l'ancien nom avant réenregistrement
        ' ********************
        If IsNothing(pj) = False Then
            If String.IsNullOrEmpty(pj.Path) Then
                ' An empty path means the project was never saved, so ProjectAfterSave starts a
                ' fresh journal. AncienNom keeps its previous value in that case.
                NouveauJournal = True
            Else
                NouveauJournal = False
                AncienNom = pj.FullName
            End If

        End If

    End Sub

    ''' <summary>
    ''' Renames the drawing chain of a type 1 or type 11 task so that the preparation, approval and
    ''' fabrication/delivery names share one suffix. CopieEnCours stays True while renaming, so the
    ''' change events raised by these renames skip their checks and journal writes.
    ''' </summary>
    Sub ChangerNom(ByVal Tache As MSProject.Task, ByVal NewValue As String)
        Dim ancienNomTache As String
        Dim nouveauNom As String
        Dim TacheSC As MSProject.Task

        CopieEnCours = True

        ancienNomTache = Tache.Name
        nouveauNom = NewValue

        Select Case Tache.GetField(TypeActID)

            Case 1
                ' Si Préparer Dessin
                If InStr(ancienNomTache, prefixPrepDessins) Then
                    ancienNomTache = Replace(ancienNomTache, prefixPrepDessins, "")
                    nouveauNom = Replace(nouveauNom, prefixPrepDessins, "")
                    Tache.Name = prefixPrepDessins & nouveauNom
                    ' The chain is reached by position: the first successor is the approval task,
                    ' and its first successor is the fabrication task. A missing successor makes
                    ' the index throw.
                    Tache.SuccessorTasks(1).Name = prefixAppDessins & nouveauNom
                    Tache.SuccessorTasks(1).SuccessorTasks(1).Name = prefixFabDessins & nouveauNom
                ElseIf InStr(ancienNomTache, prefixPrepFiche) Then
                    ancienNomTache = Replace(ancienNomTache, prefixPrepFiche, "")
                    nouveauNom = Replace(nouveauNom, prefixPrepFiche, "")
                    Tache.Name = prefixPrepFiche & nouveauNom
                    Tache.SuccessorTasks(1).Name = prefixAppFiche & nouveauNom
                    Tache.SuccessorTasks(1).SuccessorTasks(1).Name = prefixFabDessins & nouveauNom
                ElseIf InStr(ancienNomTache, prefixPrepEchantillon) Then
                    ancienNomTache = Replace(ancienNomTache, prefixPrepEchantillon, "")
                    nouveauNom = Replace(nouveauNom, prefixPrepEchantillon, "")
                    Tache.Name = prefixPrepEchantillon & nouveauNom
                    Tache.SuccessorTasks(1).Name = prefixAppEchantillon & nouveauNom
                    Tache.SuccessorTasks(1).SuccessorTasks(1).Name = prefixFabDessins & nouveauNom
                End If

                If Tache.OutlineParent.GetField(TypeActID) = 11 Then
                    For Each TacheSC In Tache.OutlineParent.OutlineChildren
                        If InStr(TacheSC.Name, prefixPrepDessins) Then
                            TacheSC.Name = prefixPrepDessins & nouveauNom
                            TacheSC.SuccessorTasks(1).Name = prefixAppDessins & nouveauNom
                        ElseIf InStr(TacheSC.Name, prefixPrepEchantillon) Then
                            TacheSC.Name = prefixPrepEchantillon & nouveauNom
                            TacheSC.SuccessorTasks(1).Name = prefixAppEchantillon & nouveauNom
                        ElseIf InStr(TacheSC.Name, prefixPrepFiche) Then
                            TacheSC.Name = prefixPrepFiche & nouveauNom
                            TacheSC.SuccessorTasks(1).Name = prefixAppFiche & nouveauNom
                        End If
                    Next
                    Tache.OutlineParent.OutlineChildren(1).SuccessorTasks(1).SuccessorTasks(1).Name = prefixFabDessins & nouveauNom
                End If

            Case 11
                ' Si c'est un sous-contrat
                nouveauNom = NewValue
                ' For a subcontract, the typed value is used as is, without stripping a prefix,
                ' for each preparation child and its approval task.
                For Each TacheSC In Tache.OutlineChildren
                    If InStr(TacheSC.Name, prefixPrepDessins) Then
                        TacheSC.Name = prefixPrepDessins & nouveauNom
                        TacheSC.SuccessorTasks(1).Name = prefixAppDessins & nouveauNom
                    ElseIf InStr(TacheSC.Name, prefixPrepEchantillon) Then
                        TacheSC.Name = prefixPrepEchantillon & nouveauNom
                        TacheSC.SuccessorTasks(1).Name = prefixAppEchantillon & nouveauNom
                    ElseIf InStr(TacheSC.Name, prefixPrepFiche) Then
                        TacheSC.Name = prefixPrepFiche & nouveauNom
                        TacheSC.SuccessorTasks(1).Name = prefixAppFiche & nouveauNom
                    End If
                Next
                ' There is only one fabrication/delivery task, reached through the first child's
                ' chain, so the subcontract needs at least one child.
                Tache.OutlineChildren(1).SuccessorTasks(1).SuccessorTasks(1).Name = prefixFabDessins & nouveauNom

        End Select
        CopieEnCours = False
    End Sub

    ''' <summary>
    ''' Checks and logs manual task edits. It runs for every field change, including those this
    ''' add-in makes itself, so CopieEnCours, CorrectionEnCours, ImportDessins, NouvelleTache,
    ''' Verification and OKImporter decide what is checked and logged.
    ''' </summary>
    Private Sub Application_ProjectBeforeTaskChange(ByVal tsk As MSProject.Task,
            ByVal Field As MSProject.PjField, ByVal NewVal As Object, ByRef Cancel As Boolean) Handles Application.ProjectBeforeTaskChange
        ' **********************
        ' Permet de capter tout changement dans la base de données
        '
        ' Déclarations de :
        ' - tsk -> La tâche en cours de modification ( objet )
        ' - Field -> Le champ modifié ( Typename )
        ' - NewVal -> La nouvelle valeur à insérer dans la base de données
        ' - Entree -> Le vecteur de données à inscrire dans le fichier journal
        ' - TypeChamps -> Le nom de la Colonne reliée au Typename initial
        ' ***********************
        Dim Entree As String
        Dim TypeChamps As String
        Dim TypeActivite As String
        Dim Valeur As String

        Dim Modif As Boolean

        Dim TacheSC As MSProject.Task
        Dim LivraisonSC As MSProject.Task

        ' Mettre à zéro la tâche "Dessin A ajuster"
        '**********************

        DessinAAjuster = 0

        ' Ne pas lancer les sous programmes si tâche en cours de copie
        '*************************

        ' Obtenir le champ modifié
        '*****************
        If CopieEnCours = False Then

            ' ID 0 is the project summary task. It is neither checked nor logged, and since Modif
            ' stays False it never reaches CalculerDessin.
            If tsk.ID <> 0 Then

                TypeChamps = Application.FieldConstantToFieldName(Field)
                IDTacheModifie = tsk.ID
                Modif = True
                ' Indiquer s'il s'agit d'un nouveau champ à modifier ou une existante ( Ca fait plusieurs chance d'entrer 2 fois dans la procédure )
                ' autremant dit c'est pour sortier au 2eme passage
                '*****************

                ' Si on fait la modification avec la fonction de la Copie de la ligne du dioas ( Colle spéciale )
                '****************
                If ImportDessins = False Then

                    Select Case Field

                        ' Si ajouté nouvelle tâche e réponse à ODC
                        Case MSProject.PjField.pjTaskName

                            ' Il faut interdire la modification de tâche sauf si vue spéciale de la feuille de dessin
                            '*************************
                            If MsApp.ActiveProject.CurrentView <> vueDessinsAteliers Then
                                ' Outside the drawing view, the names of type 1 to 3 tasks are
                                ' locked. In that view the whole chain is renamed together.
                                If (tsk.GetField(TypeActID) < 4 And tsk.GetField(TypeActID) > 0) Then
                                    MsgBox(msg9AppProj)
                                    Cancel = True
                                    Modif = False
                                End If
                            Else
                                'Renommer les prédécesseurs et succésseurs
                                ChangerNom(tsk, NewVal)
                            End If

                        Case SCFinalID

                            ' Modifier le contrat du sous-traitant

                            tsk.Resources(1).SetField(MontantSCID, NewVal)

                        Case MSProject.PjField.pjTaskPredecessors

                            TypeActivite = tsk.GetField(TypeActID)
                            Select Case TypeActivite
                                Case "4", "1", "2", "3"
                                    ' A False result rejects the edit. The third argument tells
                                    ' ConserverLiens whether NewVal is a predecessor list (True)
                                    ' or a successor list (False).
                                    If ConserverLiens(tsk, NewVal, True) = False Then
                                        MsgBox(msgPredecesseur)
                                        Cancel = True
                                        Modif = False
                                    End If
                            End Select

                        Case MSProject.PjField.pjTaskSuccessors

                            TypeActivite = tsk.GetField(TypeActID)
                            Select Case TypeActivite
                                Case "4", "1", "2", "3"
                                    If ConserverLiens(tsk, NewVal, False) = False Then
                                        MsgBox(msgSuccesseur)
                                        Cancel = True
                                        Modif = False
                                    End If
                            End Select

                        Case MSProject.PjField.pjTaskActualStart, MSProject.PjField.pjTaskActualFinish

                            ' Si première modification, indiquer la durée de l'analyse logique
                            ' Ensuite, indiquer la date de fin pré-analyse logique, permet de contrôler la durée de l'analyse en AL

                            TypeActivite = tsk.GetField(TypeActID)

                            ' Nouvelle modification fournisseur
                            Select Case TypeActivite

                                Case "2"

                                    ' Interdire la modification sauf si vue spéciale de la feuille de dessin
                                    '*******************
                                    If MsApp.ActiveProject.CurrentView <> vueDessinsAteliers Then
                                        MsgBox(msgDatesréelles)
                                        Cancel = True
                                        Modif = False
                                    End If

                                Case "3"

                                    'Selon ancienne formule, "Boucler le circuit"

                                    ' Si l'approbation est acceptée
                                    '    Forcer dessin autorisé à l'atelier
                                    '    Sauvegarder no. révision de l'approbation de l'architecte
                                    '*****************
                                    tsk.PredecessorTasks(1).PredecessorTasks(1).SetField(LumieresID, "5")
                                    Modif = False

                            End Select

                        Case NoDessinID

                            ' Setting NoDessinID on another task raises this event again. While
                            ' CorrectionEnCours is True, that nested call skips propagation, so
                            ' the number isn't passed around the chain again.
                            If CorrectionEnCours = False Then

                                TypeActivite = tsk.GetField(TypeActID)

                                Select Case TypeActivite

                                    ' L'utilisateur a modifié la tâche "Préparer les dessins d'atelier"
                                    Case "1"

                                        ' Mettre à jour la tâche est "Faire approuver les dessins d'atelier" (2)
                                        ' *************
                                        If tsk.SuccessorTasks.Count <> 0 Then
                                            For Each TacheSC In tsk.SuccessorTasks
                                                ' Si succédans = Faire approuver  | dessin fournisseur -> faire corriger ()
                                                If TacheSC.GetField(TypeActID) = gcstApprobationDessin Then

                                                    ' Identifier la tache pour la correction du dessin
                                                    ' **************
                                                    CorrectionEnCours = True

                                                    ' Modifier le dessin fournisseur de approuver
                                                    '   Ajouter le suffixe ("F") de l'entité du dessin à la tâche "Fabrication du dessin complet d'atelier" (600)
                                                    ' *****************
                                                    TacheSC.SetField(NoDessinID, NewVal)

                                                    ' Mettre à jour la tâche "Fabriquer/Livrer le dessin complet d'atelier et le renvoyer"
                                                    ' **************
                                                    For Each LivraisonSC In TacheSC.SuccessorTasks

                                                        If LivraisonSC.GetField(TypeActID) = gcstFabrication Then

                                                            CorrectionEnCours = True

                                                            ' Modifier le dessin fournisseur de Corriger (livrable de fabrication)
                                                            ' *****************
                                                            LivraisonSC.SetField(NoDessinID, NewVal)

                                                            CorrectionEnCours = False


                                                            ' Exit Select leaves the whole Select on
                                                            ' TypeActivite once the fabrication task is updated.
                                                            Exit Select

                                                        End If

                                                    Next

                                                End If

                                            Next
                                        End If


                                        ' L'utilisateur a modifié la tâche "Faire approuver les dessins d'atelier"
                                    Case "2"

                                        ' Mettre à jour la tâche parent (Préparer les dessins d'atelier) (1)
                                        ' Mettre à jour la tâche enfant ("Fabriquer/Livrer le dessin d'atelier et le renvoyer") (3)

                                        ' Mettre à jour le dessin "Approuver les dessins d'atelier" (name1) (2)
                                        ' ****************
                                        If tsk.PredecessorTasks.Count <> 0 Then
                                            CorrectionEnCours = True
                                            tsk.PredecessorTasks(1).SetField(NoDessinID, NewVal)
                                        End If

                                        ' Mettre à jour le dessin A corriger "Fabriquer\Livrer les dessins d'atelier et les renvoyer" (name) (3)
                                        ' ***************
                                        If tsk.SuccessorTasks.Count <> 0 Then
                                            For Each TacheSC In tsk.SuccessorTasks
                                                If TacheSC.GetField(TypeActID) = gcstFabrication Then
                                                    ' Identifier la tache pour la correction du dessin
                                                    CorrectionEnCours = True

                                                    TacheSC.SetField(NoDessinID, NewVal)

                                                    'Remettre la valeur à Faux, il ne faut pas ajuster une troisième fois le dessin
                                                    CorrectionEnCours = False

                                                    ' Ressortir immédiatement
                                                    Exit For

                                                End If
                                            Next
                                        End If


                                    Case "3"

                                        ' Selon ancienne formule, "Boucler le circuit"

                                        ' Mettre à jour la tâche Préparer les dessins d'atelier (parent direct)
                                        ' Mettre à jour la tâche Approuver les dessins d'atelier (parent précédent id + 1)

                                        If tsk.PredecessorTasks.Count <> 0 Then

                                            ' Modifier le dessin précédent
                                            CorrectionEnCours = True

                                            ' From a type 3 task, the approval predecessor is
                                            ' updated first, then the preparation task two steps
                                            ' back.
                                            tsk.PredecessorTasks(1).SetField(NoDessinID, NewVal)

                                            ' modifier le dessin pour livraison la tâche successeur de la tâche precedente
                                            CorrectionEnCours = True

                                            tsk.PredecessorTasks(1).PredecessorTasks(1).SetField(NoDessinID, NewVal)

                                            ' Ne plus répercuter la nouvelle valeur dans les successeurs (Approprotion)
                                            CorrectionEnCours = False


                                        Else
                                            ' For a type 3 task without a predecessor, the value
                                            ' is accepted but CalculerDessin is skipped.
                                            Modif = False

                                        End If

                                End Select

                            End If

                        Case SoumisArchID

                            ' Normalement activé par l'utilisateur
                            ' Possible à partir du moment où les champs possèdent un Nom

                            ' Contrôliser l'entrée de la date de soumission à l'architecte
                            ' Cette entrée doit directement être suivi de la date de réception de l'architecte
                            ' Dans le cas où l'enregistrement envoyé à la feuille de dessin est coupé,
                            ' la date de retour de l'architecte doit être inscrite immédiatement après l'entrée de la date de soumission

                            ' L'utilisateur a toujours le choix de passer outre l'enregistrement et d'inscrire quand même la date de soumission
                            ' Dans tous les cas, les nouvelles données ne sont pas acceptées
                            ' *******************************

                            If IsDate(tsk.ActualFinish) = False Then

                                If MsgBox(MsgDA1, vbOKCancel) = vbOK Then

                                    Modif = False
                                    Cancel = True

                                End If

                            End If

                        Case RecuArchID

                            ' Contrôliser l'entrée de la date de réception de l'architecte
                            ' Cette information doit aussi être associé avec l'entrée des deux autres information
                            '   - Date d'enregistrement des notes de corrections
                            '   - Date d'envoi des notes de corrections
                            ' Donc à l'entrée de cette donnée, on devrait aussi avoir renseigner les autres données associés.
                            ' ******************
                            If IsDate(tsk.SuccessorTasks(1).ActualStart) = False Or IsDate(tsk.ActualFinish) = False Then

                                If MsgBox(MsgDA2, vbOKCancel) = vbOK Then
                                    Modif = False
                                    Cancel = True

                                End If
                            End If

                        Case RetourSTID

                            ' Contrôliser l'entree de la date de retour du fournisseur
                            ' Les informations associés à cette donnée devraient être
                            '   - Date de réception fournisseur
                            '   - Date de retour archi
                            '   - Date de réception archi
                            ' ******************
                            If IsDate(tsk.SuccessorTasks(1).ActualStart) = False Or
                                IsDate(tsk.ActualFinish) = False Or
                                IsDate(tsk.SuccessorTasks(1).ActualFinish) = False Or
                                tsk.GetField(EtatDessinID) = EtatOK Then

                                If MsgBox(MsgDA3, vbOKCancel) = vbOK Then
                                    Modif = False
                                    Cancel = True
                                End If

                            End If

                    End Select

                    ' Inscrire la date de modification dans le fichier journal sans inscrire les sommaires liés
                    ' Modification à cet effet, contrôler de ne pas inscrire de modification que lorsque la cellule a été modifiée manuellement

                    If NouvelleTache = False And Verification = False And tsk.ID <> 0 And OKImporter = False And CopieEnCours = False And Cancel = False Then

                        If IsNumeric(NewVal) Then
                            Valeur = Str(NewVal)
                        Else
                            Valeur = NewVal
                        End If


                        ' Ajouter le UniqueID dans les prédécesseurs/ successeurs

                        If Field = MSProject.PjField.pjTaskPredecessors Then
                            ' Each UniqueID is put in front of the list, so the order comes out
                            ' reversed. Predecessors with UniqueIDs 12 then 15 give "15;12;", and
                            ' then "(15;12)" once the last ";" is cut. With no predecessors the
                            ' list is only ";", so the result is "()".
                            Dim strPreds As String = ";"
                            For Each TacheSC In tsk.PredecessorTasks
                                strPreds = TacheSC.UniqueID.ToString + strPreds
                            Next
                            strPreds = "(" + Left(strPreds, Len(strPreds) - 1) + ")"
                            Valeur = NewVal & strPreds
                        ElseIf Field = MSProject.PjField.pjTaskSuccessors Then
                            ' Successors are built the same way, in reverse order, and an empty
                            ' list gives "()".
                            Dim strSuccs As String = ";"
                            For Each TacheSC In tsk.SuccessorTasks
                                strSuccs = TacheSC.UniqueID.ToString + strSuccs
                            Next
                            strSuccs = "(" + Left(strSuccs, Len(strSuccs) - 1) + ")"
                            Valeur = NewVal & strSuccs
                        End If


                        ' Journal line layout, tab separated: date, ID, UniqueID, task name, field
                        ' name, value. Str puts a leading space before a non-negative number, so
                        ' an ID of 7 is written as " 7".
                        Entree = FormatDateTime(Now, DateFormat.GeneralDate) & vbTab & Str(tsk.ID) & vbTab & Str(tsk.UniqueID) & vbTab & tsk.Name & vbTab & TypeChamps & vbTab & Valeur & vbNewLine
                        Construction_2017.EcrireJournal(Entree, "")
                    End If

                End If

            End If

            ' Déterminer s'il s'agit d'ajuster un dessin
            ' ***************
            If CopieEnCours = False And Modif = True And Cancel = False Then
                ' This runs before Project applies the change. DessinAAjuster hands the task to
                ' ProjectCalculate, which sees the values after recalculation.
                CalculerDessin(tsk, Field, NewVal, True)
                ' DessinAAjuster is cleared at the top of each change and set again only here, so
                ' ProjectCalculate adjusts at most the last changed task.
                DessinAAjuster = tsk.ID
            End If

        End If


    End Sub

    Private Sub Application_ProjectBeforeTaskNew(ByVal pj As MSProject.Project, ByRef Cancel As Boolean) Handles Application.ProjectBeforeTaskNew
        ' Avertir le processus automatique d'une nouvelle tâche créée
        '*********************
        NouvelleTache = True
    End Sub

    Private Sub Application_ProjectTaskNew(ByVal pj As MSProject.Project, ByVal ID As Integer) Handles Application.ProjectTaskNew
        ' Confirmer la création de la nouvelle tâche
        '*************
        NouvelleTache = False
    End Sub

    Private Sub Application_WindowViewChange(ByVal Window As MSProject.Window, ByVal prevView As MSProject.View, ByVal newView As MSProject.View, ByVal success As Boolean) Handles Application.WindowViewChange


        ' Quand la vue est changée, modifier les coches presentes à côté des menus qui sont directement liés à l'affichage
        ' des données sous la forme d'un graphique ( ex. Classement PPERT, Analyse logique, ect. )
        ' *****************
        Dim Frm As New frmAvancement
        Select Case newView.Name

            Case vueDessinsAteliers, VueDASection, VueApprovisionnement
                '   SI LA PROPRIETE LOGIQUE EXISTE
                '  *************

                If ExistePropriete(MsApp.ActiveProject, "Appro") = True Then
                    If LiensDessinsComplet() = True Then


                        NvCalculDessin(True)

                    End If
                Else
                    MsgBox(StrPasAppro)
                End If


            Case vueOctroiContrat

                Fixer_date_Octroi_Contrat()


            Case vueAnalyseLogique
                ' Remettre les données dans l'ordre de sommaire et enlever les traits de liaison

                MsApp.Sort("Début", , , , , , False, False)
                MsApp.GanttBarLinks(MSProject.PjGanttBarLink.pjNoGanttBarLinks)

        End Select
    End Sub

    Private Sub Application_ProjectBeforeTaskDelete(ByVal tsk As MSProject.Task, ByRef Cancel As Boolean) Handles Application.ProjectBeforeTaskDelete

        Dim Entree As String
        Dim Type As String

        ' Type 1000 tasks skip these checks and are always deleted and logged.
        If tsk.GetField(TypeActID) <> 1000 Then
            Type = tsk.GetField(TypeActID)
            ' Tasks whose type text lies between "1" and "3", or equals "11", are never deleted. A
            ' type "4" task is deleted only when it has no successors.
            If (Type >= "1" And Type <= "3") Or Type = "11" Then
                MsgBox(msgTaskDeleteDessin, , strAvertissement)
                Cancel = True
                Exit Sub
            ElseIf Type = "4" Then
                If tsk.Successors.Count() <> 0 Then
                    MsgBox(msgTaskDeleteOctroiContrat, , strAvertissement)
                    Cancel = True
                    Exit Sub
                End If
            End If
        End If


        ' Envoyer valeurs dans le fichier journal
        ' ******************
        Entree = FormatDateTime(Now, DateFormat.GeneralDate) & vbTab & Str(tsk.ID) & vbTab & Str(tsk.UniqueID) & vbTab & tsk.Name & vbTab & vbTab & strSupprime
        EcrireJournal(Entree, "")
    End Sub

    Private Sub Application_ProjectCalculate(ByVal pj As MSProject.Project) Handles Application.ProjectCalculate

        Dim DateFinProjet As Date

        Dim tacheDessin As MSProject.Task

        ' While end tracking is on, each change of the watched finish date is announced once and
        ' then stored, so the same date isn't reported again.
        If SuivreFinActif = True Then
            If FinProjet = True Then
                DateFinProjet = MsApp.ActiveProject.ProjectFinish
            Else
                DateFinProjet = ActiviteFinale.Finish
            End If

            If FinProjetPrecedente = DateFinProjet Then
            Else
                MsgBox(msg5AppProj & vbNewLine & msg6AppProj & FinProjetPrecedente & vbNewLine & msg7AppProj & DateFinProjet)
                FinProjetPrecedente = DateFinProjet
            End If
        End If

        ' Si on doit ajuster un dessin, on le fait
        ' ************
        If DessinAAjuster <> 0 Then
            ' Tasks(n) picks the task by the ID stored when the change was made.
            tacheDessin = MsApp.ActiveProject.Tasks(DessinAAjuster)


            If tacheDessin.GetField(TypeActID) = gcstPreparationDessin Then
                ' These writes are the add-in's own, so they are neither checked nor logged.
                CopieEnCours = True

                ' The required delivery date is the fabrication task's finish moved forward by its
                ' free slack. DateAdd counts in working time, so with 8-hour days a slack of 960
                ' minutes moves a finish two working days later.
                Dim calcJoursDateFin As Date = MsApp.DateAdd(tacheDessin.SuccessorTasks(1).SuccessorTasks(1).Finish, tacheDessin.SuccessorTasks(1).SuccessorTasks(1).FreeSlack)

                ' When the parent's type is 0, only this task gets the dates; otherwise the parent
                ' receives the same dates.
                If tacheDessin.OutlineParent.GetField(TypeActID) = 0 Then
                    tacheDessin.SetField(LivRequiseID, calcJoursDateFin)
                    tacheDessin.SetField(LivPrevID, tacheDessin.SuccessorTasks(1).SuccessorTasks(1).Finish)
                ElseIf tacheDessin.OutlineParent.GetField(TypeActID) <> 0 Then
                    tacheDessin.SetField(LivRequiseID, calcJoursDateFin)
                    tacheDessin.SetField(LivPrevID, tacheDessin.SuccessorTasks(1).SuccessorTasks(1).Finish)
                    tacheDessin.OutlineParent.SetField(LivRequiseID, calcJoursDateFin)
                    tacheDessin.OutlineParent.SetField(LivPrevID, tacheDessin.SuccessorTasks(1).SuccessorTasks(1).Finish)
                End If

                ' TotalSlack is in minutes. Dividing by 60 gives hours, and dividing by
                ' HoursPerDay gives days: 4800 / 60 / 8 = 10.
                tacheDessin.SetField(MargeFabID, tacheDessin.SuccessorTasks(1).SuccessorTasks(1).TotalSlack / 60 / MsApp.ActiveProject.HoursPerDay)
                CopieEnCours = False
            End If

            ' Cleared so the next recalculation doesn't adjust the same task again.
            DessinAAjuster = 0
        End If

    End Sub

    Private Sub Application_WindowDeactivate(ByVal deactivatedWindow As MSProject.Window) Handles Application.WindowDeactivate

        ' Lors de l'ouverture d'un nouveau projet, la date de fin d'un projet est réinitialiser à Aucun
        Dim FormDateFin As New frmDateDeFin
        Dim Propriete As DocumentProperties
        Dim Ma2 As Version

        Propriete = DirectCast(MsApp.ActiveProject.CustomDocumentProperties, DocumentProperties)

        'récupèrer la version du add_in qui se trouve dans le projetx.MPP
        ' si la version du add_in est ègale à la version du msproject actif alors affihcher le rubant
        ' si non masquer le rubant

        ' Récupèrer le fichier addin inclus avec le fichier Microsoft Project
        ' ***************
        If ExistePropriete(MsApp.ActiveProject, "Macro") Then

            ' A debug Macro value is written by a debug add-in, so it reads as the add-in's version.
            Ma2 = If(InStr(UCase(Propriete("Macro").Value), "DEBUG") = 0, Version.Parse(Trim(Replace(UCase(Propriete("Macro").Value), "ADDIN", ""))), VersionAddin)

            'si la verreon du projet actf et la même que la version du add_in alors
            If Ma2 = VersionAddin Then

                ActiverRuban(True, False, True)
                ' Here only the presence of Appro counts, not its value as on opening.
                If ExistePropriete(MsApp.ActiveProject, "Appro") Then ActiverRuban(True, True, True)

            Else
                'si les version sont differentes ne pas afficher le rubant
                ActiverRuban(True, False, False)
            End If

        End If

        If SuivreFinActif = True Then
            If MsgBox("Désirez-vous suivre la date de fin de ce projet ?", vbYesNo) = vbYes Then
                FormDateFin.ShowDialog()

                ' Afficher message dans le barre d'état
                ' ***************
                MsApp.StatusBar = gmsgSuivreFin
            Else
                MsApp.StatusBar = ""
                SuivreFinActif = False
            End If


        End If
        FormDateFin.Dispose()

    End Sub

    Private Sub Application_WindowBeforeViewChange(ByVal Window As MSProject.Window, ByVal prevView As MSProject.View, ByVal newView As MSProject.View, ByVal projectHasViewWindow As Boolean, ByVal Info As MSProject.EventInfo) Handles Application.WindowBeforeViewChange

        Dim [Interface] As New FrmAvisMAJ

        If prevView.Name = vueAutoInscRapportChantier Then
            ' Si on est en processus de sauvegarde
            ' *************************
            If EnSauvegarde = True Then
                ' Et que l'on sort de l'interface, l'utilisateur veut sauvegarder
                ' *************

                If MsgBox(Label1frmAvisMAJ, vbCritical) > 0 Then

                    ' Si on a déjà ouvert le fichier projet, on doit sauvegarder
                    ' Sinon, on passe à la prochaine étape qui est de sauvegarder le fichier
                    ' *****************
                    Info.Cancel = True

                Else

                    EnSauvegarde = False
                    Info.Cancel = False

                End If
            End If
        End If


    End Sub

    Private Sub Application_ProjectBeforeResourceNew(ByVal pj As MSProject.Project, ByRef Cancel As Boolean) Handles Application.ProjectBeforeResourceNew
    End Sub

End Class
