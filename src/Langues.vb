Imports Microsoft.Office.Interop.MSProject
Imports MSProject = Microsoft.Office.Interop.MSProject

''' <summary>
''' Holds every user-facing text of the add-in as public module fields so that forms, ribbon
''' callbacks and view builders can read them without passing a language around. Nothing here has a
''' value until CreerMessage runs; before that every String field is Nothing and every array slot is
''' Nothing.
''' </summary>
Module Langues
    ''' <summary>
    ''' Receives "Project1" in the English branch and "Projet1" in the French one, so any comparison
    ''' against it depends on which branch ran. Before CreerMessage runs it is Nothing. Visual
    ''' Basic's = operator on strings treats Nothing as an empty string, so an early comparison
    ''' would only match an empty name.
    ''' </summary>
    Public strProjet1 As String
    ''' <summary>
    ''' Button and word texts shared by many dialogs. Every field from strContinuer to strInstaller
    ''' is assigned in both branches. strOK keeps the same text, "OK", in both languages, so a
    ''' caller never needs to treat it differently by locale.
    ''' </summary>
    Public strContinuer As String
    Public strRetour As String
    Public strAnnuler As String
    Public strOK As String
    Public strParcourir As String
    Public strAvertissement As String
    Public strTous As String
    Public strOui As String
    Public strNon As String
    ''' <summary>
    ''' Short marker for a value that does not apply: "NA" in English and "NC" in French. Both are
    ''' two letters, so a column sized for one fits the other.
    ''' </summary>
    Public strNC As String
    ''' <summary>
    ''' strJour is the singular and strJours the plural word for day, lower case in both languages.
    ''' A caller that writes a count chooses between them, which gives "1 day" or "3 days".
    ''' </summary>
    Public strJour As String
    Public strJours As String
    Public strTerminer As String
    Public strSuspendre As String
    Public strSuivant As String
    Public strInserer As String
    Public strPrecedent As String
    Public strEnregistrer As String
    Public strInstaller As String
    ''' <summary>
    ''' MsgErreur is the message text and captErreur the caption of the same error box. The French
    ''' message ends with a space and the English one does not, so text appended directly after it
    ''' is separated only under the French locale.
    ''' </summary>
    Public MsgErreur As String
    Public captErreur As String
    ''' <summary>
    ''' Generic name label, "Name" or "Nom". The same word is the fourth of the six tab-separated
    ''' columns in the log header held by strEnteteTitre.
    ''' </summary>
    Public strNom As String
    ''' <summary>
    ''' Declared As String, so it holds text. Both language branches set it to "5", and any caller
    ''' that needs a number of days must convert it first.
    ''' </summary>
    Public gintDelaiLivraison As String 'Délai de livraison tampon entre la livraison des matériaux et leur instalation sur le chantier
    ''' <summary>
    ''' Seven slots, 0 to 6. CreerMessage replaces the whole array with a literal of seven names,
    ''' Sunday first, so index 0 is Sunday and index 6 is Saturday. This is the same order as
    ''' System.DayOfWeek.
    ''' </summary>
    Public strNomJours(6) As String
    ''' <summary>
    ''' Caption for the project options, "Project Options" in English and "Options Projet" in
    ''' French.
    ''' </summary>
    Public strOptionProjet As String
    Public Aucun As String
    Public Sep As String
    ''' <summary>
    ''' States that end-date tracking is active ("Track end date activated" or "Suivre Fin Actif").
    ''' The ribbon texts for the same feature are the DateFin fields further down.
    ''' </summary>
    Public gmsgSuivreFin As String
    ''' <summary>
    ''' Label for the baseline: "BaseLine" in English and "Référence" in French. pdfText4 carries
    ''' the same word, with a trailing space in English and none in French.
    ''' </summary>
    Public strReference As String
    ''' <summary>
    ''' Label for an item that belongs to no section: "No Section" or "Sans Section".
    ''' </summary>
    Public StrSansSection As String

    ''' <summary>
    ''' Message that, by its wording, covers a project with no procurement section created with the
    ''' add-in. Both branches give a full sentence with no trailing space.
    ''' </summary>
    Public StrPasAppro As String
    ''' <summary>
    ''' Names of the three resource kinds, in the order cost, work, material. The French branch
    ''' calls the material kind "Consommable". The resource filter names filtResTravail,
    ''' filtResMateriel and filtResForfait cover the same three kinds under different words.
    ''' </summary>
    Public strCout As String
    Public strTravail As String
    Public strConsommable As String
    ''' <summary>
    ''' Warning against editing the budget amount outside the Budget button. Both branches write the
    ''' carriage return and line feed pair twice, which puts a blank line before the instruction to
    ''' press Escape.
    ''' </summary>
    Public StrCOlonneBudget As String

    ''' <summary>
    ''' Heading texts for task and resource names and for cost figures: distributed cost, percent
    ''' invoiced, cost to date and planned cost. In French strCoutVentile has the same text as the
    ''' filter name filtResCoutVentile, "Coût ventilé".
    ''' </summary>
    Public strNomTache As String
    Public strNomRes As String
    Public strCoutVentile As String
    Public strFacture As String
    Public StrCoutACeJour As String
    Public strCoutPrevu As String

    ''' <summary>
    ''' Headings that come in planned and to-date pairs, next to the hourly rate: hours planned and
    ''' to date, then quantities planned and to date. The French quantity texts are singular
    ''' ("Quantité prévue") where the English ones are plural.
    ''' </summary>
    Public strTauxHoraire As String
    Public strHeurePrevu As String
    Public strHeureACeJour As String
    Public strQPrevu As String
    Public strQACeJour As String

    ''' <summary>
    ''' Headings for unit, hourly and total cost, then for the planned, variance, actual and
    ''' remaining figures. strVariation is the same word, "Variation", in both languages, and
    ''' strActual becomes "Réel" in French.
    ''' </summary>
    Public strCoutUnit As String
    Public strcoutHoraire As String
    Public strUnite As String
    Public strCoutTotal As String
    Public strPlanification As String
    Public strVariation As String
    Public strActual As String
    Public strRestant As String

    ''' <summary>
    ''' strlLumieres is the lights heading. The texts after it label the issue date, the answer
    ''' required and received, percent complete and delivery state. strADebute, strTermineLe,
    ''' strADure and strLivreLe are sentence heads that a date or a duration follows.
    ''' </summary>
    Public strlLumieres As String
    Public strEmission As String
    Public strRequis As String
    Public strReponse As String
    Public strAvancement As String
    Public strEtat As String
    Public strLivraison As String
    Public strADebute As String
    Public strTermineLe As String
    Public strADure As String
    Public strLivreLe As String

    ''' <summary>
    ''' Headings for expected start, finish, duration and delivery, remarks and resource, then the
    ''' must-start and must-finish phrases. strDoitFin ends with a space in both languages and
    ''' strDoitDebute in neither, so a date appended straight after them is spaced only in the first
    ''' case.
    ''' </summary>
    Public StrDebutPrev As String
    Public strFinPrev As String
    Public strDureePrev As String
    Public strLivPrev As String
    Public strRem As String
    Public strInterv As String
    Public strDoitDebute As String
    Public strDoitFin As String
    Public strLivReq As String
    Public strNonSuc As String
    ''' <summary>
    ''' Deadline and award date headings. strDateOctr is "Date awarded" in English and "Date
    ''' octroyé" in French.
    ''' </summary>
    Public strDateLim As String
    Public strDateOctr As String
    Public strAllocCoutFixe As String 'Distribuer uniformément les coûts fixes
    ''' <summary>
    ''' Headings for the payment request amounts: total to invoice, percent complete, amount
    ''' executed to date, contract amount, budget amount, broken-down budget and breakdown code. In
    ''' French strTotalAFacturer and strMontantContrat have the same text as NomTotalAFacturer and
    ''' NomMontantContrat.
    ''' </summary>
    Public strTotalAFacturer As String
    Public strPourcentageAcheve As String
    Public strExecuteADate As String
    Public strMontantContrat As String
    Public strMontantBudgetaire As String
    Public strBudgetVentile As String
    Public strNoDemandePaiement As String
    ''' <summary>
    ''' Heading for invalid dates. The French text, "Dates invalides à vérifier", is the same as the
    ''' French view name held in vueDatesInvalides.
    ''' </summary>
    Public strDatesInvalides As String

    ''' <summary>
    ''' The strEntete values are headers and phrases for the project log. The title line fixes its
    ''' column layout, and the others are followed by a name, a path or a date.
    ''' </summary>
    Public strEnteteTitre As String
    ''' <summary>
    ''' strEnteteSaveas and StrCreationFichier end with a space in both languages, so a name or a
    ''' date can follow directly. strEnteteCopy ends with a space only in French. strEnteteSave,
    ''' strEnteteOpen and strEnteteClose are complete phrases.
    ''' </summary>
    Public strEnteteSaveas As String
    Public strEnteteCopy As String
    Public strEnteteSave As String
    Public strEnteteOpen As String
    Public strEnteteClose As String
    ''' <summary>
    ''' Marks a deleted item. It is "Deleted" in English and "Supprimée" in French, a feminine form.
    ''' </summary>
    Public strSupprime As String
    Public strImporterDessins As String
    ''' <summary>
    ''' Phrase saying the file was updated with the macros. It ends with "for the " or "pour la "
    ''' and expects more text after that space.
    ''' </summary>
    Public strEnteteUpDate As String
    ''' <summary>
    ''' Log phrase for an existing file that had no journal. The next field, StrCreationFichier, is
    ''' followed by a creation date.
    ''' </summary>
    Public StrEntetePasJournal As String
    Public StrCreationFichier As String

    ''' <summary>
    ''' Filter operator wording. Both languages set every one of these, so code that builds filter
    ''' text can pick one without checking the locale.
    ''' </summary>
    Public strEgal As String
    Public strOu As String
    Public strEt As String
    Public strContient As String
    ''' <summary>
    ''' Declared without an As clause, so by the language rules the field is typed Object. Both
    ''' branches still store a String in it.
    ''' </summary>
    Public strNeContientPas
    Public strEQLow As String
    Public strEQUp As String
    Public strDif As String
    ''' <summary>
    ''' The French prompts are questions ("Quel fournisseur"), while the English ones name the value
    ''' ("Supplier's name"). The quotation marks and the trailing question mark that make them
    ''' interactive prompts are the same in both.
    ''' </summary>
    Public strFournisseur As String
    Public strSousEntrepreneur As String
    ''' <summary>
    ''' The word for start, "Start" or "Début". The start phrases used for invalid dates are the
    ''' separate fields DebutRI and DebutI.
    ''' </summary>
    Public StrDebut As String

    'Groupes de ressources
    Public strGroupeConsultant As String
    ''' <summary>
    ''' Short codes written into a resource's Group field. The values differ by language: English
    ''' uses SC, SU, GC, OW, CS and French uses ES, FO, EG, CL, PE. Only CO, BB and EX are the same
    ''' in both.
    ''' </summary>
    Public strGroupeFournisseur As String
    Public strGroupeSpecialise As String
    Public strGroupeEG As String
    Public strGroupeProprio As String
    ''' <summary>
    ''' strGroupeBudget and strGroupeTiers are "BB" and "EX" in both languages, and
    ''' strGroupeConsultant is "CO" in both. This is why the French msgExisteGroupeCO can quote "CO"
    ''' literally and why both resource lists put the food service consultant in group "CO".
    ''' </summary>
    Public strGroupeBudget As String
    Public strGroupePersonnel As String
    Public strGroupeTiers As String

    ''' <summary>
    ''' Default party names: architect, then structural, mechanical, electrical and civil engineers,
    ''' then owner and general contractor. strProp is "Owner" in English and "Client" in French, the
    ''' same words used for the owner entry at index 3 of the generic resource lists.
    ''' </summary>
    Public strArchitecte As String
    Public strStructure As String
    Public strMecanique As String
    Public strElectricite As String
    Public strCivil As String
    Public strProp As String
    Public strEG As String

    'Mails
    Public Msg1Mail As String
    ''' <summary>
    ''' msg2Mail is the mail body and msg3mail the notice that mail leaves with the next send
    ''' operation. The subject piece Msg1Mail ends in French with "en date du ", which expects a
    ''' date after it; the English subject has no such lead-in.
    ''' </summary>
    Public msg2Mail As String
    Public msg3mail As String
    ''' <summary>
    ''' msg1Courriel is a yes-or-no question whose box caption is msg1CaptCourriel. msg2Courriel
    ''' asks whether to disconnect from the mailbox afterwards.
    ''' </summary>
    Public msg1Courriel As String
    Public msg1CaptCourriel As String
    Public msg2Courriel As String
    ''' <summary>
    ''' Pieces for PDF titles. pdfText3 is " of " or " de ", with a space on both sides so it can
    ''' sit between two other values.
    ''' </summary>
    Public pdfText1 As String
    Public pdfText2 As String
    Public pdfText3 As String
    Public pdfText4 As String
    ''' <summary>
    ''' Folder names for baseline copies and update copies. RepertoireMAJ names an update folder
    ''' too, but unlike these two it is wrapped in backslashes.
    ''' </summary>
    Public RepEchRef As String
    Public RepEchMAJ As String

    ''' <summary>
    ''' Phase titles and task-name prefixes for the procurement activities that the drawing import
    ''' creates.
    ''' </summary>
    Public strOctroiSC As String
    Public strPrepDessins As String
    Public strAppDessins As String
    Public strApprovisionnement As String
    Public strFabLiv As String
    Public prefixAppDessins As String
    Public prefixAppEchantillon As String
    Public prefixAppFiche As String
    Public prefixPrepDessins As String
    Public prefixPrepEchantillon As String
    Public prefixPrepFiche As String
    Public prefixFabDessins As String
    Public prefixOctroiSC As String

    ''' <summary>
    ''' Message pieces for the drawing import and revision steps. Several of them are sentence
    ''' fragments that get joined with line numbers or names.
    ''' </summary>
    Public msgTitreImporterDA As String
    ''' <summary>
    ''' Titles for the revision and Excel check steps. They sit beside msgTitreImporterDA, which
    ''' titles the import itself.
    ''' </summary>
    Public msgTitreReviserDA As String
    Public msgTitreVerifierExcel As String

    ''' <summary>
    ''' msg1DA asks whether the cursor sits on the task above which the procurement activities go.
    ''' msg2DA tells the user to move the cursor and repeat the import. msg3DA and msg16DA both deal
    ''' with Excel being absent from the computer.
    ''' </summary>
    Public msg1DA As String
    Public msg2DA As String
    Public msg3DA As String
    Public msg4DA As String
    Public msg5DA As String
    Public msg6DA As String
    Public msg7DA As String
    Public msg8DA As String
    ''' <summary>
    ''' msg9DA to msg12DA each end with "line(s)" so that row numbers can follow. All four French
    ''' texts end with a space. In English msg9DA and msg10DA end with one, while msg11DA and
    ''' msg12DA do not.
    ''' </summary>
    Public msg9DA As String
    Public msg10DA As String
    Public msg11DA As String
    Public msg12DA As String
    ''' <summary>
    ''' msg13DA is the closing instruction after a list of faults. msg14DA reports an empty sheet or
    ''' an empty first row; in French msg27DA has exactly the same text.
    ''' </summary>
    Public msg13DA As String
    Public msg14DA As String
    ''' <summary>
    ''' msg15DA ends without a space in both languages. A file name appended directly would touch
    ''' the last word unless the caller adds a separator.
    ''' </summary>
    Public msg15DA As String
    Public msg16DA As String
    Public msg17DA As String
    Public msg18DA As String
    ''' <summary>
    ''' msg19DA to msg25DA belong to deleting and revising a drawing. msg20DA is a question about
    ''' one drawing and ends with a space in both languages, so a drawing name can follow it.
    ''' </summary>
    Public msg19DA As String
    Public msg20DA As String
    Public msg22DA As String
    Public msg23DA As String
    Public msg24DA As String
    ''' <summary>
    ''' msg24DA and msg25DA both state a precondition for deletion. The first asks for a selected
    ''' drawing and the second asks for a selected preparation activity.
    ''' </summary>
    Public msg25DA As String
    ''' <summary>
    ''' msg26DA and msg29DA share their first line, which states that not all procurement activities
    ''' are linked to construction. msg26DA then points to the Link to Construction button, and
    ''' msg29DA asks whether to stop adding links now.
    ''' </summary>
    Public msg26DA As String
    Public msg27DA As String
    Public msg28DA As String
    Public msg29DA As String


    ''' <summary>
    ''' Warning for a project built with an old version of the add-in. Both languages split it into
    ''' two lines with a carriage return and line feed.
    ''' </summary>
    Public msgVieuxProjet As String
    'Message d'erreur lord d'informations qui ne permettent pas d'effectuer le calcul des dates personnalisées
    Public StrMauvaisFormatDate As String

    ''' <summary>
    ''' Not assigned anywhere in this module.
    ''' </summary>
    Public strLumieres() As String

    'Titres de colonne du fichier Excel
    Public excTitreA1 As String
    ''' <summary>
    ''' The letter in each name is the worksheet column, and "1" is the header row. In both
    ''' languages A to J carry the same meaning in the same order, so only the header text changes.
    ''' </summary>
    Public excTitreB1 As String
    Public excTitreC1 As String
    Public excTitreD1 As String
    Public excTitreE1 As String
    Public excTitreF1 As String
    Public excTitreG1 As String
    Public excTitreH1 As String
    Public excTitreI1 As String
    Public excTitreJ1 As String
    Public excFiltre As String

    'General
    Public msg1General As String
    ''' <summary>
    ''' General messages about a project that is not set up for the add-in. msgGeneral2 and
    ''' msgGeneral3 are sentence pieces. The French msgGeneral3 ends with "de la " and expects a
    ''' name after it.
    ''' </summary>
    Public msgGeneral2 As String
    Public msgGeneral3 As String
    Public msgGeneral4 As String

    ''' <summary>
    ''' Progress captions, one per creation stage: fields, task tables, resource tables, task
    ''' filters, resource filters, task groups, resource groups, then views. msgSauver ends with a
    ''' space in both languages so that the file name can follow.
    ''' </summary>
    Public msgCreerChamps As String
    Public msgCreerTabTaches As String
    Public msgCreerTabRes As String
    Public msgCreerFiltTaches As String
    Public msgCreerFiltRes As String
    Public msgCreerGrTache As String
    Public msgCreerGrRes As String
    Public msgCreerVues As String
    Public msgAjustetype As String
    Public msgSauver As String
    ''' <summary>
    ''' Caption for the whole creation run. The msgCreer texts above report its stages one at a
    ''' time.
    ''' </summary>
    Public captCreer As String
    ''' <summary>
    ''' msg2Version ends with a space and msg3Version can follow it. msg2Version &amp; msg3Version
    ''' gives "Project created with Construction Tab" in English and "Projet créé avec Onglet
    ''' Construction" in French.
    ''' </summary>
    Public msg1Version As String
    Public msg2Version As String
    Public msg3Version As String
    ''' <summary>
    ''' Confirmation that the resources were added, "Resources have been added" or "Les ressources
    ''' ont été ajoutées".
    ''' </summary>
    Public FinAjouterressources As String
    'Votre Code: Des macros 
    Public msgPasDeChaine As String
    'Montrer jour par jour
    Public msg1JPJ As String
    ''' <summary>
    ''' The two yes-or-no questions of the day-by-day display. The first asks about critical tasks
    ''' only, the second about showing holidays.
    ''' </summary>
    Public msg2JPJ As String
    'MaJ
    Public msg1MAJ As String
    ''' <summary>
    ''' msg2MAJ asks whether the dates for the update are all entered, and msg3MAJ titles the saving
    ''' of the update. msg4MAJ reminds the user about the links around a change order approval and
    ''' its execution task.
    ''' </summary>
    Public msg2MAJ As String
    Public msg3MAJ As String
    Public msg4MAJ As String
    Public RepertoireMAJ As String
    'Nattoyer le fichier proprio
    Public msg1NettoyerProp As String
    ''' <summary>
    ''' NomFichierProprio is the owner copy's file name, "Owner.mpp" or "Proprio.mpp".
    ''' msg1NettoyerProp, which precedes it, ends with ": " so that the saved file name can follow.
    ''' </summary>
    Public NomFichierProprio As String
    ''' <summary>
    ''' strODC is "CO" in English. In French it is " DC ", with a space on each side, so the French
    ''' value can sit between two words without extra separators while the English value cannot.
    ''' </summary>
    Public strODC As String
    ''' <summary>
    ''' Change-order task name prefixes, each ending with a space: prefModifNoODC &amp; "12" gives
    ''' "Change Request No. 12". prefApProp is "Receive Change Order for " in English but "Émission
    ''' ODC " in French, which holds a literal ODC and not NomODC.
    ''' </summary>
    Public prefModifNoODC As String
    Public prefPrixODC As String
    Public prefApArchODC As String
    Public prefApProp As String
    ''' <summary>
    ''' ExecODC starts the name of the task that performs the change ("Perform " or "Exécuter ").
    ''' TitreODC is the heading "Change Requests" or "Demandes de changement". msg1ODC is
    ''' "Reception" in English and "Émission " in French.
    ''' </summary>
    Public ExecODC As String
    Public TitreODC As String
    Public msg1ODC As String
    ''' <summary>
    ''' Installation instruction telling the user how to start the setup. The two languages name
    ''' different setup files.
    ''' </summary>
    Public msg1Inst As String
    'Réinitialisation
    Public msg1Reinit As String
    ''' <summary>
    ''' Reset messages. msg2Reinit has two lines in English and three in French, each joined with a
    ''' carriage return and line feed. msg3Reinit has two lines in both.
    ''' </summary>
    Public msg2Reinit As String
    Public msg3Reinit As String
    Public MsgReinitialiser As String
    Public MsgCorrigerChamps As String
    Public MsgCalcDessins As String

    ''' <summary>
    ''' Warnings about editing the links of procurement activities. msgModificationLien and
    ''' MsgSuccesseurFab end with a number marker and a space, so a task number can be appended.
    ''' </summary>
    Public msgPredecesseur As String
    Public msgSuccesseur As String
    Public msgModificationLien As String
    Public MsgSuccesseurFab As String
    ''' <summary>
    ''' Warning against entering actual dates for procurement activities outside the shop drawings
    ''' view. The identifier contains an accented letter, which Visual Basic allows in names.
    ''' </summary>
    Public msgDatesréelles As String

    ''' <summary>
    ''' Three prompts for the drawings view. Each one lists every date column that must already be
    ''' filled before the next column can take a date.
    ''' </summary>
    Public MsgDA1 As String
    Public MsgDA2 As String
    Public MsgDA3 As String

    ''' <summary>
    ''' Header or label for deleted activities: "Deleted Activities" in English, "Activité supprimée
    ''' de l'Échéancier" in French.
    ''' </summary>
    Public str1Verifier As String
    ''' <summary>
    ''' msg1AppProj and msg2AppProj wrap a project name. msg1AppProj &amp; "Project1" &amp;
    ''' msg2AppProj gives "Would you like to create a tracking log file for the project Project1
    ''' that Ms Project has just created automatically".
    ''' </summary>
    Public msg1AppProj As String
    Public msg2AppProj As String
    Public msg3AppProj As String
    Public msg4AppProj As String
    ''' <summary>
    ''' msg5AppProj announces a changed end date. msg6AppProj and msg7AppProj each end with a colon
    ''' and a space, and are followed by the old date and the new date.
    ''' </summary>
    Public msg5AppProj As String
    Public msg6AppProj As String
    Public msg7AppProj As String
    ''' <summary>
    ''' Asks whether to create a list of generic resources, the kind of list that
    ''' CreerListeRessource puts into gRessources. The English and French questions are both
    ''' yes-or-no.
    ''' </summary>
    Public msg8AppProj As String
    ''' <summary>
    ''' Limits renaming a drawing to the shop drawings view. The French text ends with a space.
    ''' </summary>
    Public msg9AppProj As String
    ''' <summary>
    ''' msgTaskDeleteDessin sends the user to the ribbon's delete button for drawing tasks.
    ''' msgTaskDeleteOctroiContrat refuses to delete a contract award that still has successors.
    ''' </summary>
    Public msgTaskDeleteDessin As String
    Public msgTaskDeleteOctroiContrat As String


    ''' <summary>
    ''' Labels for the help and advice dialogs, named after the form that shows them.
    ''' </summary>
    Public lbl1frmAideruction As String
    ''' <summary>
    ''' Texts for the end-of-installation box: two labels and a caption. They tell the user that the
    ''' installation finished and that Project must be restarted.
    ''' </summary>
    Public lbl3frmAideruction As String
    Public captfrmAideruction As String
    ''' <summary>
    ''' Labels of the mail help box: a heading, three numbered conditions and a closing description.
    ''' lbl4frmAidecourriel lists group codes with their meaning, padded with runs of spaces to
    ''' spread them across the label.
    ''' </summary>
    Public lbl1frmAidecourriel As String
    Public lbl2frmAidecourriel As String
    Public lbl3frmAidecourriel As String
    Public lbl4frmAidecourriel As String
    Public lbl5frmAidecourriel As String
    Public lbl6frmAidecourriel As String
    ''' <summary>
    ''' Labels of the drawing import help box. They cover what the import creates, how to build the
    ''' Excel file, where to place the cursor and which custom fields the import uses.
    ''' </summary>
    Public lbl1frmAideDessins As String
    Public lbl2frmAideDessins As String
    Public lbl3frmAideDessins As String
    Public lbl4frmAideDessins As String
    Public lbl5frmAideDessins As String
    Public lbl6frmAideDessins As String
    Public lbl7frmAideDessins As String
    Public lbl8frmAideDessins As String
    Public lbl9frmAideDessins As String
    Public lbl11frmAideDessins As String
    Public lbl12frmAideDessins As String
    Public lbl13frmAideDessins As String
    Public lbl17frmAideDessins As String
    Public lbl18frmAideDessins As String
    Public lbl19frmAideDessins As String
    Public lbl20frmAideDessins As String
    Public lbl21frmAideDessins As String
    Public lbl22frmAideDessins As String
    Public CaptfrmAideDessins As String
    Public Frame1frmAideDessins As String

    ''' <summary>
    ''' Labels of the reset help box: what the reset does, what the user can choose, the warning
    ''' that items with the same names are replaced, and that items with other names are kept.
    ''' </summary>
    Public lbl1frmAideReInit As String
    Public lbl2frmAideReInit As String
    Public lbl3frmAideReInit As String
    Public lbl4frmAideReInit As String
    Public lbl5frmAideReInit As String
    Public captfrmAideReInit As String
    ''' <summary>
    ''' Labels and message for choosing a stakeholder for each role in a contract change: architect,
    ''' owner and general contractor, named in parentheses in the labels.
    ''' </summary>
    Public lbl1frmAjoutConsultants As String
    Public lbl2frmAjoutConsultants As String
    Public lbl3frmAjoutConsultants As String
    Public lbl4frmAjoutConsultants As String
    Public lbl5frmAjoutConsultants As String
    Public lbl6frmajoutconsultants As String
    Public lbl7frmAjoutconsultants As String
    Public captfrmAjoutConsultants As String
    Public msg1frmAjoutConsultants As String
    ''' <summary>
    ''' Warning box for a file whose procurement activities were not created by the add-in.
    ''' cmdExistefrmApprovisonnement is the button by which the user declares that they exist.
    ''' </summary>
    Public captfrmApprovisonnement As String
    Public lbl1frmApprovisionnement As String
    Public lbl2frmApprovisionnement As String
    Public cmdExistefrmApprovisonnement As String
    ''' <summary>
    ''' Captions for the go-to-date and go-to-unique-ID boxes. The unique ID label ends with a colon
    ''' in both languages.
    ''' </summary>
    Public captfrmAtteindreDate As String
    Public captfrmAtteindreUnique As String
    Public lbl1frmAtteindreUnique As String

    'Avancement
    Public frmAvancementDA As String
    ''' <summary>
    ''' Progress box texts for three long runs: creating procurement activities, mailing the
    ''' schedule and comparing schedules. lbl3frmAvancement sits between two counts: "12" &amp;
    ''' lbl3frmAvancement &amp; "40" gives "12 of 40" or "12 sur 40".
    ''' </summary>
    Public lblDescriptionfrmAvancementDA As String
    Public frmAvancementCourriel As String
    Public lblDescriptionfrmAvancementCourriel As String
    Public frmAvancementVer As String
    Public lblDescriptionfrmAvancementVer As String
    Public lblDessinfrmAvancementVer As String
    Public lblDessinfrmavancementDA As String
    Public lblDessinLumières As String
    Public CaptDessinCalculer As String
    Public CaptDessinLumieres As String
    Public lbl3frmAvancement As String
    ''' <summary>
    ''' Warning box shown before custom fields are reset. lbl5frmAverInit gives three numbered steps
    ''' for saving data first, and lbl6frmAverInit points to the settings where the fields are
    ''' chosen.
    ''' </summary>
    Public CaptfrmAverInit As String
    Public lbl1frmAverInit As String
    Public lbl2frmAverInit As String
    Public lbl3frmAverInit As String
    Public lbl4frmAverInit As String
    Public lbl5frmAverInit As String
    Public lbl6frmAverInit As String

    ''' <summary>
    ''' Texts for the template cursor advice box, with a checkbox that stops the question from being
    ''' asked again.
    ''' </summary>
    Public lblMessagefrmAvisCurseurGabarit As String
    Public cmbRetourfrmAvisCurseurGabarit As String
    Public cmbontinuerfrmAvisCurseurGabarit As String
    Public chkPlusDemanderfrmAvisCurseurGabarit As String
    Public CaptfrmAvisCurseurGabarit As String
    ''' <summary>
    ''' CapfrmAvisMAJ and Label1frmAvisMAJ warn that progress entries must be saved or cancelled
    ''' before the user leaves the view.
    ''' </summary>
    Public CapfrmAvisMAJ As String
    Public Label1frmAvisMAJ As String
    ''' <summary>
    ''' Version notice texts. One covers a file made without the add-in, one an old version, and one
    ''' a newer version than the installed one; the reset and later buttons follow.
    ''' </summary>
    Public captfrmAvisVersion As String
    Public SansFrmAvisVersion As String
    Public AvecFrmAvisVersion As String
    Public ChoixFrmAvisVersion As String
    Public RecentefrmAvisVersion As String
    Public MiseAjourfrmAvisVersion As String
    Public cmbReinitFrmAvisVersion As String
    Public cmbPlustardFrmAvisVersion As String
    Public strMiseAJour As String

    'Chaine
    Public CaptionfrmChaine As String
    ''' <summary>
    ''' Task path dialog texts: four chain choices (predecessors, driving predecessors, successors,
    ''' driven successors) and two display modes (highlight or filter). The error text requires a
    ''' view with a Gantt chart.
    ''' </summary>
    Public ChkPredfrmChaine As String
    Public ChkPredEntfrmChaine As String
    Public ChkSucfrmChaine As String
    Public ChkSucEntfrmChaine As String
    Public OptHighfrmChaine As String
    Public OptFilterfrmChaine As String
    Public ErrAffichagefrmChaine As String

    'Champspersonalises
    Public CaptFrmChampspersonnalises As String
    ''' <summary>
    ''' Settings form texts: the window caption and the tab titles for company, email,
    ''' abbreviations, delays and custom fields grouped by type (text, cost, date, number, flag,
    ''' resource text).
    ''' </summary>
    Public frmCPTabEntreprise As String
    Public frmCPTabCouriel As String
    Public frmCPTAbTermes As String
    Public frmCPTabDelais As String
    Public FrmCPTabCP As String
    Public FrmCPTabSettings As String
    Public FrmCPTabText As String
    Public FrmCPTabCout As String
    Public frmCPtabDate As String
    Public frmCPTabNombre As String
    Public FrmCPTabFlag As String
    Public FrmTabResText As String

    ''' <summary>
    ''' Choice between task and resource fields and the description and field selection labels on
    ''' the settings form. frmCPTMsgFin says new field choices apply to new projects only.
    ''' </summary>
    Public opttaskfrmChampspers As String
    Public optResfrmChampsPers As String
    Public DescriptionfrmChampsPers As String
    Public AChoisirfrmChampsPers As String
    Public frmChampsPersonnalisésRappelDessins As String
    Public frmCPTMsgFin As String

    ''' <summary>
    ''' Labels of the company, email, abbreviation and delay settings. LblDITfrmChampsPers and
    ''' LblODCfrmChampsPers label the abbreviation settings for technical questions and change
    ''' orders, and LblDelaiLivrfrmChampsPers labels the delivery buffer.
    ''' </summary>
    Public LblEntreprisefrmChampsPers As String
    Public LblAdressefrmchampspers As String
    Public LblTemplatefrmChampsPers As String
    Public LblLogofrmChampsPers As String
    Public LblComptefrmChampsPers As String
    Public LblTxtSTfrmChampsPers As String
    Public LblTxtDAfrmChampsPers As String
    Public LblDITfrmChampsPers As String
    Public LblODCfrmChampsPers As String
    Public LblDelaifrmChampsPers As String
    Public LblDelaiDAfrmChampsPers As String
    Public LblDelaiDITfrmChampsPers As String
    Public LblDelaiODCfrmChampsPers As String
    Public LblDelaiLivrfrmChampsPers As String

    'Choix
    Public lbl1frmChoix As String
    ''' <summary>
    ''' Check schedule dialog texts: a heading, a select-all box and one box per check.
    ''' chkDelaifrmChoix covers the lag check that the legend lists under L, and
    ''' chkFractionnementfrmchoix covers splits.
    ''' </summary>
    Public chkSelectToutfrmChoix As String
    Public chkPredecesseurfrmChoix As String
    Public chkSuccesseurfrmChoix As String
    Public chkManuelfrmChoix As String
    Public chkContraintefrmChoix As String
    Public chkIntervenantfrmChoix As String
    Public chkestimefrmchoix As String
    Public chkCalendrierfrmChoix As String
    Public chkDelaifrmChoix As String
    Public chkTypeDureefrmchoix As String
    Public chknivellementfrmchoix As String
    Public chkFractionnementfrmchoix As String
    Public ChkRessourcesfrmchoix As String
    Public chkDetruireFractionnementfrmChoix As String
    Public chkDateInvalidefrmChoix As String
    Public captfrmChoix As String
    'ChoixST
    Public lbl1frmChoixST As String
    ''' <summary>
    ''' Texts for choosing which stakeholders receive the schedule: list headings, add and remove
    ''' buttons, three select-all buttons (all subcontractors, specialised contractors, suppliers)
    ''' and the send button.
    ''' </summary>
    Public lbl2frmChoixST As String
    Public cmbAjouterfrmChoixST As String
    Public cmbSupprimerfrmChoixST As String
    Public cmbTousSTfrmChoixST As String
    Public cmbTousESfrmChoixST As String
    Public cmbTousFOfrmChoixST As String
    Public captfrmChoixST As String
    Public cmbOKfrmChoixST As String
    ''' <summary>
    ''' Labels of the comparison box: the current schedule first, then the previous one.
    ''' </summary>
    Public lbl1frmComparer As String
    Public lbl2frmComparer As String
    Public captfrmComparer As String
    ''' <summary>
    ''' End date tracking box. It offers to follow the project finish or the finish of one task.
    ''' </summary>
    Public captfrmDateDeFin As String
    Public optFinProjetfrmDateDeFin As String
    Public optActivitefrmDateDeFin As String
    ''' <summary>
    ''' The status date box builds one sentence around two week counts. lbl2 &amp; " 2 " &amp; lbl3
    ''' &amp; " " &amp; lbl4 &amp; " 1 " &amp; lbl5 reads "Show all tasks to be executed 2 weeks
    ''' before the status date and 1 weeks after the status date". None of the pieces carries its
    ''' own spaces.
    ''' </summary>
    Public captfrmDateDetat As String
    Public lbltitreDetatfrmDateDetat As String
    Public lbl2frmfrmDateDetat As String
    Public lbl3frmfrmDateDetat As String
    Public lbl4frmfrmDateDetat As String
    Public lbl5frmfrmDateDetat As String
    ''' <summary>
    ''' New drawing form texts. Each field label ends with a colon, and the fra texts title the
    ''' frames for manufacturing, items to expect and expected duration.
    ''' </summary>
    Public CaptfrmDessins As String
    Public lbl1frmDessins As String
    Public lbl2frmDessins As String
    Public lbl3frmDessins As String
    Public lbl5frmDessins As String
    Public lbl6frmDessins As String
    Public lbl7frmDessins As String
    Public lbl11frmDessins As String
    Public lblfabfrmDessins As String
    Public fra1frmDessins As String
    Public fra2frmDessins As String
    Public fra3frmDessins As String
    Public chkDessinfrmDessins As String
    Public chkEchantillonfrmDessins As String
    Public chkFichefrmDessins As String
    ''' <summary>
    ''' Validation messages of the new drawing form, one per required entry. msg1frmDessins is a
    ''' two-line question about successors.
    ''' </summary>
    Public msg1frmDessins As String
    Public msg2frmDessins As String
    Public msg3frmDessins As String
    Public msg4frmDessins As String
    Public msg5frmDessins As String
    Public msg6frmDessins As String
    Public msg7frmDessins As String
    Public msg8frmDessins As String
    Public msg9frmDessins As String
    Public msg10frmDessins As String
    ''' <summary>
    ''' In English this text names "CO and RFI" literally. The French branch builds it from NomODC
    ''' and NomDIT, so only the French wording follows the user's abbreviations.
    ''' </summary>
    Public msgExisteGroupeCO As String
    ''' <summary>
    ''' Labels, caption and validation messages of the technical question form. lbl5frmDIT and
    ''' captfrmDIT end with the NomDIT abbreviation in both languages.
    ''' </summary>
    Public lbl1frmDIT As String
    Public lbl2frmDIT As String
    Public lbl3frmDIT As String
    Public lbl4frmDIT As String
    Public lbl5frmDIT As String
    Public captfrmDIT As String
    Public Msg1frmDIT As String
    Public Msg2frmDIT As String
    Public Msg3frmDIT As String
    Public Msg4frmDIT As String
    ''' <summary>
    ''' lbl2frmEnvoie ends with a carriage return and line feed in both languages, so a folder path
    ''' appended to it starts on its own line.
    ''' </summary>
    Public lbl1frmEnvoie As String
    Public lbl2frmEnvoie As String
    Public captfrmEnvoie As String
    ''' <summary>
    ''' msgPasEcritPDF reports that the PDF could not be saved. msgPasAdresse marks a recipient who
    ''' has no email address.
    ''' </summary>
    Public msgPasEcritPDF As String
    Public msgPasAdresse As String
    ''' <summary>
    ''' lblAvertissement1 ends with an opening parenthesis, and lblAvertissement2 begins with the
    ''' closing one. Together they wrap the calendar's hour figure.
    ''' </summary>
    Public CaptfrmHeures As String
    Public lblAvertissement1 As String
    Public lblAvertissement2 As String
    ''' <summary>
    ''' Four slots, 0 to 3. CreerMessage recreates the array with ReDim before filling it, so every
    ''' index is always assigned in a fixed order: start time, end time, hours per day, hours per
    ''' week.
    ''' </summary>
    Public msgfrmheures(3) As String
    ''' <summary>
    ''' Tells the user which Project command changes working time. Each language names the command
    ''' and tab in its own wording.
    ''' </summary>
    Public LblfrmHeuresOuverture As String
    ''' <summary>
    ''' Labels of the drawing import form. lbl3, lbl6 and lbl8 are the day unit shown after three
    ''' duration fields. The French lbl8 is lower case, while lbl3 and lbl6 are capitalised.
    ''' </summary>
    Public lbl1frmImporterDessins As String
    Public lbl2frmImporterDessins As String
    Public lbl3frmImporterDessins As String
    Public lbl4frmImporterDessins As String
    Public lbl5frmImporterDessins As String
    Public lbl6frmImporterDessins As String
    Public lbl7frmImporterDessins As String
    Public lbl8frmImporterDessins As String
    Public captfrmImporterDessins As String
    ''' <summary>
    ''' Validation errors of the drawing import form, in this order: file name, approval duration,
    ''' notice duration, predecessor name, missing file, more than one predecessor, award duration.
    ''' </summary>
    Public Err1frmImporterDessins As String
    Public Err2frmImporterDessins As String
    Public Err3frmImporterDessins As String
    Public Err4frmImporterDessins As String
    Public Err5frmImporterDessins As String
    Public Err6frmImporterDessins As String
    Public Err7frmImporterDessins As String
    ''' <summary>
    ''' Reset form texts. One heading is for a manual reset and one for a reset after a new add-in
    ''' version. There is one checkbox each for views, task tables, filters and groups, resource
    ''' tables, filters and groups, custom fields, calendars and reports.
    ''' </summary>
    Public lbl1frmInit As String
    Public lbl1frmInitOpen As String
    Public chkViewsfrmInit As String
    Public chkTablesfrmInit As String
    Public chkFiltersfrmInit As String
    Public chkGroupsfrmInit As String
    Public chkTablesResfrmInit As String
    Public chkFiltresResfrmInit As String
    Public chkGroupesResfrmInit As String
    Public chkFieldsfrmInit As String
    Public chkCalendarsfrmInit As String
    Public chkReportsfrmInit As String
    Public captfrmInit As String
    ''' <summary>
    ''' Installation form texts. lbl3 to lbl7 list custom field names by type, in this order: text,
    ''' date, flag, number, cost.
    ''' </summary>
    Public lbl1frmInstallation As String
    Public lbl2frmInstallation As String
    Public lbl3frmInstallation As String
    Public lbl4frmInstallation As String
    Public lbl5frmInstallation As String
    Public lbl6frmInstallation As String
    Public lbl7frmInstallation As String
    Public captfrmInstallation As String
    ''' <summary>
    ''' Language choice texts. One asks which language to create a schedule in, and the other which
    ''' language an existing schedule was created in.
    ''' </summary>
    Public strChoixLangue As String
    Public StrLangueChoisi As String
    Public CaptfrmLangue As String
    ''' <summary>
    ''' Check legend labels. Each begins with a code padded with spaces, followed by the meaning in
    ''' capitals. The short descriptions for the same checks are the one- and two-letter fields RP
    ''' to R below.
    ''' </summary>
    Public lbl1frmLegende As String
    Public lbl2frmLegende As String
    Public lbl3frmLegende As String
    Public lbl4frmLegende As String
    Public lbl5frmLegende As String
    Public lbl6frmLegende As String
    Public lbl7frmLegende As String
    Public lbl8frmLegende As String
    Public lbl9frmLegende As String
    Public lbl10frmLegende As String
    Public lbl11frmLegende As String
    Public lbl12frmLegende As String
    Public lbl13frmLegende As String
    Public lbl14frmLegende As String
    Public lbl15frmLegende As String
    Public lbl16frmLegende As String
    Public captfrmLegende As String
    Public cmbOKfrmLegende As String
    ''' <summary>
    ''' Short descriptions shown next to the schedule check codes listed in the frmLegende labels.
    ''' </summary>
    Public RP As String
    Public RS As String
    Public RC As String
    Public RRI As String
    Public P As String
    Public PA As String
    Public S As String
    Public C As String
    Public M As String
    Public E As String
    Public T As String
    Public Interven As String
    Public IP As String
    Public L As String
    Public D As String
    Public N As String
    Public F As String
    Public R As String

    ''' <summary>
    ''' Comparison legend labels, each a code padded with spaces followed by its meaning. The short
    ''' descriptions ND to FR below follow the same order.
    ''' </summary>
    Public lbl1frmLegendeComparer As String
    Public lbl2frmLegendeComparer As String
    Public lbl3frmLegendeComparer As String
    Public lbl4frmLegendeComparer As String
    Public lbl5frmLegendeComparer As String
    Public lbl6frmLegendeComparer As String
    Public lbl7frmLegendeComparer As String
    Public lbl8frmLegendeComparer As String
    Public lbl9frmLegendeComparer As String
    Public captfrmLegendeComparer As String
    Public cmdOKfrmLegendeComparer As String
    ''' <summary>
    ''' Short descriptions shown next to the schedule comparison codes listed in the
    ''' frmLegendeComparer labels.
    ''' </summary>
    Public ND As String
    Public SD As String
    Public PD As String
    Public AD As String
    Public DD As String
    Public NT As String
    Public SU As String
    Public DR As String
    Public FR As String
    ''' <summary>
    ''' Link dialog texts. lbl1 and lbl2 frame the link as "Link task" ... "to task(s)", with
    ''' buttons to pick all tasks, by subcontractor, or by manufacturing and construction.
    ''' </summary>
    Public lbl1frmLiensConstruction As String
    Public lbl2frmLiensConstruction As String
    Public cmdTousfrmLiensConstruction As String
    Public captfrmLiensConstruction As String
    Public msg1frmliensConstruction As String
    Public cmdIntervenantLiensConstruction As String
    Public cmdConsFabfrmLiensConstruction As String
    ''' <summary>
    ''' Button texts "Now" and "Later" in English, "Maintenant" and "Plus tard" in French.
    ''' </summary>
    Public msgboxcmb1 As String
    Public msgboxcmb2 As String
    ''' <summary>
    ''' Password label and caption for saving the owner version with write protection.
    ''' </summary>
    Public LblfrmMotDePasse As String
    Public CaptFrmMotDePAsse As String
    ''' <summary>
    ''' Lines of the new project notice, describing the options set for a new construction project.
    ''' The English lines all start with a dash. The French lbl12 and lbl13 do not, and the French
    ''' lbl9 continues lbl8's sentence.
    ''' </summary>
    Public lbl1frmNvProjet As String
    Public lbl2frmNvProjet As String
    Public lbl3frmNvProjet As String
    Public lbl4frmNvProjet As String
    Public lbl5frmNvProjet As String
    Public lbl6frmNvProjet As String
    Public lbl7frmNvProjet As String
    Public lbl8frmNvProjet As String
    Public lbl9frmNvProjet As String
    Public lbl10frmNvProjet As String
    Public lbl11frmNvProjet As String
    Public lbl12frmNvProjet As String
    Public lbl13frmNvProjet As String
    Public captfrmNvProjet As String
    ''' <summary>
    ''' Change order form texts. lbl5frmODC is built from NomDIT in both branches, while the French
    ''' lbl7frmODC names ODC literally.
    ''' </summary>
    Public CaptfrmODC As String
    Public lbl1frmODC As String
    Public lbl2frmODC As String
    Public lbl3frmODC As String
    Public lbl4frmODC As String
    Public lbl5frmODC As String
    Public lbl6frmODC As String
    Public lbl7frmODC As String
    Public lbl8frmODC As String
    Public chkApprProfessionnelsfrmODC As String
    Public chkApprClientfrmODC As String
    Public msg2frmODC As String
    Public msg3frmODC As String
    ''' <summary>
    ''' Calendar options form texts: hours per day and per week, default start and finish times, and
    ''' advice to keep the project calendar matching.
    ''' </summary>
    Public captfrmOptionTemps As String
    Public lbl1frmOptionTemps As String
    Public lbl2frmOptionTemps As String
    Public lbl3frmOptionTemps As String
    Public lbl4frmOptionTemps As String
    Public lbl5frmOptionTemps As String
    Public lbl6frmOptionTemps As String
    ''' <summary>
    ''' Project opening box texts for creating the log, installing the views and adding the
    ''' Construction tab.
    ''' </summary>
    Public captfrmOuverture As String
    Public lbl1frmOuvertureJournal As String
    Public lbl1frmOuvertureAffichages As String
    Public lbl1frmOuvertureRuban As String
    ''' <summary>
    ''' Repetition form labels. They name ZZZ as the zone value and XXX as the start level of a
    ''' floor type.
    ''' </summary>
    Public lblNomFichierfrmRepetition As String
    Public lblNombrEtagesSequencefrmRepetition As String
    Public LblNomZonefrmrepetition As String
    Public LblNbrEtagesfrmrepetition As String
    Public LblDebutSequenceEtagefrmrepetition As String
    Public LblNbrTotalEtagesfrmrepetition As String
    Public LblNbrEtagesCunulatiffrmrepetition As String
    Public lblAvertissementfrmrepetition As String
    Public lblavertissementdebutsequencefrmrepetition As String
    Public CaptFrmRepetition As String
    ''' <summary>
    ''' Revision form texts. lbl7frmRevision ends with a space for a day count, and msg1frmRevision
    ''' and msg2frmRevision wrap a number of days.
    ''' </summary>
    Public CaptfrmRevision As String
    Public lbl1frmRevision As String
    Public lbl4frmRevision As String
    Public lbl5frmRevision As String
    Public lbl6frmRevision As String
    Public lbl7frmRevision As String
    Public msg1frmRevision As String
    Public msg2frmRevision As String
    ''' <summary>
    ''' Label and caption for saving a completed update. The label names the Save button.
    ''' </summary>
    Public lbl1frmTerminerMiseAjour As String
    Public captfrmTerminerMiseAjour As String
    ''' <summary>
    ''' Mail text form: caption, two labels and the default body held in textefrmTexteCourriel.
    ''' </summary>
    Public captfrmTexteCourriel As String
    Public lbl1frmTexteCourriel As String
    Public lbl2frmtexteCourriel As String
    Public textefrmTexteCourriel As String
    ''' <summary>
    ''' Uniformat import labels: file, worksheet, first data row, and the columns holding the code,
    ''' the name and the cost. In French the three column labels complete the sentence begun by
    ''' LblColonnefrmUniformat.
    ''' </summary>
    Public LblNomFichierfrmUniformat As String
    Public LblFeuillefrmUniformat As String
    Public LblDonneesfrmUniformat As String
    Public LblColonnefrmUniformat As String
    Public LblCodeUnifrmUniformat As String
    Public LblNomUnifrmUniformat As String
    Public LblCoutUnifrmUniformat As String
    Public CaptionfrmUniformat As String
    ''' <summary>
    ''' Day-by-day run controls: go to date, end, faster, slower and stop, plus the pause question.
    ''' </summary>
    Public captfrmStop As String
    Public cmbAllerAfrmStop As String
    Public cmbArretfrmStop As String
    Public cmbFAsterfrmStop As String
    Public cmbSLowerfrmStop As String
    Public cmdStopfrmStop As String
    Public stopfrmMsgAttente As String

    ''' <summary>
    ''' Names of the custom views. A view created under one language keeps the name it was given, so
    ''' a file made in French holds the French names.
    ''' </summary>
    Public vueDessinsAteliers As String
    Public VueApprovisionnement As String
    ''' <summary>
    ''' Column titles of the drawings view, numbered in display order. vueDACol1 is empty in both
    ''' languages. vueDACol2 and vueDACol11 share the same title, "Status" or "État".
    ''' </summary>
    Public vueDACol1 As String
    Public vueDACol2 As String
    Public vueDACol3 As String
    Public vueDACol4 As String
    Public vueDACol5 As String
    Public vueDACol6 As String
    Public vueDACol7 As String
    Public vueDACol8 As String
    Public vueDACol9 As String
    Public vueDACol10 As String
    Public vueDACol11 As String
    Public vueDACol12 As String
    Public vueDACol13 As String
    Public vueDACol14 As String
    Public vueDACol15 As String
    Public vueDACol16 As String
    Public vueDACol17 As String
    Public vueDACol18 As String
    Public VueDASection As String
    ''' <summary>
    ''' vueDiagGantt and vueTabRes hold the names of Project's built-in Gantt Chart and Resource
    ''' Sheet views as they read in each language.
    ''' </summary>
    Public vueDiagGantt As String
    Public vueTabRes As String
    ''' <summary>
    ''' vueODC and vueDIT copy NomODC and NomDIT in both branches. A later change of either
    ''' abbreviation therefore gives a different view name.
    ''' </summary>
    Public vueODC As String
    Public vueVerifier As String
    ''' <summary>
    ''' In French vueES and vueEntrepreneursSpécialisés get the same text, "Entrepreneurs
    ''' spécialisés". The English names differ: "SubContractors" and "Sub Contractors".
    ''' </summary>
    Public vueES As String
    Public vueAnalyseLogique As String
    Public vueAutoRapport As String
    Public vueAutoInscRapportChantier As String
    Public vueDIT As String
    Public vueDemandePaiement As String
    Public vueVentilationClient As String
    Public vueEntrée As String
    Public vueEntrepreneursSpécialisés As String
    Public vueFacturesForfaitaires As String
    Public vueFacturesUnitaires As String
    Public vueFacturesHoraires As String
    Public vueFournisseurs As String
    Public vueINscrireActivites As String
    Public vueInscrireCoutUnitaire As String
    Public vueInscrireCoutHoraire As String
    Public vueInscrireRapportChantier As String
    Public vueInscrireCoutForfaitaire As String
    Public vuePreparerDemandePaiement As String
    Public vueProprietesActivites As String
    Public vueProprietes As String
    Public vueRapportChantier As String
    ''' <summary>
    ''' In French vueVerifier and vueVerifierEcheancier both get "Vérifier l'échéancier". In English
    ''' they differ: "Schedule verification" and "Check schedule".
    ''' </summary>
    Public vueVerifierEcheancier As String
    Public vueComparerEcheancier As String
    Public vuePlanCourtTerme As String
    ''' <summary>
    ''' vueOctroiContrat and vueOCtroiCOntrats differ by their final s. They hold the singular and
    ''' plural award view names in both languages.
    ''' </summary>
    Public vueOctroiContrat As String
    Public vueOCtroiCOntrats As String
    Public vueRessourcesOctroyees As String
    Public vueFicheDetailleeTache As String
    Public vueInscrireBudget As String
    Public vuePrepVentilation As String
    Public vuePrepGabarit As String
    Public vueDatesInvalides As String

    ''' <summary>
    ''' Names of the custom filters. The ones set from NomODC or NomDIT follow the user's
    ''' abbreviation setting at the moment CreerMessage runs.
    ''' </summary>
    Public filtES As String
    ''' <summary>
    ''' filtES and filtESFixe hold the same text in both languages ("ES" and "ESFixe").
    ''' filtESQuestion is an interactive prompt in the quoted form used by strFournisseur.
    ''' </summary>
    Public filtESQuestion As String
    Public filtESFixe As String
    ''' <summary>
    ''' filtAllTAsks and filtAllRes hold the names of Project's built-in All Tasks and All Resources
    ''' filters as they read in each language.
    ''' </summary>
    Public filtAllTAsks As String
    Public filtAllRes As String
    Public filtEnCours As String
    Public filtAutoRapport As String
    Public filtComparaison As String
    Public filtDA As String
    Public FiltDASection As String
    Public filtOctroiContrat As String
    Public filtClient As String
    Public filtDemandePaiement As String
    ''' <summary>
    ''' filtDIT is the fixed "RFI" in English but NomDIT in French. filtODC follows NomODC in both
    ''' branches.
    ''' </summary>
    Public filtDIT As String
    Public filtResumConsultants As String
    Public filtODC As String
    Public filtFournisseur As String
    Public filtPourcent As String
    Public filtChaine As String
    Public filtVentilationClient As String
    Public filtPrepVentilation As String
    Public filtResTravail As String
    ''' <summary>
    ''' Resource filters by kind: work, material and cost, then the cost breakdown filter.
    ''' </summary>
    Public filtResMateriel As String
    Public filtResForfait As String
    Public filtResCoutVentile As String

    ''' <summary>
    ''' Names of the custom tables, with the same language and abbreviation rules as the views and
    ''' filters above.
    ''' </summary>
    Public tabDA As String
    ''' <summary>
    ''' Table names. Tables and filters are separate collections in Project, so tabDA and filtDA can
    ''' share "Shop drawings" without clashing.
    ''' </summary>
    Public TabDASection As String
    Public tabOctroiContrat As String
    Public tabClient As String
    Public tabConsultants As String
    Public tabcoût As String
    Public tabDemandePaiement As String
    Public tabDessinsAteliers As String
    Public tabEntree As String
    ''' <summary>
    ''' tabDIT and tabODC follow NomDIT and NomODC in both languages. tabES is "SC" in English and
    ''' "ES" in French.
    ''' </summary>
    Public tabDIT As String
    Public tabES As String
    Public tabFournisseurs As String
    Public tabInsRapportChantier As String
    Public tabPropriete As String
    Public tabRapportChantier As String
    Public tabVentilationClient As String
    Public tabVerifierEcheancier As String
    Public tabComparerEcheancier As String
    Public tabODC As String
    Public tabPlanCourtTerme As String
    Public tabPreparerVentilation As String
    Public tabPreparerGabarit As String
    Public tabDatesInvalides As String
    Public tabFacturesForfaitaires As String
    Public tabFacturesHoraires As String
    Public tabFacturesUnitaires As String
    Public tabInscrireForfaitaires As String
    Public tabInscrireHoraires As String
    Public tabInscrireUnitaires As String
    Public tabResOctroye As String
    Public tabInscrireBudget As String

    ''' <summary>
    ''' Names of the custom groups.
    ''' </summary>
    Public grES As String
    ''' <summary>
    ''' Group names. grES and grResES are both "ES" in French and differ in English ("SC" and
    ''' "SCR"). Task groups and resource groups are separate collections in Project, so one name can
    ''' serve both.
    ''' </summary>
    Public grAucun As String
    Public grOctroiSC As String
    Public grDemandePaiement As String
    Public grSectionDevis As String
    Public grMAJ As String
    Public grRapportChantier As String
    Public GrDASection As String
    Public GrApprovisionnement As String
    Public grResES As String
    Public grPrepVentilation As String

    'Noms des champs (Tasks)
    Public NomPourcentAch As String
    ''' <summary>
    ''' Display names for the custom task fields. Each language assigns its own text, so the names
    ''' stored in a file depend on the language used when that file was set up.
    ''' </summary>
    Public NomNouveauNo As String
    Public NomEtatApprob As String
    Public NomNoDessin As String
    Public NomSectDevis As String

    ''' <summary>
    ''' Names of the text fields that hold verification and comparison results, of the comment field
    ''' and of the codes. NomCodeUni is "CodeUniformat" in both languages.
    ''' </summary>
    Public NomTextVerification As String
    Public NomTextComparaison As String
    Public NomComment As String
    Public NomCodeUni As String
    Public NomCodeComp As String
    Public NomCodeVerif As String

    'Noms de champ (ressources)
    Public NomResNomST As String
    ''' <summary>
    ''' Resource field names for contact, address, phones, email and subcontract amount. They sit
    ''' beside NomResNomST, the subcontract name.
    ''' </summary>
    Public NomResResponsable As String
    Public NomResAdresse As String
    Public NomResTel As String
    Public NomResCell As String
    Public NomResMail As String
    Public NomResMontantSC As String
    Public NomDatesInvalides As String

    'Noms de champ (Contrats) 
    Public NomCost1 As String
    ''' <summary>
    ''' Contract field names: total to bill, amount to date, subcontract or budget amount, contract
    ''' amount, and the no-delay marker. NomCost1, the selling price, sits just before them.
    ''' </summary>
    Public NomTotalAFacturer As String
    Public NomMontantADate As String
    Public NomMontantSC As String
    Public NomMontantContrat As String
    Public NomSansRetSucc As String

    'Nom de chams de dates
    Public NomSoumisArch As String
    ''' <summary>
    ''' Date field names for the drawing cycle: due from the consultant, received back, returned to
    ''' the subcontractor, required and expected delivery, due from the subcontractor, manufacturing
    ''' float and delay, award and delivery.
    ''' </summary>
    Public NomDueArch As String
    Public NomRecuArch As String
    Public NomRetourST As String
    Public NomLivrRequise As String
    Public NomLivrPrevu As String
    Public NomDueST As String
    Public NomMargFab As String
    Public NomDureFab As String
    Public NomSCOctroye As String
    Public NomLivre As String

    'Flags
    Public NomFlagChaine As String
    ''' <summary>
    ''' Flag field names for to-watch and for the payment item. NomFlagChaine, the chain flag, sits
    ''' just before them.
    ''' </summary>
    Public NomFlagSurveiller As String
    Public NomNoItemPaie As String

    'Autres Champs
    Public NomLumieres As String
    ''' <summary>
    ''' Names of the task type field, the RFI lights field and the earned-value fields VA, VP and
    ''' IPE. NomSCFinal holds the negotiated subcontract amount.
    ''' </summary>
    Public NomTypeAct As String
    Public NomLumDIT As String
    Public nomVA As String
    Public nomVP As String
    Public nomIPE As String
    Public NomSCFinal As String

    'Valeur de propriétés fixes
    'Valeur des champs lumières
    Public LumNeg2 As String
    Public LumNeg1 As String
    Public Lum0 As String
    'Valeur du champs TYpe_ACTIVITE
    Public TypTask0 As String
    ''' <summary>
    ''' Text values of the task type field, numbered 0 to 9. Both branches assign all ten, and each
    ''' number has the same meaning in both languages.
    ''' </summary>
    Public TypTask1 As String
    Public TypTask2 As String
    Public TypTask3 As String
    Public TypTask4 As String
    Public TypTask5 As String
    Public TypTask6 As String
    Public TypTask7 As String
    Public TypTask8 As String
    Public TypTask9 As String
    ''' <summary>
    ''' Approval state values for drawings. EtatOK holds the text shown for a pending drawing.
    ''' </summary>
    Public EtatRevise As String
    Public EtatResoumet As String
    Public EtatOK As String
    Public EtatCorrige As String

    ''' <summary>
    ''' Names of built-in Project items as they read in the chosen language.
    ''' </summary>
    Public PjProjStatusdate As String
    Public pjProjCalendrier As String
    Public pjProjToday As String
    Public pjProjMinutesParJour As String
    Public pjProjNiveauHierarchique As String

    ''' <summary>
    ''' Invalid-date fragments. Each language branch assigns all four.
    ''' </summary>
    Public DebutRI As String
    Public FinRI As String
    Public DebutI As String
    Public FinI As String

    'Cubans
    Public DessinsGroupLabel As String
    ''' <summary>
    ''' Ribbon texts, in sets of Label, ScreenTip and SuperTip for each control. They are Nothing
    ''' until CreerMessage has run.
    ''' </summary>
    Public CreerExcelLabel As String
    Public CreerExcelScreenTip As String
    Public CreerExcelSupertip As String
    Public ImporterExcelLabel As String
    Public ImporterExcelScreenTip As String
    Public ImporterExcelSuperTip As String
    Public LiensConstructionLabel As String
    Public LiensConstructionScreenTip As String
    Public LiensConstructionSuperTip As String
    Public ShowDaViewLabel As String
    Public ShowDaViewScreenTip As String
    Public ShowDaViewSuperTip As String
    Public NouveauDessinLabel As String
    Public NouveauDessinScreenTip As String
    Public NouveauDessinSuperTip As String
    Public SupprimerDessinLabel As String
    Public SupprimerDessinScreenTip As String
    Public SupprimerDessinSuperTip As String
    Public DessinReviseLabel As String
    Public DessinReviseScreenTip As String
    Public DessinReviseSuperTip As String
    ''' <summary>
    ''' Ribbon group label for monitoring. Each group label (DessinsGroupLabel, SuiviGroupLabel,
    ''' UtilitaireGroupLabel, GroupCoutLabel, AnalyseGroupLabel, ToolGroupLabel, HelpGroupLabel) is
    ''' declared just before the control texts of that group.
    ''' </summary>
    Public SuiviGroupLabel As String
    Public TransmettreLabel As String
    Public Transmettrescreentip As String
    Public TransmettreSuperTip As String
    Public PlCourtTermeLabel As String
    Public PlCourtTermeScreenTip As String
    Public PlCourtTermeSuperTip As String
    Public RapportLabel As String
    Public RapportScreenTip As String
    Public RapportSuperTip As String
    Public InscrireDITLabel As String
    Public InscrireDITScreenTip As String
    Public InscrireDITSuperTip As String
    Public InscrireDODCLabel As String
    Public InscrireDODCScreenTip As String
    Public InscrireDODCSuperTip As String
    Public UtilitaireGroupLabel As String
    Public InscrireLabel As String
    Public InscrireScreenTip As String
    Public InscrireSuperTip As String
    Public EnrgistrerMaJLabel As String
    Public EnrgistrerMaJScreenTip As String
    Public EnrgistrerMaJSuperTip As String
    Public AnnulerMaJLabel As String
    Public AnnulerMaJScreenTip As String
    Public AnnulerMaJSuperTip As String
    Public GroupCoutLabel As String
    Public BudgetLAbel As String
    Public BudgetScreenTip As String
    Public BudgetSuperTip As String
    Public PrepVentLabel As String
    Public PrepVentScreenTip As String
    Public PrepVentSuperTip As String
    Public VentClientLabel As String
    Public VentClientScreenTip As String
    Public VentClientSUperTipt As String
    Public PaiementLabel As String
    Public PaiementScreenTip As String
    Public PaiementSuperTip As String
    Public ProjetProprioLabel As String
    Public ProjetProprioScreenTip As String
    Public ProjetProprioSuperTip As String
    Public AnalyseGroupLabel As String
    Public ChaqueJourLabel As String
    Public ChaqueJourScreenTip As String
    Public ChaqueJourSuperTip As String
    Public NoUniqueLabel As String
    Public NoUniqueScreenTip As String
    Public NoUniqueSuperTip As String
    Public DateFinLabel As String
    Public DateFinScreenTip As String
    Public DateFinSuperTip As String
    Public ChaineLabel As String
    Public ChaineScreenTip As String
    Public ChaineSuperTip As String
    Public VerifierLabel As String
    Public VerifierScreenTip As String
    Public VerifierSuperTip As String
    Public VerifierDateInvLabel As String
    Public VerifierDateInvScreenTip As String
    Public VerifierDateInvSuperTip As String
    Public LegendeVerifierLabel As String
    Public LegendeVerifierScreenTip As String
    Public LegendeVerifierSuperTip As String
    Public ComparerLabel As String
    Public ComparerScreenTip As String
    Public ComparerSuperTip As String
    Public LegendeComparerLabel As String
    Public LegendeComparerScreenTip As String
    Public LegendeComparerSuperTip As String
    Public GabaritLabel As String
    ''' <summary>
    ''' The template and Uniformat controls use the suffixes Tips and Supertips instead of ScreenTip
    ''' and SuperTip. The Intervenants control uses Tip and superTip.
    ''' </summary>
    Public GabaritTips As String
    Public GabaritSupertips As String
    Public UniformatLabel As String
    Public uniformatTips As String
    Public uniformatSuperTip As String
    Public IntervenantsLabel As String
    Public IntervenantsTip As String
    Public IntervenantssuperTip As String
    Public RecalcDALabel As String
    Public RecalcDAScreenTip As String
    Public RecalcDASuperTip As String
    Public ReInitLabel As String
    Public ReInitScreenTip As String
    Public ReInitSuperTip As String
    Public ToolGroupLabel As String
    Public HelpGroupLabel As String
    Public HelpMenuLabel As String
    Public ParametreLabel As String
    Public ParametreScreenTip As String
    Public ParametreSuperTip As String
    Public AideLabel As String
    ''' <summary>
    ''' HelpAdresse, TrucsAdresse and MiseAjourAdresse hold web addresses for online help, tips
    ''' videos and downloads. Each language branch sets its own.
    ''' </summary>
    Public HelpAdresse As String
    Public TrucsLabel As String
    Public TrucsScreenTip As String
    Public TrucsAdresse As String
    Public MiseAjourAdresse As String
    Public TrucsSuperTip As String
    Public AuSujetDeLabel As String

    Public ColNomDIT As Collection
    Public ColNomODC As Collection
    ''' <summary>
    ''' The user-chosen abbreviations for a technical question and a change order. CreerMessage
    ''' fills them first, because many captions and names below are built from them.
    ''' </summary>
    Public NomDIT As String
    Public NomODC As String
    ''' <summary>
    ''' Seven light states, indices 0 to 6. The index carries the meaning across languages (0 to
    ''' transmit, 1 late, 2 notify, 3 in progress, 4 in production, 5 delivered or received, 6
    ''' rejected), so the two branches must keep the same order.
    ''' </summary>
    Public LumCHoix(6) As String
    ''' <summary>
    ''' Three slots, 0 to 2, but only 0 and 1 are assigned, so index 2 stays Nothing. In both
    ''' branches index 0 is French and index 1 is English; only the display text is translated, so
    ''' the index identifies the language.
    ''' </summary>
    Public LanguesPossibles(2) As String

    ''' <summary>
    ''' Fills every text field for the host's language. The two Case branches must assign the same
    ''' set of fields. A field assigned in only one branch keeps its earlier value under the other
    ''' locale, and that value is Nothing if this is the first call. Calling it again overwrites
    ''' everything, which is how a change of locale or of the NomDIT/NomODC settings reaches the
    ''' texts.
    ''' </summary>
    Sub CreerMessage()
    ' Reads the host's locale identifier at every call and keeps only its primary language (the
    ' low 10 bits): 1033 (English, United States), 2057 (English, United Kingdom) and the other
    ' English locales give 9, 1036 (French, France), 3084 (French, Canada) and the other French
    ' locales give 12. Another language matches neither branch, and all fields keep their
    ' previous values.
    Select Case General.MsApp.Application.LocaleID() And &H3FF
        ' Every English locale lands here. For example, 4105 (English, Canada) And &H3FF keeps
        ' only &H009, which is 9. CreerListeRessource compares the full identifiers 1033 and 1036
        ' instead, so it does not share this masking.
        Case 9 'la version anglaise
            ' Index 0 is always the French entry and index 1 the English one; this branch shows
            ' them in English.
            LanguesPossibles(0) = "French"
            LanguesPossibles(1) = "English"
            ' String.IsNullOrEmpty treats an unset and an empty setting the same way, and both
            ' fall back to "RFI". A setting made only of spaces is not empty, so it is used as it
            ' is.
            If String.IsNullOrEmpty(My.Settings.NomDIT) Then NomDIT = "RFI" Else NomDIT = My.Settings.NomDIT
            ' Same fallback rule as the line above, with "CO" as the default. Both lines must stay
            ' ahead of every assignment below that concatenates NomDIT or NomODC.
            If String.IsNullOrEmpty(My.Settings.NomODC) Then NomODC = "CO" Else NomODC = My.Settings.NomODC

            'RibbonUI
            DessinsGroupLabel = "Shop Drawings"
            ' Ribbon texts for the English branch. Each control has a short label, a one-line tip
            ' and a longer description.
            CreerExcelLabel = "Create Excel Workbook"
            ' The screen tip repeats the label word for word, while the supertip describes what
            ' the workbook is for.
            CreerExcelScreenTip = "Create Excel Workbook"
            CreerExcelSupertip = "Creates an Excel workbook that contains all the necessary columns to create the list of shop drawings that will be imported by the Import Excel button"
            ImporterExcelLabel = "Import drawings"
            ImporterExcelScreenTip = "Import shop drawings list"
            ImporterExcelSuperTip = "Creates all necessary procurement activities based on a list of shop drawings contained in an Excel file that responds to the workbook format defined by Create Excel"
            LiensConstructionLabel = "Link to construction"
            LiensConstructionScreenTip = "Link to construction tasks"
            LiensConstructionSuperTip = "Opens a dialog box to create links between procurement activities and construction activities"
            ' The label ends with a space in both languages: "View " here and "Affichage DA " in
            ' French.
            ShowDaViewLabel = "View "
            ShowDaViewScreenTip = "Apply shop drawings view"
            ShowDaViewSuperTip = "Show the data sheet used to manage the shop drawings"
            NouveauDessinLabel = "New drawing"
            NouveauDessinScreenTip = "Incorporate a new drawing"
            NouveauDessinSuperTip = "Create all the procument tasks necessary for a new shop drawing"
            SupprimerDessinLabel = "Delete drawing"
            SupprimerDessinScreenTip = "Delete a shop drawing"
            SupprimerDessinSuperTip = "Removes all activities related to the selected shop drawing"
            DessinReviseLabel = "Revised drawing"
            DessinReviseScreenTip = "Create a revised drawing"
            DessinReviseSuperTip = "When a drawing has to be resubmitted, creates the necessary tasks to control this drawing with the mention revised "
            SuiviGroupLabel = "Monitoring"
            ' Ribbon texts for sending the schedule, short term planning and the site report. The
            ' English supertip for sending names subcontractors as the recipients.
            TransmettreLabel = "Send"
            Transmettrescreentip = "Send the schedule to sub contractors"
            TransmettreSuperTip = "Send to subcontractors a list of their taskx with the foreseen date of execution"
            PlCourtTermeLabel = "Short term planning"
            PlCourtTermeScreenTip = " DIsplay a short term schedule"
            PlCourtTermeSuperTip = "Displays all tasks that are scheduled within a certain time frame before and after a selected date"
            RapportLabel = "Site report"
            RapportScreenTip = "Create a job site report form"
            RapportSuperTip = "Creates a site report form that shows the activities to be performed during a user-defined period. This report will be completed by the Superintendent to indicate the progress of the work"
            ' The ribbon texts for technical questions and change orders use fixed words, not
            ' NomDIT or NomODC, unlike the form captions built later in this branch.
            InscrireDITLabel = "Record a technical question"
            InscrireDITScreenTip = "Record a modification"
            InscrireDITSuperTip = "Displays a dialog box that helps create a task to control a Request For Information"
            InscrireDODCLabel = "Record change notice"
            InscrireDODCScreenTip = "Register a change order"
            InscrireDODCSuperTip = "Displays a dialog box that helps create all the tasks required to control a change order"
            ' Label of the update group, whose controls are record progress, save update and
            ' cancel update.
            UtilitaireGroupLabel = "Update Schedule"
            InscrireLabel = "Record progress"
            InscrireScreenTip = "Register the job site report"
            InscrireSuperTip = "Displays the table to record in the schedule the information noted on the job site report"
            EnrgistrerMaJLabel = "Save update"
            EnrgistrerMaJScreenTip = "Save update information"
            EnrgistrerMaJSuperTip = "Save project update and create an historic update file"
            AnnulerMaJLabel = "Cancel Update"
            AnnulerMaJScreenTip = "Cancel all update information"
            AnnulerMaJSuperTip = "Erase all update information from this session and puts the file back to there original situation"
            ' Cost group label, in capitals. Its controls are budget, cost breakdown, owner
            ' breakdown, payment request and owner copy.
            GroupCoutLabel = "COSTS"
            BudgetLAbel = "Budget"
            BudgetScreenTip = "Enter the estimated amounts"
            BudgetSuperTip = "Enter the estimated amount for each task to help prepare payment requests"
            PrepVentLabel = "Prepare Cost Breakdown"
            PrepVentScreenTip = "Enter the cost breakdown number for each task"
            PrepVentSuperTip = "Allows tasks to be grouped according to the cost breakdown structure requested by the owner to prepare payment requests"
            VentClientLabel = "Owner Cost Breakdown"
            VentClientScreenTip = "Shows the suggested view to present cost breakdown to Owner"
            VentClientSUperTipt = "Presents a view that can be given to the Owner for approval"
            PaiementLabel = "Payment Request "
            PaiementScreenTip = "Presents the payment request for the current month"
            PaiementSuperTip = "Calculates the amounts to be invoiced according to the progress of the work and presents these calculations using the approved cost breakdown"
            ProjetProprioLabel = "Owner"
            ProjetProprioScreenTip = "Create a striped schedule for the owner "
            ProjetProprioSuperTip = "Removes all remarks from the schedule and creates a copy of it identified  Owner"
            ' Analysis group label. Its controls are day by day, unique ID, track end date, task
            ' path, check, invalid dates, check legend, compare and compare legend.
            AnalyseGroupLabel = "Analysis tools"
            ChaqueJourLabel = "DayByDay"
            ChaqueJourScreenTip = "View tasks one day at a time"
            ChaqueJourSuperTip = "Displays project activities one day at a time"
            NoUniqueLabel = "Unique ID"
            NoUniqueScreenTip = "Reach a task by it's Unique ID"
            NoUniqueSuperTip = "Reach a task by giving its unique ID number"
            DateFinLabel = "Track End Date"
            DateFinScreenTip = "Send a warning if project end date is modified"
            DateFinSuperTip = "If this feature is enabled, whenever a change in the schedule changes the end date of the project a dialog box indicating this change appears. Click again to stop"
            ChaineLabel = "Task path"
            ChaineScreenTip = "View the predesssors or successors path for the selected task"
            ChaineSuperTip = "View the chain of predecessors, driving predecessors,successors or drivensuccessors"
            VerifierLabel = "Check"
            VerifierScreenTip = "Check the schedule for technical compliance"
            VerifierSuperTip = "Verifies that the schedule is technically compliant and display a code in the check column to indicate anomalies"
            VerifierDateInvLabel = "Invalid Dates View"
            VerifierDateInvScreenTip = "Invalid Dates to be verify in update"
            VerifierDateInvSuperTip = "Invalid Dates to be verify in update in relation with status date"
            LegendeVerifierLabel = "Check legend"
            LegendeVerifierScreenTip = "Display the check legend codes"
            LegendeVerifierSuperTip = "Display the legend shoing all the check codes used in the check column"
            ComparerLabel = "Compare"
            ComparerScreenTip = "Compare two versions of a schedule"
            ComparerSuperTip = "Compare two versions of the schedule and display a code in the verification code column to identify the differences"
            LegendeComparerLabel = "Compare legend"
            LegendeComparerScreenTip = "Display the compare legend codes"
            LegendeComparerSuperTip = "Display the legend shoing all the compare codes used in the compare column"
            ' Tools group label. Its controls are template, Uniformat, resources, recalculate
            ' drawings, reset and settings.
            ToolGroupLabel = "Tools"
            GabaritLabel = "Template"
            GabaritTips = "Insert templates in the project"
            GabaritSupertips = "Insert activities with template when creating baseline project"
            UniformatLabel = "Uniformat"
            uniformatTips = " Import Uniformat element"
            uniformatSuperTip = " Transform Uniformat elements contained in an Excel file into Ms Project activites including the cost of the element"
            IntervenantsLabel = "Resources"
            IntervenantsTip = "Add a resource list to the project"
            IntervenantssuperTip = "Add a list of resources to the project that can be use to assign resources to each activities"
            RecalcDALabel = "ReCalculate Drawings"
            RecalcDAScreenTip = "Recalculate shop Drawings"
            RecalcDASuperTip = "Recalculate the shop drawings date in case of abnormal modifications"
            ReInitLabel = "Reset"
            ReInitScreenTip = "Reset views, table, filter,..."
            ReInitSuperTip = "Corrects table displays etc. of the  module construction that have been modified by mistake."
            ParametreLabel = "Settings"
            ParametreScreenTip = "Personnalise the addin"
            ParametreSuperTip = "Personnalise, field used, delays, terms company, etc...)"
            ' HelpMenuLabel and HelpGroupLabel hold the same text in both languages: "Help" here
            ' and "Aide" in French.
            HelpMenuLabel = "Help"
            HelpGroupLabel = "Help"
            AuSujetDeLabel = "About"
            AideLabel = "Help on line"
            ' Web address used for online help. Each language branch points to its own page.
            HelpAdresse = "https://addin.example/index.php/en/"
            ' TrucsAdresse holds the address of the tips page, and MiseAjourAdresse the address of
            ' the download page for this language.
            TrucsLabel = "Tips"
            TrucsScreenTip = "Tips video"
            TrucsSuperTip = "Web page with videos explaining how to do specific tasks in Ms Project"
            TrucsAdresse = "https://eng-tips.example/index.php/tips"
            MiseAjourAdresse = "https://addin.example/index.php/en/download"

            'Module General
            strProjet1 = "Project1"
            ' Common button and word texts used across several dialogs.
            strContinuer = "Continue"
            strRetour = "Back"
            strAnnuler = "Cancel"
            strOK = "OK"
            strParcourir = "Browse"
            strAvertissement = "Warning"
            strTous = "All"
            strOui = "Yes"
            strNon = "No"
            strNC = "NA"
            strJour = "day"
            strJours = "days"
            strTerminer = "Close"
            strSuspendre = "Suspend"
            strSuivant = "Next"
            strInserer = "Insert"
            strPrecedent = "Previous"
            strEnregistrer = "Save"
            strInstaller = "Install"
            MsgErreur = "An error has occurred"
            captErreur = "Error message"
            strNom = "Name"
            ' Kept as text "5", the same value as in the French branch, so the buffer does not
            ' change with the language.
            gintDelaiLivraison = "5"
            ' The literal replaces the array declared with seven slots and keeps seven elements,
            ' Sunday at index 0 to Saturday at index 6.
            strNomJours = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
            ' Texts for project options, the none value, end-date tracking and the baseline in
            ' English.
            strOptionProjet = "Project Options"
            Aucun = "None"
            gmsgSuivreFin = "Track end date activated"
            strReference = "BaseLine"
            StrSansSection = "No Section"
            StrPasAppro = "You did not create a procurement section with the construction addin for this project"
            ' English resource kind names. The material kind is "Material" here and "Consommable"
            ' in French.
            strCout = "Cost"
            strTravail = "Work"
            strConsommable = "Material"
            ' Chr(13) & Chr(10) is a carriage return and line feed. It appears twice here, which
            ' leaves one empty line between the two sentences.
            StrCOlonneBudget = "You cannot modifiy the budget amount in this view, you have to use the Budget button" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Press the Escape key to cancle the operation"
            ' English heading texts for names and cost columns.
            strNomTache = "Task Name"
            strNomRes = "Resource name"
            strCoutVentile = "Distributed cost"
            strFacture = "%Invoiced"
            StrCoutACeJour = "Cost to date"
            strCoutPrevu = "Planned cost"
            strTauxHoraire = "Hourly rate"
            strHeurePrevu = "Planned hours"
            strHeureACeJour = "Hours to date"
            strQPrevu = "Planned quantities"
            strQACeJour = "Quantities to date"
            strCoutUnit = "Unit cost"
            strcoutHoraire = "Hourly cost"
            strUnite = "Unit"
            strCoutTotal = "Total Cost"
            strPlanification = "Planning"
            strVariation = "Variation"
            strActual = "Actual"
            strRestant = "Remaining"
            ' English lights heading, followed by the tracked item labels.
            strlLumieres = "Lights"
            strEmission = "Issue Date"
            strRequis = "Answer required for"
            strReponse = "Answer received on"
            strAvancement = "% Completed"
            strEtat = "Delivery status"
            strLivraison = "Delivery date"
            ' These four heads expect a date or duration after them, but none ends with a space in
            ' either language, so the caller must supply the separator.
            strADebute = "Started on"
            strTermineLe = "Terminated on"
            strADure = "Lasted"
            strLivreLe = "Delivered on"
            StrDebutPrev = "Expected Start"
            strFinPrev = "Expected Finish"
            strDureePrev = "Expected Duration"
            strLivPrev = "Delivery scheduled for"
            strRem = "Comments"
            strInterv = "Resource"
            strDoitDebute = "Must start on"
            strDoitFin = "Must finish on "
            strLivReq = "Required delivery"
            strNonSuc = "Without delaying successors"
            strDateLim = "Deadline"
            strDateOctr = "Date awarded"
            strAllocCoutFixe = "Allocation of fixed costs"
            strTotalAFacturer = "Total amount to invoice"
            strPourcentageAcheve = "Percent complete"
            strExecuteADate = "Amount executed to date"
            strMontantContrat = "Contract Amount"
            strMontantBudgetaire = "Budget Amount"
            strBudgetVentile = "Broken down budget amount"
            strNoDemandePaiement = "Breakdown Code"
            strDatesInvalides = "Invalid Dates"
            ' Header line for the log, with six tab-separated columns ending in vbCr & vbLf. Any
            ' row written under it needs the same six columns in the same order. The French branch
            ' translates only Name, Field and Value and keeps DATE, ID and UniqueID.
            strEnteteTitre = "DATE" & vbTab & "ID" & vbTab & "UniqueID" & vbTab & "Name" & vbTab & "Field" & vbTab & "Value" & vbCr & vbLf
            ' Ends with a space because the new file name is appended directly after it.
            strEnteteSaveas = "Project has been save under the name "
            ' Unlike the French text, this one has no trailing space before the source name.
            strEnteteCopy = "This project was copied from"
            strEnteteSave = "Project saved"
            strEnteteOpen = "Project opened"
            strEnteteClose = "Project closed"
            StrEntetePasJournal = "This existing file did not have a journal file"
            ' Ends with "the " so that a date follows directly.
            StrCreationFichier = "This project was created the "
            strSupprime = "Deleted"
            strImporterDessins = "Import the shop drawings from an Excel file"
            ' Ends with a space and expects further text after it.
            strEnteteUpDate = "The file has been updated with the macros for the "
            ' Filter condition wording. The comparison texts are lower case here, while the French
            ' branch capitalises them.
            strEgal = "equals"
            ' strOu and strEt are capitalised in both languages, while the English comparison
            ' texts around them are lower case.
            strOu = "Or"
            strEt = "And"
            strContient = "contains"
            strNeContientPas = "does not contain"
            strEQLow = "is less than or equal to"
            strEQUp = "is greater than or equal to"
            strDif = "does not equal"
            ' Chr(34) is a double quote. The result is a quoted prompt followed by "?", which is
            ' how Project writes an interactive filter value that asks the user for text when the
            ' filter is applied.
            strFournisseur = Chr(34) & "Supplier's name" & Chr(34) & "?"
            strSousEntrepreneur = Chr(34) & "SubContractor's Name" & Chr(34) & "?"
            ' Start word. It is separate from the start phrases that the invalid-date texts use.
            StrDebut = "Start"
            ' English group codes. The literal codes in CreerListeRessource under 1033 must match
            ' these, for example "SC" for subcontractors and "SU" for suppliers.
            strGroupeConsultant = "CO"
            strGroupeFournisseur = "SU"
            strGroupeSpecialise = "SC"
            strGroupeEG = "GC"
            strGroupeProprio = "OW"
            strGroupeBudget = "BB"
            strGroupePersonnel = "CS"
            strGroupeTiers = "EX"
            ' Default consultant and party names for the English branch.
            strArchitecte = "Architect"
            strStructure = "Structural engineer"
            strMecanique = "Mechanical engineer"
            strElectricite = "Electrical engineer"
            strCivil = "Civil engineer"
            strProp = "Owner"
            strEG = "General contractor"

            'Mails
            Msg1Mail = " Revised schedule  "
            ' Mail subject and body texts. The subject is padded with spaces so it can sit between
            ' other pieces of the subject line.
            msg2Mail = "Good day. You will find attached the revised schedule for the project mentioned above. If we do not receive any comments from you within five days, we will assume that you agree to this revised schedule. Greetings"
            ' msg3mail says mail leaves with the next send operation. The next three texts concern
            ' connecting to the mailbox, captioning that box, and disconnecting.
            msg3mail = "Emails will be sent when the next Outlook send operation is sent"
            msg1Courriel = "The connection to your mailbox may take a few minutes. Do you want to continue?"
            msg1CaptCourriel = "Mailbox connection"
            msg2Courriel = "Do you want to disconnect from your mailbox?"
            ' PDF title fragments, each padded so that names and dates can be placed between them.
            ' For example, pdfText1 & "Roofing" gives "Subcontractor schedule for  Roofing".
            pdfText1 = "Subcontractor schedule for  "
            pdfText2 = "Modified on  "
            pdfText3 = " of "
            pdfText4 = "Baseline "
            ' Folder names without spaces or accents, used to separate baseline copies from update
            ' copies.
            RepEchRef = "Baseline_Schedule"
            RepEchMAJ = "Updated_Schedule"

            ' Phase titles for the procurement section. The text of strOctroiSC appears in quotes
            ' inside msg23DA, in both languages.
            strOctroiSC = "Awarding subcontract"
            strPrepDessins = "Prepare shop drawings"
            strAppDessins = "Approve shop drawings"
            strApprovisionnement = "Procurement"
            strFabLiv = "Manufacturing/Delivery"
            ' Each prefix ends with a space because the drawing name is appended after it. For
            ' example, prefixAppDessins & "A-101" gives "Approval of drawing A-101". Task names
            ' built this way are stored in the project, so a changed prefix will not match names
            ' already written to a file.
            prefixAppDessins = "Approval of drawing "
            prefixAppEchantillon = "Approval of sample "
            prefixAppFiche = "Approval of spec sheet "
            prefixPrepDessins = "Shop drawings preparation "
            prefixPrepEchantillon = "Sample Preparation "
            prefixPrepFiche = "Spec sheet Preparation "
            prefixFabDessins = "Manufacturing/Delivery "
            prefixOctroiSC = "Subcontract Awarding "

            'Module MApprovisionnement
            msgTitreImporterDA = "Shop drawings importation"
            ' Titles and messages for the drawing import, revision and deletion steps.
            msgTitreReviserDA = "Create a revised drawings"
            msgTitreVerifierExcel = "Checking Excel worksheet"
            ' msg1DA is a question and msg2DA is the instruction for a wrongly placed cursor.
            ' Neither ends with a question mark in English.
            msg1DA = "Is your cursor placed on the task above which you want to place the procurement activities"
            msg2DA = "Place the cursor on the right task and repeat the import operation"
            msg3DA = " Excel is not installed on this computer, you can not create an Excel sheet."
            ' Inside a VB string, "" stands for one literal double quote, so the button name shows
            ' up in quotes.
            msg4DA = "You must list the shop drawings on a special sheet created with the button ""CREATE EXCEL SHEET"""
            msg5DA = "Do you want to create links between procurement and construction activities now ?"
            msg6DA = "You can create the links directly in Ms Project or you can use the button ""Link to Construction"" later"
            msg7DA = "Lines "
            msg8DA = " are empty "
            msg9DA = "There is(are) no drawing name on the line(s) "
            msg10DA = "You must put at least one X in one of the drawing, sample or spec sheet columns line (s) "
            msg11DA = "Subcontractor's name responsible for the drawing is missing on the line (s)"
            msg12DA = "Professional Name responsible for drawing approval is missing on the line (s)"
            msg13DA = "Make the correction and restart the operation"
            msg14DA = "There are no drawings in the selected Excel sheet or the first line is empty. Make the correction and restart the operation"
            msg15DA = "The Excel workbook was created under the name"
            msg16DA = "Excel must be installed on the computer to use this function"
            msg17DA = "You must provide a file name to create the Excel sheet"
            msg18DA = "User has canceled the operation"
            ' msg19DA limits deletion to one drawing, sheet or sample at a time. msg24DA and
            ' msg25DA say what must be selected before deleting.
            msg19DA = "You can delete only one drawing, spec sheet or sample at a time."
            msg20DA = " Do you want to delete this drawing "
            ' msg22DA and msg28DA are preconditions for a revision. A drawing must be selected,
            ' and its return date to the subcontractor must be filled in.
            msg22DA = "You must select the drawing that needs to be revised before you begin"
            ' The doubled quotes put the quoted phase name right against "activity", with no
            ' space, in English. The French text has a space before its opening quote.
            msg23DA = "The activity""Awarding subcontract"" doest not exist or is not spelled correctly "
            msg24DA = "You must select a drawing before using the delete function"
            msg25DA = "To delete a shop drawing, you must select a preparation activity"
            ' Three sentences on separate lines, each separated by carriage return and line feed.
            msg26DA = "Not all procurement activities are connected to construction activities" & Chr(13) & Chr(10) & "Dates of procurement activities are not valid" & Chr(13) & Chr(10) & "Use the Link to Construction button on the Construction tab to insert the missing links"
            ' In English msg27DA is worded differently from msg14DA; in French the two have the
            ' same text.
            msg27DA = "There are no data in the excel worksheet or the first line is empty. Revise the worksheet and retry the import"
            msg28DA = "You must write the return date of the drawing to the subcontractor before creating a revised drawing "
            msg29DA = "Not all procurement activities are connected to construction activities" & Chr(13) & Chr(10) & "Procurement activities dates will not be valid" & Chr(13) & Chr(10) & "Do you wantt to stop adding links now and continue later ?"
            ' Two lines: the old-version statement, then the consequence for the shop drawing
            ' dates.
            msgVieuxProjet = "This project was created with a very old version of the COnstruction Addin." & Chr(13) & Chr(10) & "There are some fabriction activities missing. The date calculation of shop drawings will probably be wrong."
            'Message d'erreur lord d'informations qui ne permettent pas d'effectuer le calcul des dates personnalisées
            StrMauvaisFormatDate = " The date format you are using is not precise enough to allow for date calculation. Please change your date format. "

            'Titres de colonne du fichier Excel
            excTitreA1 = "Specification Group"
            ' Headers for worksheet columns B to J. The meaning of each column is the same in both
            ' languages.
            excTitreB1 = "Drawing(s) number(s)"
            ' English headers for columns C to J. Column G is "Sub Contractor" here and
            ' "Responsable Préparation" in French.
            excTitreC1 = "Name"
            excTitreD1 = "Shop drawings"
            excTitreE1 = "Samples"
            excTitreF1 = "Spec sheets"
            excTitreG1 = "Sub Contractor"
            excTitreH1 = "Preparation duration in working days"
            excTitreI1 = "To be approved by"
            excTitreJ1 = "Delivery time in working days"
            ' The file dialog filter uses "description|pattern" pairs. The text is the same in
            ' both branches, and only .xlsx files are listed.
            excFiltre = "Classeur Excel(*.xlsx)|*.xlsx"


            'General
            msg1General = "This project was not created using the Construction addin tab. Do you want to install the displays fields etc .. required for the Construction addin to work."
            msgGeneral2 = "This project was created with the Construction addin ' to follow the version number"
            msgGeneral3 = "Would you like to adjust your project to use it with the Construction addin "
            msgGeneral4 = "If you use construction addin with this file, the results you get may be wrong or the addin can generate errors."
            ' Progress captions shown while the custom fields, tables, filters, groups and views
            ' are being created.
            msgCreerChamps = "Creating custom fields"
            msgCreerTabTaches = "Creating task tables"
            msgCreerTabRes = "Creating resource tables"
            msgCreerFiltTaches = "Creating task filters"
            msgCreerFiltRes = "Creating resource filters"
            msgCreerGrTache = "Creating task groups"
            msgCreerGrRes = "Creating resources groups"
            msgCreerVues = "Creating views"
            msgAjustetype = "Adjust activity types"
            ' Ends with a space so that the file name can follow.
            msgSauver = "Saves file under the name "
            captCreer = "Creating requiered views, tables, filters, groups and customfields"
            ' Names the case of a project created without the add-in. msg2Version and msg3Version
            ' name the other case.
            msg1Version = "Project created without Addin or MAcro"
            msg2Version = "Project created with "
            msg3Version = "Construction Tab"
            ' English confirmation text for added resources.
            FinAjouterressources = "Resources have been added"
            'Votre Code: Des macros 
            msgPasDeChaine = "The are no predecessors or successors matching your choices"
            'Montrer jour par jour
            msg1JPJ = "Do you want to display critical tasks only ?"
            msg2JPJ = "Do you want to display holidays ?"
            'MaJ
            msg1MAJ = "Report date"
            msg2MAJ = "Did you finish registering dates for the update ?"
            msg3MAJ = "Save update"
            msg4MAJ = "Do not forget to fix a successor to the change order approval task and a predecessor to the perform task"
            ' Starts and ends with a backslash so it can be placed between a base folder and a
            ' file name without adding separators.
            RepertoireMAJ = "\UpDated_schedule\"
            'Netttoyer le fichier proprio
            msg1NettoyerProp = "File has been saved as: "
            ' File name including the .mpp extension.
            NomFichierProprio = "Owner.mpp"
            ' The English value has no surrounding spaces, unlike the French " DC ".
            strODC = "CO"
            ' The change-order prefixes end with a space so that the request number or name can be
            ' appended directly.
            prefModifNoODC = "Change Request No. "
            prefPrixODC = "Prepare price for "
            prefApArchODC = "Price approval for "
            prefApProp = "Receive Change Order for "
            ' English execution prefix. It ends with a space so that the change name follows.
            ExecODC = "Perform "
            TitreODC = "Change Requests"
            ' English word for the receipt step, with no trailing space. The French counterpart
            ' "Émission " has one.
            msg1ODC = "Reception"
            msg1Inst = "To install the construction modules, you must start Ms Project using the file ConstructionSetup.mpp"

            'Réinitialisation
            msg1Reinit = "The project contains all views and modules needed to use the Construction tab"
            ' The two sentences are split across lines with carriage return and line feed.
            msg2Reinit = "Process was successful" & Chr(13) & Chr(10) & "Your file has been automaticaly saved to register the modifications "
            msg3Reinit = "Your file contains erro that prevent construction addin to work properly" & Chr(13) & Chr(10) & "To repair your file contact Sample Planning"
            ' Progress captions shown during a reset.
            MsgReinitialiser = "Reinitialising"
            MsgCorrigerChamps = "Repairing activity and state fields"
            MsgCalcDessins = "Calculate shop drawings"

            ' English link warnings. msgPredecesseur covers procurement predecessors and
            ' msgSuccesseur covers procurement successors.
            msgPredecesseur = "You should not modify the predecessors list of a procurement activity"
            msgSuccesseur = "You should not modify the successors list of a procurement activity"
            msgModificationLien = "You should not remove the link to the shop drawing preparation task no  "
            ' Ends with "No " so that a task number can follow directly.
            MsgSuccesseurFab = "You should not remove the link to the fabrication task No "
            msgDatesréelles = "You should not register actual dates for procurement activities outside of shopdrawings view"

            ' The three messages set out a cumulative order for the date columns. First comes
            ' received from the subcontractor, then sent to the consultant, then received from the
            ' consultant together with a status other than pending, and only then sent back to the
            ' subcontractor.
            MsgDA1 = "You should write a date in received from S/C column  before writing a date in sent to consultant column" & Chr(13) & Chr(10) & "CLick on Escape 2 times to continue"
            MsgDA2 = "You should write a date in" & Chr(13) & Chr(10) & "received from S/C column" & Chr(13) & Chr(10) & " sent to consultant column " & Chr(13) & Chr(10) & "before writing a date in received from consultant column" & Chr(13) & Chr(10) & "CLick on Escape 2 times to continue"
            MsgDA3 = "You should write a date in " & Chr(13) & Chr(10) & " received from S/C column" & Chr(13) & Chr(10) & " sent to consultant column" & Chr(13) & Chr(10) & " received from consultant column" & Chr(13) & Chr(10) & " and write a different status then pending " & Chr(13) & Chr(10) & " before wrintg a date in Sent to S/C column" & Chr(13) & Chr(10) & "CLick on Escape 2 times to continue"

            ' English header for deleted activities.
            str1Verifier = "Deleted Activities"
            ' Ends with a space, followed by the project name and then msg2AppProj, which starts
            ' with a space.
            msg1AppProj = "Would you like to create a tracking log file for the project "
            msg2AppProj = " that Ms Project has just created automatically"
            msg3AppProj = "Because you have not saved the project, the actions you make on the project will not be recorded in the log."
            msg4AppProj = "Construction module"
            msg5AppProj = "End date changed"
            ' msg6AppProj and msg7AppProj end with a colon and a space. msg7AppProj also has a
            ' space before its colon.
            msg6AppProj = "Previous Date: "
            msg7AppProj = "New Date : "
            msg8AppProj = "Do you want to create a list of generic resources ?"
            msg9AppProj = "You can only change a drawing name in the Shop drawings view"

            ' Points the user to the delete button in the shop drawings group. The button name is
            ' written in capitals.
            msgTaskDeleteDessin = "To delete the preparation, approval or manufacturing/delivery activities, you must use the DELETE button in the shop drawings group of the Construction tab."
            msgTaskDeleteOctroiContrat = "You can not remove this contract award because successors are linked to it"

            'Frame frmAideCourriel
            lbl1frmAideruction = "The installation is complete"
            lbl3frmAideruction = "Restart MS Project to have access to all the new features"
            captfrmAideruction = "End of installation"
            ' English mail help heading. The numbered conditions follow in lbl2 to lbl5.
            lbl1frmAidecourriel = "To operate the following conditions must be met"
            ' Numbered conditions for the mailing procedure. The group codes listed here are the
            ' English codes assigned above.
            lbl2frmAidecourriel = "1. A resource must be assigned to each project task"
            lbl3frmAidecourriel = "2. The Group field for each resource must contain one of the following values"
            lbl4frmAidecourriel = "SC Subcontractor    SU Supplier                      CO Consultant                      GC General Contractor        EX External parties"
            lbl5frmAidecourriel = "3. The Text1 field of each resource should contain the subcontractor's project manager's email address."
            lbl6frmAidecourriel = "This procedure sends to each of the selected subcontractor a copy of the schedule including only the activities for which the subcontractor is responsible."

            'Frame FrmAideImport Dessins
            lbl1frmAideDessins = "This procedure is used to import the list of shop drawings that appears in an Excel file."
            lbl2frmAideDessins = "For each SC that is required to provide drawings,it creates a sub-contract award task"
            lbl3frmAideDessins = "For each drawing it creates"
            lbl4frmAideDessins = "A preparation task "
            lbl5frmAideDessins = "An approval task "
            lbl6frmAideDessins = "A manufacturing task for drawings that need it."
            lbl7frmAideDessins = "It creates a view titled "" Shop Drawings "" with all the necessary links for managing shop drawings."
            lbl8frmAideDessins = "CREATION OF EXCEL FILE"
            lbl9frmAideDessins = "You can create the Excel file with the required columns by using the "" Create Excel file ""button"
            lbl11frmAideDessins = "PREPARATION"
            ' Both preparation steps start with their number, "1." and "2.".
            lbl12frmAideDessins = "1. Before importing the shop drawings list, your schedule must be completed and it must not include any procurement section.. "
            lbl13frmAideDessins = "2. Place the cursor on the task above which you want to see all procurement activities"
            lbl17frmAideDessins = "Views :   "
            lbl18frmAideDessins = "The procedure uses the following custom fields:"
            lbl19frmAideDessins = "Creating shop drawing view ,              Shop Drawings "
            lbl20frmAideDessins = "will be deleted and reinitialized"
            ' List of custom field names shown to the user. The French branch writes Indicateur2
            ' where this one writes Flag2.
            lbl21frmAideDessins = "Date4,              Date5,    Date6,   Date7, Date8, Date9, Nombre2, Nombre3, Texte2, Texte3, Texte4, Texte5 Flag2"
            lbl22frmAideDessins = "Existing values in these fields will be deleted"
            CaptfrmAideDessins = "Import shop drawings"
            Frame1frmAideDessins = "IMPORTANT NOTICE"

            'Frame frmAideRéInit
            lbl1frmAideReInit = "Use this function if you have modified the views, tables, filters, etc., in your project and you want to reinstall the standard filter, tables, views etc. used by the Construction Addin."
            lbl2frmAideReInit = "You will be able to decide which type of items you want to reset"
            lbl3frmAideReInit = "Warning ! This function is irreversible. If you have created views, filter tables etc. that have the same names as those used by the Construction Addin, they will be deleted"
            lbl4frmAideReInit = "Displays, tables, etc. which bear different names will be retained."
            lbl5frmAideReInit = "You can also use this function to insert into a file created on another machine or before the Construction Macros were installed all the displays, tables, etc. used by the construction Addin."
            captfrmAideReInit = "Reset the project"
            'Frame frmAJoutConsultants
            lbl1frmAjoutConsultants = "Select or create a resource for each stakeholder"
            lbl2frmAjoutConsultants = "Prepare and approve request for change (Architect)"
            lbl6frmajoutconsultants = "Issue change order (Owner)"
            lbl7frmAjoutconsultants = " Submit price and execute change order (General contractor)"
            captfrmAjoutConsultants = "Identify stakeholder for contract modification"
            msg1frmAjoutConsultants = "You must assign a resource to each stakeholder"
            ' Frame FrmAppro
            captfrmApprovisonnement = "Warning"
            lbl1frmApprovisionnement = "You can not use this function because your file indicates that you did not create the procurement activities (Shop Drawings, Manufacturing, etc.) with the Construction Macros v2.607 and later. "
            lbl2frmApprovisionnement = "If you have created the procurement activities with a previous version, specify this by clicking on Procurement exist otherwise click Cancel."
            cmdExistefrmApprovisonnement = "Procurement exists"
            'frame frmAtteindreUnique
            captfrmAtteindreDate = "Reach a date"
            captfrmAtteindreUnique = "Goto a Unique ID"
            lbl1frmAtteindreUnique = "Unique ID :"
            'Frame frmAvancement
            frmAvancementDA = "Creating procurement activities"
            lblDescriptionfrmAvancementDA = "Depending on the number of drawings and the speed of your computer, this operation may take several minutes "
            frmAvancementCourriel = "Email schedule to subcontractors"
            lblDescriptionfrmAvancementCourriel = "Depending on the number of subcontractors and the speed of your computer this operation may take several minutes"
            frmAvancementVer = "Comparison of schedules"
            lblDescriptionfrmAvancementVer = "Check schedules activities"
            lblDessinfrmAvancementVer = "Activities"
            lblDessinfrmavancementDA = "Drawings"
            lblDessinLumières = "Update lights"
            CaptDessinCalculer = "Update Drawings date"
            CaptDessinLumieres = "Lights adjustement"
            ' Padded on both sides so that it can sit between two counts.
            lbl3frmAvancement = " of "

            'Frame frmAverInit
            CaptfrmAverInit = "Warnings"
            lbl1frmAverInit = "This will modify the following custom fields:"
            lbl2frmAverInit = "Task fields:"
            lbl3frmAverInit = "Resource fields:"
            lbl4frmAverInit = "You will lose all data currently in these fields"
            ' Four lines joined with carriage return and line feed: a heading and three numbered
            ' steps.
            lbl5frmAverInit = "To backup your data: " & Chr(13) & Chr(10) & " 1. Click Cancel" & Chr(13) & Chr(10) & " 2. Copy your data into a field that will not be used. " & Chr(13) & Chr(10) & " 3. Reset by checking only the custom fields."
            lbl6frmAverInit = "You can change the custom fields being used in the settings of the Construction Addin"

            'frms AvisCurseurGabarit
            lblMessagefrmAvisCurseurGabarit = "Is the cursor placed under thre wright section in your project ?"
            chkPlusDemanderfrmAvisCurseurGabarit = "Do not show this message in the future"
            CaptfrmAvisCurseurGabarit = "Template cursor advice"
            'AvisMAJ
            CapfrmAvisMAJ = "Update"
            Label1frmAvisMAJ = "You must cancel or save your progress informations before changing view"
            'Avis version
            captfrmAvisVersion = "Warning"
            SansFrmAvisVersion = "This project was not created using the Construction AddIn"
            AvecFrmAvisVersion = "This project was created with an old version of the Construction AddIn"
            ' Two lines separated by carriage return and line feed.
            ChoixFrmAvisVersion = "You should reset your file in order to have access to all the fonctions of the Construction Addin" & Chr(13) & Chr(10) & "To reset, under the Construction tab, in the group Tools, click on the Reset button"
            ' Button texts for resetting now or later.
            cmbReinitFrmAvisVersion = "Reinitialise"
            cmbPlustardFrmAvisVersion = "Later"
            RecentefrmAvisVersion = "The version of the Construction AddIn currently on your computer is older than the one used by this project."
            MiseAjourfrmAvisVersion = "To get the most recent update click on Update"
            strMiseAJour = "Update"

            'frmChaine
            CaptionfrmChaine = "Task Path"
            ChkPredfrmChaine = "Predecessors"
            ChkPredEntfrmChaine = "Driving Predecessors"
            ChkSucfrmChaine = "Successors"
            ChkSucEntfrmChaine = "Driven Successors"
            OptHighfrmChaine = "Highlight"
            OptFilterfrmChaine = "Filter"
            ' The caption and the error text are on separate lines.
            ErrAffichagefrmChaine = "To use this function" & Chr(13) & Chr(10) & " Yous must use a view containing a Gantt chart"

            ' FrmChampspersonnalises
            CaptFrmChampspersonnalises = "Settings"
            frmCPTabEntreprise = "Company"
            frmCPTabCouriel = "Email"
            frmCPTAbTermes = "Abbreviations"
            frmCPTabDelais = "Delays"

            ' English tab titles for custom fields by type.
            FrmCPTabCP = "Custom fields"
            FrmCPTabSettings = "Settings"
            FrmCPTabText = "Text"
            FrmCPTabCout = "Cost"
            frmCPtabDate = "Date"
            frmCPTabNombre = "Number"
            FrmCPTabFlag = "Flag"
            FrmTabResText = "Text Resources"
            ' English field-kind choice and selection labels.
            opttaskfrmChampspers = "Tasks"
            optResfrmChampsPers = "Resources"
            DescriptionfrmChampsPers = "Description"
            AChoisirfrmChampsPers = "Select field"
            frmChampsPersonnalisésRappelDessins = "You should supply a shop drawing"
            frmCPTMsgFin = "The choice for the new customized fields will only be applied to new projects."

            ' English settings labels.
            LblEntreprisefrmChampsPers = "Company name"
            LblAdressefrmchampspers = "Company adress"
            LblTemplatefrmChampsPers = "User templates directory"
            LblLogofrmChampsPers = "Company Logo image file"
            LblComptefrmChampsPers = "Email account to use"
            LblTxtSTfrmChampsPers = "Email text for the transmittal of the schedule to subcontractor"
            LblTxtDAfrmChampsPers = "Email text for the shop drawing reminder"
            ' Ends with a space in English; the French label does not.
            LblDITfrmChampsPers = "Request for information short form "
            LblODCfrmChampsPers = "Change order short form"
            LblDelaifrmChampsPers = "Yellow light delay for the following views"
            LblDelaiDAfrmChampsPers = "Shop Drawings"
            LblDelaiDITfrmChampsPers = "Request for information"
            LblDelaiODCfrmChampsPers = "Change orders"
            LblDelaiLivrfrmChampsPers = "Delay required to deliver material to the construction site"
            ' frm Choix
            lbl1frmChoix = "Check the following fields"
            chkSelectToutfrmChoix = "Select all"
            chkPredecesseurfrmChoix = "Predecessors"
            chkSuccesseurfrmChoix = "Successors"
            chkManuelfrmChoix = "Task mode(auto or manually)"
            chkContraintefrmChoix = "Constraint type"
            chkIntervenantfrmChoix = "Resource names"
            chkestimefrmchoix = "Estimated duration"
            chkCalendrierfrmChoix = "Calendar"
            ' Lag option that corresponds to the L code in the legend.
            chkDelaifrmChoix = "Negative lag to long"
            chkTypeDureefrmchoix = "Duration type"
            chknivellementfrmchoix = "Assignement delay"
            chkFractionnementfrmchoix = "Split"
            ChkRessourcesfrmchoix = "Resources"
            chkDetruireFractionnementfrmChoix = "Delete all splitparts"
            captfrmChoix = "Check Schedule"

            'frmChoixST
            lbl1frmChoixST = "List of project stakeholders"
            lbl2frmChoixST = "Email to:"
            cmbAjouterfrmChoixST = "Add"
            cmbSupprimerfrmChoixST = "Remove"
            cmbTousSTfrmChoixST = "All subcontractors"
            cmbTousESfrmChoixST = "All Specialized Contractors"
            cmbTousFOfrmChoixST = "All suppliers"
            captfrmChoixST = "Send schedule to subcontractors"
            cmbOKfrmChoixST = "Send"
            'frmComparer
            lbl1frmComparer = "Current Schedule"
            lbl2frmComparer = "Previous Schedule"
            captfrmComparer = "Schedule comparison"
            'FrmDateDeFin
            captfrmDateDeFin = "Follow project end date"
            optFinProjetfrmDateDeFin = "Follow the project end date"
            optActivitefrmDateDeFin = "Follow the finish date of task"
            'frmDateDetat
            captfrmDateDetat = "Status date"
            lbltitreDetatfrmDateDetat = "Job Site Status as of:"
            lbl2frmfrmDateDetat = "Show all tasks to be executed"
            lbl3frmfrmDateDetat = "weeks before the status date"
            lbl4frmfrmDateDetat = "and"
            lbl5frmfrmDateDetat = "weeks after the status date"
            ' frmDessins
            CaptfrmDessins = "New drawing"
            lbl1frmDessins = "Drawing No :"
            lbl2frmDessins = "Drawing name :"
            lbl3frmDessins = "Subcontractor :"
            lbl5frmDessins = "Successor(s)"
            lbl6frmDessins = "Approval by :"
            lbl7frmDessins = "Preparation :"
            lbl11frmDessins = "Specification No :"
            lblfabfrmDessins = "Manufacturing :"
            fra1frmDessins = "Expect manufacturing/Delivery"
            fra2frmDessins = "Expect for this item"
            fra3frmDessins = "Expected Duration for"
            chkDessinfrmDessins = "Shop drawing(s)"
            chkEchantillonfrmDessins = "Sample(s)"
            chkFichefrmDessins = "Spec sheet(s)"
            ' Two lines: the missing-successor statement, then the question whether to add one
            ' now.
            msg1frmDessins = "You have not indicated which construction task(s) must follow the approval or the manufacturing of this drawing. " & Chr(13) & Chr(10) & " Do you want to add it now?"
            msg2frmDessins = "You must enter the name the drawing "
            msg3frmDessins = "You must enter the specialty of the subcontractor responsible for this drawing preparation"
            msg4frmDessins = "You must enter the responsibility for approving the drawing"
            msg5frmDessins = "You must make at least one choice in the box "" Expect for this item """
            msg6frmDessins = "You must enter a drawing preparation duration"
            msg7frmDessins = "You must enter a manufacturing duration"
            msg8frmDessins = "You must have created a stakeholders (Resources) list for this project before adding drawings"
            msg9frmDessins = "Do not forget to give a successor to the new drawing"
            msg10frmDessins = "You must enter a drawing number"
            ' The fixed "CO" and "RFI" appear here; the French branch builds the same sentence
            ' from NomODC and NomDIT.
            msgExisteGroupeCO = "To use the CO and RFI functions you must have a resource in a "" CO "" group for each consultant"


            ' frmDIT
            lbl1frmDIT = "No :"
            lbl2frmDIT = "Description:"
            lbl3frmDIT = "Date issued:"
            lbl4frmDIT = "Consultant:"
            ' Built from NomDIT, so the label follows the user's abbreviation as it stood when
            ' CreerMessage ran.
            lbl5frmDIT = "Activity(ies) delayed by this " & NomDIT
            ' Also built from NomDIT, which was assigned at the top of this branch.
            captfrmDIT = "Add a " & NomDIT
            ' English validation messages of the technical question form, one per missing entry.
            Msg1frmDIT = "You must give a number"
            Msg2frmDIT = "You must give  a description"
            Msg3frmDIT = "You must choose a consultant reponsible for answering the question"
            Msg4frmDIT = "You must choose at leat one activity as successor to the question"

            'frmEnvoie()
            lbl1frmEnvoie = "The following subcontractors were notified"
            lbl2frmEnvoie = "The following subcontractors had no email adress" & Chr(13) & Chr(10) & "The files containig their schedule are on " & Chr(13) & Chr(10)
            captfrmEnvoie = "Sends schedule to subcontractors"
            msgPasEcritPDF = "The PDF file could not be saved"

            ' English marker for a missing email address.
            msgPasAdresse = "No EMail Adress"
            'frmHeures
            CaptfrmHeures = "Warning"
            'frmHeuresOuverture
            lblAvertissement1 = "There is a discrepancy between work planned hours in the project calendar ("
            ' The two parts wrap a value in parentheses. For example, lblAvertissement1 & "8" &
            ' lblAvertissement2 gives "... project calendar (8) and those in the project options".
            lblAvertissement2 = ") and those in the project options"
            ' Recreates the four-slot array with indices 0 to 3 before filling it, so a later call
            ' starts from a new array.
            ReDim msgfrmheures(3)
            msgfrmheures(0) = "Start time"
            msgfrmheures(1) = "End time"
            msgfrmheures(2) = "Hours per day"
            msgfrmheures(3) = "Hours per week"
            ' Names the English command for changing working time.
            LblfrmHeuresOuverture = "To modifiy the time options use the Change Working Time Button under the Project Tab"
            'frmImporterDessins
            lbl1frmImporterDessins = "Excel file name that contains the shop drawings list"
            lbl2frmImporterDessins = "Specified approval duration "
            lbl3frmImporterDessins = "Days"
            lbl4frmImporterDessins = "Predecessor name to the subcontracts award"
            lbl5frmImporterDessins = "Duration of the delay notice (to turn on yellow light)"
            lbl6frmImporterDessins = "Days"
            lbl7frmImporterDessins = "Duration for subcontract's award"
            lbl8frmImporterDessins = "Days"

            captfrmImporterDessins = "Import shop drawings list"
            ' English import validation errors.
            Err1frmImporterDessins = "You must enter a file name"
            Err2frmImporterDessins = "You must enter a duration for the shop drawing approval"
            Err3frmImporterDessins = "You must enter a delay notice duration"
            Err4frmImporterDessins = "You must enter the activity name which is the predecessor of the subcontract award."
            Err5frmImporterDessins = "This Excel file name do not exist. Please choose another file"
            Err6frmImporterDessins = "You can only choose one predecessor for the subcontract's award"
            Err7frmImporterDessins = "You need to enter a duration for subcontrat's award"
            ' frmInit
            lbl1frmInit = "Select items to reset"
            lbl1frmInitOpen = "You have a new Construction addin version. Re-Initialize the following elements"
            chkViewsfrmInit = "Views"
            chkTablesfrmInit = "Tasks Tables"
            chkFiltersfrmInit = "Tasks Filters"
            chkGroupsfrmInit = "Tasks Groups"
            chkTablesResfrmInit = "Resources tables"
            chkFiltresResfrmInit = "Resources Filters"
            chkGroupesResfrmInit = "Resources Groups"
            chkFieldsfrmInit = "Custom fields"
            chkCalendarsfrmInit = "Calendars"
            chkReportsfrmInit = "Reports"
            captfrmInit = "Reset original Construction tab items"
            'frminstall
            lbl1frmInstallation = "This file was created to install in your Global.mpt file a series of customized views, tables, groups, filters, modules and fields for using Ms Project in the context of a construction project. It will also add a Construction tab to your ribbon."
            lbl2frmInstallation = "This operation will use the following custom fields. If you use one of these fields, copy your data into different fields before proceeding with the installation."
            ' English field lists by type. Text29 and Text30 sit among the low-numbered text
            ' fields.
            lbl3frmInstallation = "Text1 Text2 Text3 Text4 Text5 Text29 Text30"
            lbl4frmInstallation = "Date1 Date4 Date5 Date6 Date7 Date8 Date9"
            lbl5frmInstallation = "Flag1 Flag2"
            lbl6frmInstallation = "Number1 Number2 Number3 "
            lbl7frmInstallation = "Cost1 Cost2 Cost3"
            captfrmInstallation = "Construction Macros Group Installation"

            'frmLangue
            strChoixLangue = "In wich language do you want to create your schedule ?"
            StrLangueChoisi = "In wich language was this schedule created"
            CaptfrmLangue = "Language choice "

            ' frmLegende
            lbl1frmLegende = "RP          A SUMMARY TASK SHOULD NOT HAVE ANY PREDECESSOR.."
            lbl2frmLegende = "RS          A SUMMARY TASK SHOULD NOT HAVE ANY SUCCESSOR."
            lbl3frmLegende = "RC          A CALENDAR SHOULD NOT BE AFFECTED TO A SUMMARY TASK ."
            lbl4frmLegende = "P           THIS TASK HAS NO PREDECESSORS"
            lbl5frmLegende = "PA          THIS BUILDING TASK DOES NOT HAVE A BUILDING TASK PREDECESSOR"
            lbl6frmLegende = "S           THIS TASK DOES NOT HAVE AN END SUCCESSOR"
            lbl7frmLegende = "C           A CALENDAR HAS BEEN AFFECTED TO THIS TASK"
            lbl8frmLegende = "M           THIS TASK IS IN MANUALLY SCHEDULE MODE IT WILL NOT BE CALCULATED"
            lbl9frmLegende = "E           THIS TASK HAS AN ESTIMATED DURATION"
            lbl10frmLegende = "T          A CONSTRAINT IS ATTACHED TO THIS TASK"
            lbl11frmLegende = "I          NO STAKEHOLDER HAVE BEEN ASSIGNED TO THIS TASK."
            lbl12frmLegende = "MI         THERE ARE MORE THAN ONE STAKEHOLDER"
            lbl13frmLegende = "L          LAG DURATION IS TO LONG"
            lbl14frmLegende = "D          DURATION TYPE IS NOT FIXED DURATION  "
            lbl15frmLegende = "N          INCLUDE A LEVELING DELAY"
            lbl16frmLegende = "SP         THE TASK IS SPLIT"
            ' English legend caption and the button that hides the legend.
            captfrmLegende = "Verification Legend Code"
            cmbOKfrmLegende = "Hide Legend"
            ' Short descriptions next to the check codes. Some start with a space so they sit
            ' apart from the code placed before them.
            RP = " No predecessor on summary task"
            RS = " No successor on summary task"
            RC = " No calendar on summary task"
            RRI = "No ressources on summary task"
            P = " Missing predecessor"
            PA = " Missing construction predecessor"
            S = " Missing Finish successor"
            C = " Task Calendar"
            M = " Task in manual mode"
            E = " Estimated duration"
            T = " Has a constraint "
            Interven = "No ressource"
            IP = " More than one ressource"
            L = "Negative lag to long"
            D = "Is not fixed duration"
            N = "Leveling delay"
            F = "The task is split"
            R = "Check resource type or group"

            'frmLegendeComparer
            lbl1frmLegendeComparer = "ND          THE TASK NAME WAS MODIFIED"
            ' Each legend label starts with its code followed by spaces, so that the descriptions
            ' line up in the legend.
            lbl2frmLegendeComparer = "SD          THE SUCCESSOR(S) OF THIS TASK HAVE BEEN MODIFIED"
            lbl3frmLegendeComparer = "PD          THE PREDECESSOR(S) OF THIS TASK HAVE BEEN MODIFIED"
            lbl4frmLegendeComparer = "AD          THE ACTUAL DATES HAVE BEEN MODIFIED"
            lbl5frmLegendeComparer = "DD          THE DURATION HAS BEEN MODIFIED"
            lbl6frmLegendeComparer = "NT          NEW TASK"
            lbl7frmLegendeComparer = "SU          DELETED TASK"
            lbl8frmLegendeComparer = "DR          THE TASK HAS ACTUALY BEGUN"
            lbl9frmLegendeComparer = "FR          THE TASK HAS BEEN COMPLETED"
            ' Short descriptions next to the comparison codes, in the same order as the legend
            ' labels above.
            ND = "The task name was modified"
            SD = "The successor(s) of this task have been modified"
            PD = "The predecessor(s) of this task have been modified"
            AD = "The actual dates have been modified"
            DD = "The duration has been modified"
            NT = "New task"
            SU = "Deleted task"
            DR = "The task has actually begun"
            FR = "The task has been completed"
            ' English comparison legend caption and button.
            captfrmLegendeComparer = "Comparison legend Code"
            cmdOKfrmLegendeComparer = "Hide Comparison legend Code"

            'frmLiensConstruction
            DebutRI = "Invalid Actual start; "
            ' The start texts above and here end with "; " and the finish texts below have none.
            ' When a start text is followed by a finish text, the result reads as one line.
            DebutI = "Invalid Start date; "
            FinRI = "Invalid Actual Finish"
            FinI = "Invalid Finish date"
            ' lbl1 and lbl2 frame a link: "Link task" then the task, then "to task(s)" and the
            ' targets.
            lbl1frmLiensConstruction = "Link task"
            lbl2frmLiensConstruction = "to task(s)"
            cmdTousfrmLiensConstruction = "All tasks"
            captfrmLiensConstruction = "Link procurement tasks to construction tasks"
            ' Ends with a space in English.
            msg1frmliensConstruction = "You have finish linking all the successors "
            cmdIntervenantLiensConstruction = "Sub Contractor"
            cmdConsFabfrmLiensConstruction = "Manufacturing and construction"
            ' Button texts for the custom message box.
            msgboxcmb1 = "Now"
            msgboxcmb2 = "Later"
            ' English password label and caption.
            LblfrmMotDePasse = "Write protection Password "
            CaptFrmMotDePAsse = "Save owner version of project file"
            ' English new project notice, one line per option.
            lbl1frmNvProjet = "You have created a new project. For your convenience, we have set for you the following :"
            lbl2frmNvProjet = "-  All tasks will be set into automatic scheduling mode"
            lbl3frmNvProjet = "-  There will be no automatic linkage between tasks when you create or move them"
            lbl4frmNvProjet = "-  The start date of a task without a predecessor will be set at the start date of the project"
            lbl5frmNvProjet = "-  The default type for all tasks will be Fixed duration "
            lbl6frmNvProjet = "-  The Option calculate multiple critical path Is chosen "
            ' Worked numbers for these settings: 7:30 to 12:00 is 4.5 hours and 12:30 to 16:00 is
            ' 3.5 hours, which makes 8 hours a day. Over Monday to Friday that is 40 hours a week,
            ' the figures quoted in the next two labels.
            lbl7frmNvProjet = "-  Work days For constraint dates will begin at 7:30 am And end at 4:00 pm. "
            lbl8frmNvProjet = "-  The software will assume that a 1-day duration means there are 8 hours of work to be performed."
            lbl9frmNvProjet = "-  that a 1-week duration means there are 40 hours of work to be performed."
            lbl11frmNvProjet = "- The default work week has been set as Monday to Friday from 730 to 12:00 And from 12:30 to 16:00.  "
            lbl12frmNvProjet = "- You have to set yourself the project start date and the project calendar in the Project Information dialog box"
            lbl13frmNvProjet = "- If the options we have set do Not satisfy you you can modify them using the standard tools of Ms Project."
            captfrmNvProjet = "New Construction Project"

            '  frmODC
            CaptfrmODC = "Change Order Notice"
            ' English change order form caption and labels.
            lbl1frmODC = "Change Order No"
            lbl2frmODC = "Description  "
            lbl3frmODC = "CO Issued date "
            lbl4frmODC = "Tasks preceeding change order execution"
            ' With the default abbreviation this gives "Following the RFI No". The French branch
            ' gives "Suite à la QRT :" when its default applies.
            lbl5frmODC = "Following the " & NomDIT & " No"
            lbl6frmODC = "Task(s) stopped until the approved change order notice"
            lbl7frmODC = "This change order will be executed immediately"
            lbl8frmODC = "CO Reception Date :"
            chkApprProfessionnelsfrmODC = "Create a task for professionals approval"
            chkApprClientfrmODC = "Create a task for owner approval"
            msg2frmODC = "You must give a change order number"
            msg3frmODC = "You nust give a descritpion for the change order"

            'frmOptionTemps
            captfrmOptionTemps = "Calendar options for this project"
            ' English calendar options texts.
            lbl1frmOptionTemps = "When you assigned a fixed duration to a task, MsProject will the folowing values to tranform the duration in hours"
            lbl2frmOptionTemps = "Hours per day :"
            lbl3frmOptionTemps = "Hours per week :"
            lbl4frmOptionTemps = "These times are assigned to tasks when you enter a start or finish date without specifying a time. If you change this setting, consider matching the project calendar using Change Working Time command on the Project tab in the ribon."
            lbl5frmOptionTemps = "Default start time :"
            lbl6frmOptionTemps = "Default finish time :"
            ' English project opening texts.
            captfrmOuverture = "Project Opening"
            lbl1frmOuvertureJournal = "Creating the Log file"
            lbl1frmOuvertureAffichages = "This project was Not created using Construction Addin. Do you want to install the views, custom fields, etc., required for these macros."
            lbl1frmOuvertureRuban = "Adding Construction tab"

            'frmRevision
            CaptfrmRevision = "Shop Drawing to be revised"
            ' English revision labels.
            lbl1frmRevision = "Revision number "
            lbl4frmRevision = "Revised shop drawing no "
            lbl5frmRevision = "Time required for the preparation of the revised drawing "
            lbl6frmRevision = "Time required for the approval of the revised drawing "
            ' A day count is appended after the trailing space.
            lbl7frmRevision = "In order Not to delay the project, the sum of the two durations must be less than "
            ' This and the next line wrap a number of days. For example, msg1frmRevision & "3" &
            ' msg2frmRevision gives "...It could add 3 days to the project duration...".
            msg1frmRevision = "The total time required to prepare and aprove the drawing makes those activities critical. It could add "
            msg2frmRevision = " days to the project duration. Do you want to modify the duration of those activities ?"
            ' English repetition labels, assigned in a different order from the declarations.
            LblNbrEtagesfrmrepetition = "Total number of floors"
            LblNbrEtagesCunulatiffrmrepetition = "Number of floors to date"
            lblNomFichierfrmRepetition = "Name of the template file"
            LblNomZonefrmrepetition = "Zone Name (ZZZ value) :"
            lblNombrEtagesSequencefrmRepetition = "Number of floors of this type"
            LblDebutSequenceEtagefrmrepetition = "Start level of this floor type (XXX value)"
            ' Assigned again a few lines below; only that later value remains once this branch
            ' ends.
            CaptFrmRepetition = "Add template section in the global project"
            lblAvertissementfrmrepetition = "WARNING: Be sure your cursor is at the right place!"
            lblavertissementdebutsequencefrmrepetition = "ATTENTION - Before inserting check that the beginning of the sequence is the desired number."
            ' Second assignment in this branch. The value left in place is "Name of template
            ' file".
            lblNomFichierfrmRepetition = "Name of template file"
            ' Replaces the caption set a few lines above, so in English the caption reads "Model
            ' repetition".
            CaptFrmRepetition = "Model repetition"

            'frmTerminerMiseAjour
            lbl1frmTerminerMiseAjour = "When the update Is complete, press the Save button"
            captfrmTerminerMiseAjour = "Register Update"

            'frmTexteCourriel
            captfrmTexteCourriel = "Schedule transmittal text email"
            lbl1frmTexteCourriel = "Enter the text that will appear in the email "
            lbl2frmtexteCourriel = "Email account to use to send the Schedule"
            ' Each line break is written both as an HTML <br> and as a carriage return and line
            ' feed, so the text breaks the same way whether the mail body is shown as HTML or as
            ' plain text.
            textefrmTexteCourriel = "Good day." & "<br>" & Chr(13) & Chr(10) & "Please find enclosed the current schedule for the above project. To ensure the smooth running of the project, please follow this schedule." & "<br>" & Chr(13) & Chr(10) & "If you disagree with this schedule please contact us within 5 days." & "<br>" & Chr(13) & Chr(10) & "Sincerely"

            'frmUniformat
            LblNomFichierfrmUniformat = " Excel FileName"
            LblFeuillefrmUniformat = "Name of Uniformat Worksheet  :"
            LblDonneesfrmUniformat = "Number of first data line :"
            LblColonnefrmUniformat = "Letter of the column that contains"
            LblCodeUnifrmUniformat = "Uniformat Code"
            LblNomUnifrmUniformat = "Name of the Uniformat element"
            LblCoutUnifrmUniformat = "Cost of the Uniformat element"
            CaptionfrmUniformat = "Import Uniformat elements"
            ' English day-by-day run texts. The stop button reads "Stop" here but "Suspendre" in
            ' French.
            captfrmStop = "Day-by-day progress"
            cmbAllerAfrmStop = "Go to (date)"
            cmbArretfrmStop = "End"
            cmbFAsterfrmStop = "Faster"
            cmbSLowerfrmStop = "Slower"
            cmdStopfrmStop = "Stop"
            ' Two lines: the paused state, then the question whether to continue.
            stopfrmMsgAttente = "Project progress Is stop" & Chr(13) & Chr(10) & "Do you want to continue ?"

            ' Views
            vueDessinsAteliers = "Shop drawings"
            ' View names for the English branch. The vueDACol texts are column titles for the
            ' drawings view, numbered 1 to 18 in display order.
            VueApprovisionnement = "Manage procurement"
            ' The first column title is an empty string in both languages.
            vueDACol1 = ""
            ' The same text is given to vueDACol11 below, so two columns carry "Status".
            vueDACol2 = "Status"
            vueDACol3 = "Specification Group "
            vueDACol4 = "Drawing No"
            vueDACol5 = "Description"
            vueDACol6 = "To be received not later then"
            vueDACol7 = "Received from S/C"
            vueDACol8 = "Sent to Consultant"
            vueDACol9 = "To be received from Consultant"
            vueDACol10 = "Received from Consultant"
            ' Second "Status" column. Only its position distinguishes it from vueDACol2.
            vueDACol11 = "Status"
            vueDACol12 = "Sent to S/C"
            vueDACol13 = "New number"
            vueDACol14 = "Required delivery"
            vueDACol15 = "Moniter"
            vueDACol16 = "Possible Delivery"
            vueDACol17 = "Fabrication Delay"
            vueDACol18 = "Fabrication Float"
            VueDASection = "Shop Drawings Specification group"
            ' Built-in view names as they read in English.
            vueDiagGantt = "Gantt Chart"
            vueTabRes = "Resource Sheet"
            ' The change-order view takes the user's abbreviation, so its name follows NomODC.
            vueODC = NomODC
            vueVerifier = "Schedule verification"
            ' English specialised contractors view name, written as one word.
            ' vueEntrepreneursSpécialisés below is written as two.
            vueES = "SubContractors"
            vueAnalyseLogique = "Logic analysis"
            vueAutoRapport = "Job Site Auto report"
            vueAutoInscRapportChantier = "Job Site auto register"
            ' The technical-question view takes its name from NomDIT.
            vueDIT = NomDIT
            vueDemandePaiement = "Request for Payment"
            vueVentilationClient = "Customer breakdown"
            vueEntrée = "Entry"
            ' Differs from vueES by one space: "Sub Contractors" against "SubContractors".
            vueEntrepreneursSpécialisés = "Sub Contractors"
            vueFacturesForfaitaires = "Lump sum cost invoices"
            vueFacturesUnitaires = "Unit cost invoices"
            vueFacturesHoraires = "Hourly cost invoices"
            vueFournisseurs = "Suppliers"
            vueINscrireActivites = "Enter activities"
            vueInscrireCoutUnitaire = "Register unit costs"
            vueInscrireCoutHoraire = "Register hourly costs"
            vueInscrireRapportChantier = "Register job site report"
            vueInscrireCoutForfaitaire = "Register lump sum costs"
            vuePreparerDemandePaiement = "Prepare Request for Payment"
            vueProprietesActivites = "Task properties"
            vueProprietes = "Properties"
            vueRapportChantier = "Job site report"
            vueVerifierEcheancier = "Check schedule"
            vueComparerEcheancier = "Compare schedule"
            vuePlanCourtTerme = "Short term Plan"
            ' Singular award view name. vueOCtroiCOntrats on the next line holds the plural form.
            vueOctroiContrat = "Award of subcontract"
            vueOCtroiCOntrats = "Subcontract's award"
            vueRessourcesOctroyees = "Awarded Resources"
            vueFicheDetailleeTache = "Task form"
            vueInscrireBudget = "Enter Budget"
            vuePrepVentilation = "Prepare Cost Breakdown"
            vuePrepGabarit = "Prepare template"
            vueDatesInvalides = "Invalid Dates to be verify"

            ' View Groups
            filtES = "ES"
            ' Chr(34) marks the interactive filter prompt, in the same form as the supplier and
            ' subcontractor prompts above.
            filtESQuestion = Chr(34) & "Subcontractor specialty" & Chr(34) & "?"
            ' "ESFixe" is the same in both languages.
            filtESFixe = "ESFixe"
            ' Built-in filter names as they read in English.
            filtAllTAsks = "All Tasks"
            filtAllRes = "All Resources"
            ' English in-progress filter name. The French name is "encours".
            filtEnCours = "In progress"
            filtAutoRapport = "Job Site Auto report"
            filtComparaison = "Comparison"
            filtDA = "Shop drawings"
            FiltDASection = "Shop drawings per spec"
            filtOctroiContrat = "Subcontract award"
            filtClient = "Owner"
            filtDemandePaiement = "Request For Payment"
            ' In this branch the technical-question filter name is the fixed text "RFI", not
            ' NomDIT.
            filtDIT = "RFI"
            filtResumConsultants = "Consultants Summary"
            ' The change-order filter name follows NomODC.
            filtODC = NomODC
            filtFournisseur = "Suppliers"
            filtPourcent = "Percentage"
            filtChaine = "Path"
            filtVentilationClient = "Cost breakdown Client"
            ' The name begins with a space, so an exact lookup must include that space.
            filtPrepVentilation = " Prepare cost breakdown"
            filtResTravail = "Work-Resources"
            filtResMateriel = "Material-Resources"
            filtResForfait = "Cost-Resources"
            filtResCoutVentile = "CostBeakdown"

            'Groupes
            tabDA = "Shop drawings"
            ' Table names for the English branch.
            TabDASection = "Shop drawings per Spec"
            tabOctroiContrat = "Subcontract award"
            tabClient = "Owner"
            tabConsultants = "Consultants"
            ' In Windows menu text an ampersand marks the access-key letter, and it is kept as
            ' part of this table name in both languages.
            tabcoût = "&Cost"
            tabDemandePaiement = "Request For Payment"
            tabDessinsAteliers = "Shop drawings"
            tabEntree = "Entry"
            ' The technical-question table takes its name from NomDIT.
            tabDIT = NomDIT
            ' English specialised table name "SC". The French name is "ES".
            tabES = "SC"
            tabFournisseurs = "Supplier"
            tabInsRapportChantier = "Register job site report"
            tabPropriete = "Properties"
            tabRapportChantier = "Job site report"
            tabVentilationClient = "Owner Cost Breakdown"
            tabVerifierEcheancier = "Check schedule"
            tabComparerEcheancier = "Compare two schedule"
            ' English change order table name. It follows NomODC like the view and filter names.
            tabODC = NomODC
            tabPlanCourtTerme = "Short term plan"
            tabPreparerVentilation = "Prepare cost beakdown"
            tabPreparerGabarit = "Prepare template"
            tabDatesInvalides = "Invalid dates"
            tabFacturesForfaitaires = "Lump sum invoices"
            tabFacturesHoraires = "Hourly invoices"
            tabFacturesUnitaires = "Unit price invoices"
            tabInscrireForfaitaires = "Register Lump sum cost"
            tabInscrireHoraires = "Register hourly cost"
            tabInscrireUnitaires = "Register unit prices"
            tabResOctroye = "Awarded Resources"
            tabInscrireBudget = "Enter budget cost"

            ' Group names for the English branch.
            grES = "SC"
            grAucun = "No Group"
            grOctroiSC = "Subcontract award"
            grDemandePaiement = "Cost Breakdown"
            grSectionDevis = "Specification Group "
            ' English update group name "UPD". The French name is "MAJ".
            grMAJ = "UPD"
            grRapportChantier = "Job site report"
            GrDASection = "Shop drawings per spec"
            GrApprovisionnement = "Procurement"
            ' English resource group name "SCR", which differs from grES "SC".
            grResES = "SCR"
            grPrepVentilation = "Prep Cost Breakdown"

            'Noms de champs
            NomPourcentAch = "Percentage completed"
            ' Custom field display names for the English branch.
            NomNouveauNo = "New No"
            NomEtatApprob = "Approval status"
            NomNoDessin = "Drawing No"
            NomSectDevis = "Specification Group"

            NomTextVerification = "Verification Text"
            NomTextComparaison = "Comparison Text"
            NomComment = "Comments"
            ' "CodeUniformat" is the same in both languages.
            NomCodeUni = "CodeUniformat"
            NomCodeComp = "Compare Code"
            NomCodeVerif = "Check Code"

            ' English resource field names.
            NomResNomST = "Subcontract name"
            NomResResponsable = "Contact"
            NomResAdresse = "Address"
            NomResTel = "Phone"
            NomResCell = "Cell phone"
            NomResMail = "Email"
            NomResMontantSC = "Sub-Contract Amount"

            ' English contract field names.
            NomCost1 = "Selling price"
            NomTotalAFacturer = "Total amount To bill"
            NomMontantADate = "Amount To Date"
            NomMontantContrat = "Contract Amount"
            NomMontantSC = "Budget amount"
            NomSansRetSucc = "With No successors delay"
            ' English date field names. The consultant dates use "Consultant" where the French
            ' names use "architecte".
            NomSoumisArch = "submitted To Consultant"
            NomDueArch = "Due by Consultant"
            NomRecuArch = "Received from Consultant"
            NomRetourST = "Back To Sub"
            NomLivrRequise = "Required delivery"
            NomLivrPrevu = "Expected delivery"
            NomDueST = "Due by Sub"
            NomMargFab = "Manufacturing float"
            NomDureFab = "Manufacturing delay"
            NomSCOctroye = "Sub awarded"
            NomLivre = "Delivered"
            ' English flag names.
            NomFlagChaine = "Chain"
            NomFlagSurveiller = "To watch"
            NomNoItemPaie = "Cost Breakdown Item"

            ' English names for the lights, task type and earned-value fields.
            NomLumieres = "Lights"
            NomTypeAct = "Task Type"
            NomLumDIT = "RFI Lights"
            ' English earned-value field names.
            nomVA = "Cost Of work performed"
            nomVP = "Budgeted Cost Of work scheduled"
            nomIPE = "Schedule Performance Index"
            NomSCFinal = "Amount of SC negociated"
            NomDatesInvalides = "Invalid Dates text"

            'Valeur des champs lumières
            LumCHoix(0) = "To be transmited"
            ' Light states in index order, with the same meaning as the French values at each
            ' index.
            LumCHoix(1) = "Behind schedule"
            LumCHoix(2) = "To notify"
            LumCHoix(3) = "In progress"
            LumCHoix(4) = "In production"
            LumCHoix(5) = "Delivered"
            LumCHoix(6) = "Rejected"

            'Valeur du champs TYPE_ACTIVITE
            TypTask0 = "Construction"
            ' Task type values in the English branch. Value 0, "Construction", is the same in both
            ' languages.
            TypTask1 = "Shop drawings Preparation "
            TypTask2 = "Shop drawings Approval"
            TypTask3 = "Manufacturing/Delivery"
            TypTask4 = "Subcontract Award"
            ' In this branch values 5 and 6 are the fixed texts "RFI" and "CO" and do not follow
            ' NomDIT or NomODC.
            TypTask5 = "RFI"
            TypTask6 = "CO"
            ' "Temp" in English and "Temporaire" in French.
            TypTask7 = "Temp"
            TypTask8 = "Shop Drawings Preparation Summary"
            ' "Management" in English and "Gestion" in French.
            TypTask9 = "Management"
            ' Drawing approval states. EtatOK holds the pending state.
            EtatRevise = "Revised"
            EtatResoumet = "Resubmit"
            EtatOK = "Pending"
            EtatCorrige = "Revised With correction"
            ' Names of built-in Project items as they read in English.
            PjProjStatusdate = "Status Date"
            pjProjCalendrier = "Project Calendar"
            pjProjToday = "Current Date"
            pjProjMinutesParJour = "Minutes per day"
            pjProjNiveauHierarchique = "Outline Level"
    

        ' French branch. It assigns the same fields as the English branch, and each must stay
        ' aligned with its English counterpart in index order and in how fragments are joined.
        Case 12 'la version française
            ' Index 0 is still French and index 1 English; only the display text is translated.
            LanguesPossibles(0) = "Français"
            LanguesPossibles(1) = "Anglais"
            ' The French defaults are "QRT" and "ODC" when the setting is unset or empty. These
            ' two lines must come before the captions, view names, filters, tables and task types
            ' below that copy NomDIT or NomODC.
            If String.IsNullOrEmpty(My.Settings.NomDIT) Then NomDIT = "QRT" Else NomDIT = My.Settings.NomDIT
            If String.IsNullOrEmpty(My.Settings.NomODC) Then NomODC = "ODC" Else NomODC = My.Settings.NomODC

            'RibbonUI
            DessinsGroupLabel = "Dessins d'atelier"
            ' Ribbon texts for the French branch.
            CreerExcelLabel = "Créer classeur excel"
            CreerExcelScreenTip = "Crée un classeur Excel"
            CreerExcelSupertip = "Crée un classeur Excel qui contient toutes les colonnes nécessaires pour creer la liste des dessins d'atelier qui sera importe par le bouton Importer Excel"
            ImporterExcelLabel = "Importer dessins"
            ImporterExcelScreenTip = "Importe la liste des dessins d'atelier"
            ImporterExcelSuperTip = "Crée toutes les activités d'approvisionnement nécessaire en se basant sur une liste de dessins d'atelier contenue dans un fichier Excel qui répond au format de classeur défini par Créer Excel"
            LiensConstructionLabel = "Lier à construction"
            LiensConstructionScreenTip = "Lier aux activites de construction"
            LiensConstructionSuperTip = "Ouvre une boîte de dialogue qui permet de créer les liens entre les activités d'approvisonnement et les activités de construction"
            ' Ends with a space, as the English "View " does; the French label adds the letters
            ' DA.
            ShowDaViewLabel = "Affichage DA "
            ShowDaViewScreenTip = "Affiche le tableau des dessins d'atelier"
            ShowDaViewSuperTip = "Affiche le tableau complet des dessins d'ateleir avec les lumières et les dates"
            NouveauDessinLabel = "Nouveau dessin"
            NouveauDessinScreenTip = "Incorporer un nouveau dessin"
            NouveauDessinSuperTip = "Crée toutes les activités nécessaires pour ajouter un dessin à la liste des dessins d'atelier à suivre"
            SupprimerDessinLabel = "Supprimer dessin"
            SupprimerDessinScreenTip = "Supprimer un dessin"
            SupprimerDessinSuperTip = "Supprime toutes les activités liées à un dessin d'atelier"
            DessinReviseLabel = "Dessin Révisé"
            DessinReviseScreenTip = "Crée un dessin révisé"
            DessinReviseSuperTip = "Lorsqu'un dessin doit être resoumis, crée les activités nécessaires pour suivre ce dessin avec la mention révisé"
            ' This branch assigns the short term plan and site report texts before the send texts,
            ' the reverse of the English order. Each line writes a different field, so the order
            ' has no effect.
            SuiviGroupLabel = "Suivi"
            PlCourtTermeLabel = "Plan court terme"
            PlCourtTermeScreenTip = "Affiche la planification a court terme"
            PlCourtTermeSuperTip = "Affiche toutes les activités qui sont prévues dans un certain délais avant et après une date choisie"
            RapportLabel = "Rapport de chantier"
            RapportScreenTip = "Cree un rapport de chantier"
            RapportSuperTip = "Crée un rapport de chantier qui montre les activités à exécuter durant une période définie par l'utilisateur.Ce rapport sera complété par le surintendant pour indiquer l'avancement des travaux"
            TransmettreLabel = "Transmettre"
            Transmettrescreentip = "Transmettre l'échéancier aux sous-traitants"
            TransmettreSuperTip = "Transmettre aux sous-traitants la liste de leurs activités avec les dates prévues de réalisation."
            ' Like the English ones, these ribbon texts use fixed words and do not use NomDIT or
            ' NomODC.
            InscrireDITLabel = "Inscrire une question technique"
            InscrireDITScreenTip = "Incrire une question technique"
            InscrireDITSuperTip = "Affiche une boîte de dialogue qui aide à créer une activité pour contrôler la demande d'information technique"
            InscrireDODCLabel = "Inscrire ordre de changement"
            InscrireDODCScreenTip = "Incrire un ordre de changement "
            InscrireDODCSuperTip = "Affiche une boîte de dialogue qui aide à créer toutes les activités requises pour contrôler un ordre de changement"
            ' French update group label and the progress texts that follow.
            UtilitaireGroupLabel = "Mise à jour"
            InscrireLabel = "Inscrire Avancement"
            InscrireScreenTip = "Incrire avancement du projet"
            InscrireSuperTip = "Affiche la table pour inscrire les informations notées sur le rapport de chantier dans l'échéancier"
            EnrgistrerMaJLabel = "Enregistrer Mise à jour"
            EnrgistrerMaJScreenTip = "Enregistrer l'avancement du projet"
            EnrgistrerMaJSuperTip = "Enregistre l'avancement du projet et crée un fichier archive de la mise à jour"
            AnnulerMaJLabel = "Annuler Mise à Jour"
            AnnulerMaJScreenTip = "Annule les informations d'avancement"
            AnnulerMaJSuperTip = "Efface toutes les informations d'avancement dans le fichier et supprime les fichiers créés pour la mise à jour"
            ' Cost group label in capitals, with the circumflex kept on the U.
            GroupCoutLabel = "COÛTS"
            BudgetLAbel = "Budget"
            BudgetScreenTip = "Inscrit les montants estimés"
            BudgetSuperTip = "Inscrit pour chaque tache le montant estimé pour permettre de préparer les demandes de paiement"
            PrepVentLabel = "Préparer ventilation"
            PrepVentScreenTip = "Incrit le no de la ventilation pour chaque tâche"
            PrepVentSuperTip = "Permet de grouper les taches selon la ventilation demandée par le propriétaire pour préparer les demandes de paiement"
            VentClientLabel = "Ventilation client"
            VentClientScreenTip = "Montre l'affichage suggéré pour présenter  la ventilaton des coûts au client"
            VentClientSUperTipt = "Présente un affichage qui pourra être remis au client pour approbation"
            PaiementLabel = "Demande de Paiement"
            PaiementScreenTip = "Présente la demande de paiement pour le mois en cours"
            PaiementSuperTip = "Calcule les montants à facturer selon l'avancement des travaux et présente ces calculs en utilisant la ventilation des coûts approuvée"
            ProjetProprioLabel = "Copie Propriétaire"
            ProjetProprioScreenTip = "Creer une copie dénudé de l'écheancier pour le propriétaire"
            ProjetProprioSuperTip = "Enlève de l'échéancier, toutes les remarques et crée une copie de l'échéancier identifié proprio"
            ' French analysis group label.
            AnalyseGroupLabel = "Analyse"
            ChaqueJourLabel = "Jour par Jour"
            ChaqueJourScreenTip = "Afficher les activités jour par jour"
            ChaqueJourSuperTip = "Affiche les activités du projet un jour à la fois"
            NoUniqueLabel = "No Unique"
            NoUniqueScreenTip = "Atteindre activités avec No Unique"
            NoUniqueSuperTip = "Atteindre une activité en donnant son numéro unique"
            DateFinLabel = "Suivre Fin"
            DateFinScreenTip = "Aviser modification date fin"
            DateFinSuperTip = "Si cette fonction est activé, chaque fois qu'une modification de l'échéancier modifie la date de fin du projet une boîte de dialogue indique ce changement. Cliquez de nouveau pour arrêter"
            ChaineLabel = "Chemin Tâche"
            ChaineScreenTip = "Afficher la chaîne de prédécesseurs ou de successeurs"
            ChaineSuperTip = "Affiche la chaîne des prédécesseurs, des prédécesseurs d'entrainement, des successeurs, ou des successeurs entrainés"
            ' The French label is "Vérifier échéancier", where the English label is the single
            ' word "Check".
            VerifierLabel = "Vérifier échéancier"
            VerifierScreenTip = "Vérifier la conformité technique"
            VerifierSuperTip = "Vérifie que l'échéancier est conforme sur le plan technique, il permet aussi de comparer deux versions de l'échéancier"
            VerifierDateInvLabel = "Vérifier Dates invalides"
            VerifierDateInvScreenTip = "Vérifier les dates invalides d'une mise à jour"
            VerifierDateInvSuperTip = "Vérifier les dates invalides d'une mise à jour selon la date d'état"
            LegendeVerifierLabel = "Légende Vérifier"
            LegendeVerifierScreenTip = "AfficherLegendeVerifier"
            LegendeVerifierSuperTip = "Affiche la legende de tous les codes de vérification"
            ComparerLabel = "Comparer échéancier"
            ComparerScreenTip = "Comparer deux versions de l'échéancier"
            ComparerSuperTip = "Compare deux versions de l'échéancier et affiche dans la colonne code de vérification un code pour identifier les différences"
            LegendeComparerLabel = "Légende Comparer"
            LegendeComparerScreenTip = "Afficher légende comparer"
            LegendeComparerSuperTip = "Affiche la légende de tous les codes de comparaison"
            ToolGroupLabel = "Outils"
            GabaritLabel = "Gabarit"
            GabaritTips = "Insère des gabarits dans le projet"
            GabaritSupertips = "Insère des activités à l'aide de gabarits dans un projet de référence lors de sa création"
            UniformatLabel = "Uniformat"
            uniformatTips = " Importer des éléments Uniformat"
            uniformatSuperTip = " Transforme les éléments Uniformat contenus dans un fichier Excel en activités Ms Project en incluant les coûts"
            IntervenantsLabel = "Intervenants"
            IntervenantsTip = "Créer une liste de ressource"
            IntervenantssuperTip = "Crée une iste de ressource générique qui pourra être utilisée pour affecter des intervenants aux activités"
            RecalcDALabel = "Calculer Dessins"
            RecalcDAScreenTip = "Recalculer les dessins d'atelier"
            RecalcDASuperTip = "Permets de recalculer les dessins d'atelier si des modifications anormales on été apportées."
            ' French reset texts.
            ReInitLabel = "Réinitialiser"
            ReInitScreenTip = "Réinitialise affichge, tables, etc.."
            ReInitSuperTip = "Permet d'ajouter ou de corriger les affichage vues filtres nécessaires à l'ensemble construction"
            ParametreLabel = "Paramètres"
            ParametreScreenTip = "Définit les valeurs par défaut à utiliser"
            ParametreSuperTip = "Définit les champs personnalisés, les termes, les messages etc.."
            ' Both help labels hold "Aide".
            HelpMenuLabel = "Aide"
            HelpGroupLabel = "Aide"
            AuSujetDeLabel = "Au sujet de"
            AideLabel = "Aide en ligne"
            ' Web address for online help in French.
            HelpAdresse = "https://addin.example/index.php/fr/"
            ' French tips texts. TrucsAdresse and MiseAjourAdresse below hold the French page
            ' addresses.
            TrucsLabel = "Trucs et conseils"
            TrucsScreenTip = "Vidéos explicatifs"
            TrucsSuperTip = "Page web qui contient une série de petits vidéos qui expliquent comment réaliser des tâches spécifiques avec Ms Project"
            TrucsAdresse = "https://tips.example/index.php/trucs-et-conseils"
            MiseAjourAdresse = "https://addin.example/index.php/fr/telechargement"

            'Module General
            strProjet1 = "Projet1"
            ' Common button and word texts in French.
            strContinuer = "Continuer"
            strRetour = "Retour"
            strAnnuler = "Annuler"
            strOK = "OK"
            strParcourir = "Parcourir"
            strAvertissement = "Avertissement"
            strTous = "Tous"
            strOui = "Oui"
            strNon = "Non"
            ' French not-applicable marker.
            strNC = "NC"
            strJour = "jour"
            strJours = "jours"
            strTerminer = "Terminer"
            strSuspendre = "Suspendre"
            strSuivant = "Suivant"
            strInserer = "Insérer"
            strPrecedent = "Précédent"
            strEnregistrer = "Enregistrer"
            strInstaller = "Installer"
            MsgErreur = "Une erreur s'est produite "
            captErreur = "Message d'erreur"
            strNom = "Nom"
            gintDelaiLivraison = "5"  ' Délai entre la livraison des matériaux et leur installation sur le chantier
            ' Seven French day names, Sunday (Dimanche) first, in the same order as the English
            ' array.
            strNomJours = {"Dimanche", "Lundi", "Mardi", "Mercredi", "Jeudi", "Vendredi", "Samedi"}
            ' French texts for project options, the none value, end-date tracking and the
            ' baseline.
            strOptionProjet = "Options Projet"
            Aucun = "Aucun"
            gmsgSuivreFin = "Suivre Fin Actif"
            ' French baseline label. pdfText4 below has the same word with no trailing space.
            strReference = "Référence"
            StrSansSection = "Sans Section"
            StrPasAppro = "Vous n'avez pas créé de section Approvisionnement avec le complément Construction dans ce projet"
            strCout = "Coût"
            strTravail = "Travail"
            ' French name for the material kind.
            strConsommable = "Consommable"
            ' The French budget warning, with the same blank line as the English text before the
            ' Escape instruction.
            StrCOlonneBudget = "Vous ne pouvez pas modifer le montant budgétaire dans cet affichage, vous devez utiliser le bouton Budget" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Appuyez sur la touche escape pour terminer l'opération"
            strNomTache = "Nom de la tâche"
            strNomRes = "Nom de la ressource"
            strCoutVentile = "Coût ventilé"
            ' French invoiced-percentage heading.
            strFacture = "%Facture"
            StrCoutACeJour = "Coût à ce jour"
            strCoutPrevu = "Coût prévu"
            strTauxHoraire = "Taux horaire"
            strHeurePrevu = "Heures prévues"
            strHeureACeJour = "Heures à ce jour"
            strQPrevu = "Quantité prévue"
            strQACeJour = "Quantité à ce jour"
            strCoutUnit = "Coût unitaire"
            strcoutHoraire = "Coût horaire"
            strUnite = "Unité"
            strCoutTotal = "Coût total"
            strPlanification = "Planification"
            strVariation = "Variation"
            ' French texts for the actual, remaining and lights headings.
            strActual = "Réel"
            strRestant = "Restant"
            strlLumieres = "Lumières"
            strEmission = "Date d'émision"
            strRequis = "Réponse requise"
            strReponse = "Réponse reçu le"
            ' French progress heading.
            strAvancement = "%      Avancement"
            strEtat = "État livraison"
            strLivraison = "Date de livraison"
            strADebute = "A débuté le"
            strTermineLe = "S'est terminée le"
            strADure = "A durée"
            strLivreLe = "A été livré le"
            StrDebutPrev = "Début prévu"
            strFinPrev = "Fin Prévue"
            strDureePrev = "Durée prévue"
            strLivPrev = "Livraison prévue le"
            strRem = "Commentaires"
            strInterv = "Intervenant"
            strDoitDebute = "Doit débuter le"
            strDoitFin = "Doit se terminer le "
            strLivReq = "Livraison requise"
            strNonSuc = "Sans retardé successeurs"
            strDateLim = "Date limite"
            strDateOctr = "Date octroyé"
            strAllocCoutFixe = "allocation of fixed costs"
            strTotalAFacturer = "Montant total à facturer"
            strPourcentageAcheve = "Pourcentage achevé"
            strExecuteADate = "Montant exécuté à date"
            strMontantContrat = "Montant contrat"
            strMontantBudgetaire = "Montant Budgétaire"
            strBudgetVentile = "Montant Budgétaire Ventilé"
            strNoDemandePaiement = "No Ventilation"
            ' Same text as vueDatesInvalides in this branch.
            strDatesInvalides = "Dates invalides à vérifier"
            ' Same six tab-separated columns as the English header. Only Name, Field and Value are
            ' translated.
            strEnteteTitre = "DATE" & vbTab & "ID" & vbTab & "UniqueID" & vbTab & "Nom" & vbTab & "Champ" & vbTab & "Valeur" & vbCr & vbLf
            ' Starts with a lower-case letter and ends with a space, so the new name follows
            ' directly.
            strEnteteSaveas = "le projet a été sauvegardé sous le nom "
            ' Ends with a space in French, unlike the English text.
            strEnteteCopy = "Ce projet a été copié à partir du projet "
            strEnteteSave = "Le projet a été sauvegardé"
            strEnteteOpen = "Ouverture du projet"
            strEnteteClose = "Fermeture du projet"
            StrEntetePasJournal = "Ce fichier existant n'avait pas de journal"
            StrCreationFichier = "Ce projet a été créé le "
            strSupprime = "Supprimée"
            strImporterDessins = "Importe les dessins à partir d'un fichier Excel"
            ' Ends with "pour la " and expects more text after it.
            strEnteteUpDate = "Le fichier a été mis à jour avec les macros pour la "
            ' French filter operator texts, capitalised.
            strEgal = "Égal à"
            strOu = "Ou"
            strEt = "Et"
            strContient = "Contient"
            strNeContientPas = "Ne contient pas"
            strEQLow = "Inférieur ou égal à"
            strEQUp = "Supérieur ou égal à"
            strDif = "Différent De"
            ' In this branch StrDebut is assigned before the two prompts.
            StrDebut = "Début"
            strFournisseur = Chr(34) & "Quel fournisseur" & Chr(34) & "?"
            strSousEntrepreneur = Chr(34) & "Quel entrepreneur spécialisé" & Chr(34) & "?"
            ' French group codes. The literals in CreerListeRessource under 1036 must match these,
            ' for example "ES" for specialised contractors and "FO" for suppliers.
            strGroupeConsultant = "CO" 'Consultants
            strGroupeFournisseur = "FO" 'Fournisseurs
            strGroupeSpecialise = "ES" 'Entrepreneurs spécialisés
            strGroupeEG = "EG" 'Entrepreneur Général
            strGroupeProprio = "CL" 'Client
            strGroupeBudget = "BB" 'Budget
            strGroupePersonnel = "PE" 'Personnel
            strGroupeTiers = "EX" '       Tiers
            ' French party names. strProp, "Client", is the same text as the client entry at index
            ' 3 of the French resource list.
            strArchitecte = "Architecte"
            strStructure = "Ingénieur en structure"
            strMecanique = "Ingénieur en mécanique"
            strElectricite = "Ingénieur en électricité"
            strCivil = "Ingénieur Civil"
            strProp = "Client"
            strEG = "Entrepreneur général"

            'Mails
            Msg1Mail = " Échéancier révisé en date du "
            ' French mail subject and body texts.
            msg2Mail = "Bonjour. Vous trouverez ci joint l'échéancier révisé pour le projet cité en rubrique. Si nous ne recevons aucun commentaire de votre part dans les cinq jours, nous considérerons que vous acceptez cet échéancier révisé"
            msg3mail = "Les courriels seront envoyés lor de la prochaine opération d'envoie réception de Outlook"
            msg1Courriel = "La connection à votre boîte de courriel pourra prendre quelques minutes. Désirez vous continuer ?"
            msg1CaptCourriel = "Connection à la boîte de courriel"
            msg2Courriel = "Désirez-vous vous déconnecter de votre boîte de courriel ?"

            ' French PDF pieces. pdfText1 ends with "en " and expects a trade name.
            pdfText1 = "Échéancier du sous-traitant en "
            pdfText2 = "Modifié en date du "
            pdfText3 = " de "
            ' Has no trailing space, unlike the English "Baseline ".
            pdfText4 = "Référence"
            ' French folder names, without spaces or accents.
            RepEchRef = "Echeancier_Reference"
            RepEchMAJ = "Echeancier_MAJ"

            ' French phase titles. strOctroiSC is quoted inside msg23DA below.
            strOctroiSC = "Octroi des sous-contrats"
            strPrepDessins = "Préparation des dessins d'atelier"
            strAppDessins = "Approbation des dessins d'atelier"
            strApprovisionnement = "Approvisionnement"
            strFabLiv = "Fabrication/Livraison"
            ' French task-name prefixes. Each ends with a space so that the drawing name can be
            ' appended.
            prefixAppDessins = "Approbation du dessin "
            prefixAppEchantillon = "Approbation de l'échantillon "
            prefixAppFiche = "Approbation de la fiche "
            prefixPrepDessins = "Préparation du dessin "
            prefixPrepEchantillon = "Préparation de l'échantillon "
            prefixPrepFiche = "Préparation de la fiche "
            prefixFabDessins = "Fabrication/Livraison "
            ' Also ends with a space so that the subcontract name can follow.
            prefixOctroiSC = "Octroi du sous contrat de "

            'Module MApprovisionnement
            msgTitreImporterDA = "Importer les dessins d'atelier"
            msgTitreReviserDA = "Créer un dessin révisé"
            msgTitreVerifierExcel = "Vérification du ficher Excel"
            msg1DA = "Est-ce que votre curseur est placé sur l'activité au dessus de laquelle vous désirez placer les activités d'approvisionnement"
            msg2DA = "PLacez le curseur au bon endroit et recommencer l'opération d'importation"
            msg3DA = " Excel n'est pas installé sur cet appareil, vous ne pouvez pas créer de feuille Excel."
            msg4DA = "Vous devez inscrire la liste des dessins d'atelier sur une feuille spéciale créée avec le bouton ""CRÉER CLASSEUR EXCEL"""
            msg5DA = "Voulez-vous créez les liens entre l'approvisionnement et les activités de contruction ?"
            msg6DA = "Vous pourez créer les liens directement dans Ms Project ou vous pourez utiliser le bouton ""Lier à contruction"" plus tard"
            ' French line-list wrapper: msg7DA & "3, 7" & msg8DA gives "Les lignes 3, 7 sont vides
            ' ".
            msg7DA = "Les lignes "
            msg8DA = " sont vides "
            msg9DA = "Il n'y a pas de titre de dessin à la(aux) ligne(s) "
            msg10DA = "Vous devez mettre au moins un X dans l'une des colonnes dessin, échantillon ou fiche à la(aux) ligne(s) "
            msg11DA = "Il manque le nom du sous-traitant responsable du dessin à la(aux) ligne(s) "
            msg12DA = "Il manque le nom du responsable de l'approbation du dessin à la(aux) ligne(s) "
            msg13DA = "Corrigez la liste et redémarrez l'opération"
            msg14DA = "Il n'y a pas de dessins dans la feuille Excel choisie ou la première ligne est vide. Corrigez la liste et redémarrez l'opération"
            msg15DA = "Le classeur Excel a été créé sous le nom"
            msg16DA = "Excel doit être présent sur l'ordinateur pour utiliser cete fonction"
            msg17DA = "Vous devez fournir un nom de fichier pour créer la feuille Excel"
            msg18DA = "L'utilisateur a annulé"
            msg19DA = "Vous ne pouvez supprimer qu'un seul dessin, fiche ou échantillon à la fois."
            ' Ends with a space so that the drawing name follows.
            msg20DA = "Désirez-vous supprimer le dessin "
            msg22DA = "Vous devez sélectionner le dessin qui doit être révisé avant de commencer"
            ' The quoted phase name is the same text as strOctroiSC in this branch.
            msg23DA = "L'activité ""Octroi des sous-contrats"" n'existe pas ou l'orthographe est erronnée "
            msg24DA = "Vous devez sélectionner un dessin à supprimer"
            msg25DA = "Pour supprimer un dessin vous devez choisir une activité de préparation de dessin."
            msg26DA = "Les activités d'approvisionnement ne sont pas toutes connectées aux activités de Construction" & Chr(13) & Chr(10) & "Les dates des activités d'approvisionnement ne sont pas valables" & Chr(13) & Chr(10) & "Utiliser le bouton Lier à Construction sous l'onglet Construction pour insérer les liens manquants"
            ' Same text as msg14DA in this branch.
            msg27DA = "Il n'y a pas de dessins dans la feuille Excel choisie ou la première ligne est vide. Corrigez la liste et redémarrez l'opération"
            msg28DA = "Vous devez avoir inscrit la date de retour du dessin au ST avant de créer un dessin révisé"
            msg29DA = "Les activités d'approvisionnement ne sont pas toutes connectées aux activités de Construction" & Chr(13) & Chr(10) & "Les dates des activités d'approvisionnement ne seront pas valables" & Chr(13) & Chr(10) & "Voulez-vous suspendre l'inscription des liens maintenant et continuer plus tard ?"
            'Message d'erreur lord d'informations qui ne permettent pas d'effectuer le calcul des dates personnalisées
            msgVieuxProjet = "Ce projet a été créé avec une très vieille version du complément Construction." & Chr(13) & Chr(10) & "Il manque des activités de fabrication, le calul des dessins d'atelier sera probablement erronné"
            ' French date format message, with no leading space.
            StrMauvaisFormatDate = "Votre choix de format de date, ne permets pas le calcul de dates personalisées. Veuillez choisir un autre format de date."

            'Titres de colonne du fichier Excel
            excTitreA1 = "Section du devis"
            excTitreB1 = "No du(des) dessin(s)"
            excTitreC1 = "Titre"
            excTitreD1 = "Dessins d'atelier"
            excTitreE1 = "Échantillons"
            excTitreF1 = "Fiches techniques"
            excTitreG1 = "Responsable Préparation"
            excTitreH1 = "Durée de préparation en jours ouvrables"
            excTitreI1 = "Responsable Approbation"
            excTitreJ1 = "Durée livraison en jours ouvrables"
            ' Same filter text as in the English branch.
            excFiltre = "Classeur Excel(*.xlsx)|*.xlsx"

            'General
            msg1General = "Ce projet n'a pas encore incorporé les activités d'approvisionnement" & Chr(13) & Chr(10) & "Vous ne pourrez pas utiliser toutes les fonctionnalités des utilitaires du Complément Construction."
            msgGeneral2 = "Ce projet a été créé avec des anciennes macros du Complément Construction "
            ' Ends with "de la " and expects a name after it.
            msgGeneral3 = "Désirez-vous ajuster votre projet pour l'utiliser avec les utilitaires de la "
            msgGeneral4 = "Si vous utilisez le Complément Construction avec ce fichier, les résultats que vous obtiendrez pourront être erronnés ou le complément pourrait générer des erreurs."
            msgCreerChamps = "Création des champs personnalisés"
            msgCreerTabTaches = "Création des tables de tâche"
            msgCreerTabRes = "Création des tables de ressources"
            msgCreerFiltTaches = "Création des filtres de tâche"
            msgCreerFiltRes = "Création des filtres de ressources"
            msgCreerGrTache = "Création des groupes de tâche"
            msgCreerGrRes = "Crée les groupes ressources"
            msgCreerVues = "Création des vues"
            msgAjustetype = "Ajuste les types d'activités"
            ' Ends with a space so that the file name follows.
            msgSauver = "Enregistre le fichier sous le nom "
            captCreer = "Crée les vues, tables, filtres, groupes et champs personnalisés requis"
            ' French version texts. msg2Version ends with a space.
            msg1Version = "Projet créé sans Addin"
            msg2Version = "Projet créé avec "
            msg3Version = "Onglet Construction"
            FinAjouterressources = "Les ressources ont été ajoutées"
            'Votre Code: Des macros 
            msgPasDeChaine = "Il n'y a pas de prédécesseurs ou de successeurs qui correspondent à votre choix"
            'Montrer jour par jour
            msg1JPJ = "Désirez-vous afficher seulement les activités critiques ?"
            msg2JPJ = "Désirez-vous afficher les jours de congé ?"
            'MaJ
            msg1MAJ = "Date du rapport"
            ' French update questions.
            msg2MAJ = "Avez-vous terminer d'inscrire toutes les dates pour la mise à jour ?"
            msg3MAJ = "Enregistrer la mise à jour"
            msg4MAJ = "Le changement est exécutoire n'oubliez pas d'ajouter un successeur à l'émission de l'ODC et un prédécesseur à l'exécution de la modification"
            ' Starts and ends with a backslash like the English value. Unlike the English value,
            ' it contains an accented character.
            RepertoireMAJ = "\Échéanciers_Mis_A_Jour\"
            'Nettoyer le fichier proprio
            msg1NettoyerProp = "Le Fichier a été sauvegardé sous le nom : "
            ' File name including the .mpp extension.
            NomFichierProprio = "Proprio.mpp"
            ' The surrounding spaces are part of the value.
            strODC = " DC "
            ' French change order prefixes, each ending with a space.
            prefModifNoODC = "Demande de changement No. "
            prefPrixODC = "Préparer prix pour "
            prefApArchODC = "Négociation avec les consultants pour "
            ' Holds a literal "ODC" and does not change with NomODC.
            prefApProp = "Émission ODC "
            ExecODC = "Exécuter "
            TitreODC = "Demandes de changement"
            ' Ends with a space, unlike the English "Reception".
            msg1ODC = "Émission "
            msg1Inst = "Pour installer le Complément Construction vous devez démarrer Ms Project en cliquant sur le fichier Setup.exe"

            'Réinitialisation
            msg1Reinit = "Le projet contient tous les affichages et modules nécessaires pour utiliser l'onglet Construction"
            ' Three lines separated by carriage return and line feed.
            msg2Reinit = "Votre projet a été modifié pour tenir compte " & Chr(13) & Chr(10) & "de la dernière version du Complément Construction" & Chr(13) & Chr(10) & "Votre fichier a été automatiquement sauvegardé pour conserver ces modifications"
            ' Two lines joined with a carriage return and line feed.
            msg3Reinit = "Votre fichier contient des erreurs qui empêchent le Complément Construction de bien fonctionner" & Chr(13) & Chr(10) & "Pour corriger votre fichier contactez Sample Planning Inc."
            MsgReinitialiser = "Réinitialiser"
            MsgCorrigerChamps = "Corrige les champs type activité et état"
            MsgCalcDessins = "Calculer les dessins d'atelier"

            msgPredecesseur = "Vous ne devez pas modifier la liste des prédécesseurs d'une activité d'approvisionnement"
            ' Speaks of a drawing preparation activity, where the English text says procurement
            ' activity.
            msgSuccesseur = "Vous ne devez pas modifier la liste des successeurs d'une activité de préparation de dessin"
            msgModificationLien = "Vous ne devez pas supprimer le lien vers l'activité de préparation de dessin no "
            ' Ends with "no " so that a task number follows.
            MsgSuccesseurFab = "Vous ne devez pas supprimer le lien vers la tâche de fabrication livraison no "
            msgDatesréelles = "Vous ne devez pas inscrire les dates réelles des activités d'approvisonnement hors de l'afffichage dessins d'atelier"

            ' The same cumulative order of date columns as the English messages, in French.
            MsgDA1 = "Vous devez inscrire une date dans la colonne réception du dessin avant d'inscrire une date dans la colonne Soumis à l'architecte" & Chr(13) & Chr(10) & "appuyez 2 fois sur la touche escape pour continuer"
            MsgDA2 = "Vous devez inscrire une date dans les colonnes" & Chr(13) & Chr(10) & "Réception du dessin" & Chr(13) & Chr(10) & " Soumis à l'architecte" & Chr(13) & Chr(10) & "avant d'inscrire une date dans la colonne Reçu de l'architecte" & Chr(13) & Chr(10) & "appuyez 2 fois sur la touche escape pour continuer"
            MsgDA3 = "Vous devez inscrire une date dans les colonnes" & Chr(13) & Chr(10) & "Réception du dessin" & Chr(13) & Chr(10) & " Soumis à l'architecte" & Chr(13) & Chr(10) & " Reçu de l'architecte" & Chr(13) & Chr(10) & " et inscrire un état de dessin autre que en attente dans la colonne État" & Chr(13) & Chr(10) & " avant d'inscrire une date dans la colonne Retour au S/T" & Chr(13) & Chr(10) & "appuyez 2 fois sur la touche escape pour continuer"

            ' French deleted-activity label.
            str1Verifier = "Activité supprimée de l'Échéancier"
            ' French wrapper: msg1AppProj & "Projet1" & msg2AppProj gives "Désirez-vous créer un
            ' journal de suivi pour le projet Projet1 que Ms Project vient de créer
            ' automatiquement".
            msg1AppProj = "Désirez-vous créer un journal de suivi pour le projet "
            msg2AppProj = " que Ms Project vient de créer automatiquement"
            msg3AppProj = "Parce que vous n'avez pas sauvegardé le projet, les actions que vous effectuerez sur ce projet ne seront pas enregistrées dans le journal."
            msg4AppProj = "Module Construction"
            msg5AppProj = "La date de fin est modifiée"
            ' Each ends with a colon and a space so that a date follows.
            msg6AppProj = "Date précédente : "
            msg7AppProj = "Nouvelle Date : "
            msg8AppProj = "Désirez-vous créer une liste d'intervenants générique?"
            msg9AppProj = "Pour changer le nom d'un dessin, vous devez être dans l'affichage Dessins d'atelier "

            ' French delete instructions.
            msgTaskDeleteDessin = "Pour effacer la préparation, l'approbation ou la fabrication livraison, utiliser le bouton SUPPRIMER dans le groupe dessins d'atelier de l'onglet Construction."
            msgTaskDeleteOctroiContrat = "Vous ne pouvez pas supprimer cet octroi de contrat parce que des successeurs lui sont attachés"

            'Frame frmAideCourriel
            lbl1frmAideruction = "L'installation est terminée"
            lbl3frmAideruction = "Redémarrez MS Project pour avoir accès à toutes les nouvelles fonctionnalités"
            captfrmAideruction = "Fin de l'installation"
            lbl1frmAidecourriel = "Pour fonctionner les conditions suivantes doivent être respectées"
            lbl2frmAidecourriel = "1. Une ressource doit être affectée à chaque activité du projet"
            lbl3frmAidecourriel = "2. Le champ Groupe de chaque ressource doit contenir une des valeurs suivantes"
            ' French list of group codes with their meanings, spread out with runs of spaces.
            lbl4frmAidecourriel = "ES Entrepreneurs spécialisés    FO Fournisseurs                      CO Consultants                      PE Entrepreneur général        EX Intervenant externe"
            lbl5frmAidecourriel = "3. Le champ Texte1 de chaque ressource doit contenir l'adresse courriel du responsable du projet chez l'entrepreneur spécialisé."
            lbl6frmAidecourriel = "Cette procédure envoie à chacun des entrepreneur spécialisé sélectionné, une copie de l'échéancier ne comprenant que les acitivités dont ce sous-traitant est responsable."
            'Frame FrmAideImport Dessins
            lbl1frmAideDessins = "Cette procédure, sert à importer la liste des dessins d'atelier qui apparait dans un fichier Excel."
            lbl2frmAideDessins = "Pour chaque ST qui doit fournir des dessins elle crée une activité d'octroi de sous-contrats "
            lbl3frmAideDessins = "Pour chaque dessin elle crée"
            lbl4frmAideDessins = "Une activé de préparation "
            lbl5frmAideDessins = "Une activité d'approbation "
            lbl6frmAideDessins = "Une activité de fabrication pour les dessins qui en ont besoin."
            lbl7frmAideDessins = "Elle crée un affichage ""Dessins d'atelier"" avec tous les liens requis qui permettent de gérer les dessins."
            lbl8frmAideDessins = "CRÉATION DU FICHIER EXCEL"
            lbl9frmAideDessins = "Vous pouvez créer le fichier Excel avec les colonnes requises en utilisant  le bouton ""Créer fichier Excel"""
            lbl11frmAideDessins = "PRÉPARATION"
            lbl12frmAideDessins = "1. Avant d'importer les dessins, votre échéancier doit être complété. Il de doit pas comporter de      sections approvisionnement. "
            lbl13frmAideDessins = "2. Placez le curseur sur l'activité au dessus de laquelle vous désirez voir apparaître toutes les activités d'approvisionnements"
            lbl17frmAideDessins = "Les affichages:   "
            lbl18frmAideDessins = "La procédure utilise les champs personnalisés suivants:"
            lbl19frmAideDessins = "Création de dessins d'atelier ,              Dessins d'atelier "
            lbl20frmAideDessins = "seront détruites et recréées"
            ' French field list. It writes Indicateur2 where the English branch writes Flag2.
            lbl21frmAideDessins = "Date4,              Date5,    Date6,   Date7, Date8, Date9, Nombre2, Nombre3, Texte2, Texte3, Texte4, Texte5 Indicateur2"
            lbl22frmAideDessins = "Les valeurs existantes de ces champs seront effacées"
            CaptfrmAideDessins = "Importer les dessins d'atelier"
            Frame1frmAideDessins = "AVIS IMPORTANT"
            'Frame frmAideRéInit
            lbl1frmAideReInit = "Utilisez cette fonction si vous avez modifié les affichages, tables, filtres, etc.. et que vous désirez que votre fichier utilise les affichages tables filtres etc.. requis par le complément Construction."
            lbl2frmAideReInit = "Vous pourrez décider quels éléments vous désirez réinitialiés "
            lbl3frmAideReInit = "Attention ! Cette fonction est irréversible. Si vous avez créée des affichages, filtres tables etc.. qui portent les mêmes noms que ceux créés par le complément Construction, ils seront effacés"
            lbl4frmAideReInit = "Les affichages, tables etc. qui portent des noms différents seront conservés."
            lbl5frmAideReInit = "Vous pouvez également utiliser cette fonction pour insérer dans un projet créé sans le complément Construction tous les affichages, tables etc auxquels vous êtes habitués."
            captfrmAideReInit = "Réinitialiser le projet"
            'Frame frmAJoutConsultants
            lbl1frmAjoutConsultants = "Choisir ou inscrire une ressource pour chacun des responsables"
            lbl2frmAjoutConsultants = "Émission et approbation des directives de changement (Architecte)"
            lbl6frmajoutconsultants = "Émission des ordres de changement (propriétaire)"
            lbl7frmAjoutconsultants = " Préparation du prix et exécution (Entrepreneur général)"
            captfrmAjoutConsultants = "Définir les responsables pour les changements"
            msg1frmAjoutConsultants = "Vous devez affecter une ressoucee à chaque responsable."
            ' Frame FrmAppro
            captfrmApprovisonnement = "Avertissement"
            lbl1frmApprovisionnement = "Vous ne pouvez pas utiliser cette fonction parce que votre fichier indique que vous n'avez pas créer les activités d'approvisonnement (Dessins d'atelier, fabrication, etc) avec les macro Construction v2.607 et suivante. "
            lbl2frmApprovisionnement = "Si vous avez créée les activités d'approvisonnement avec une version antérieure, indiquez ce fait en cliquant sur approvisonnement existe sinon cliquez sur annuler."
            cmdExistefrmApprovisonnement = "Approvisionnement existe"
            'frame frmAtteindreUnique
            captfrmAtteindreDate = "Atteindre une date"
            captfrmAtteindreUnique = "Atteindre No Unique"
            lbl1frmAtteindreUnique = "No Unique :"
            'Frame frmAvancement
            frmAvancementDA = "Création des activités d'approvisionnement"
            lblDescriptionfrmAvancementDA = "Selon le nombre de dessins et la rapidité de votre appareil, cette oprération peut prendre plusieurs minutes"
            frmAvancementCourriel = "Tranmettre l'échéancier aux intervenants"
            lblDescriptionfrmAvancementCourriel = "Selon le nombre de sous-traitant et la vitesse de votre ordinateur cette opération pourra prendre plusieurs minutes"
            frmAvancementVer = "Comparaison des échéanciers"
            lblDescriptionfrmAvancementVer = "Vérifie les activités"
            lblDessinfrmAvancementVer = "Activité"
            lblDessinfrmavancementDA = "Dessin"
            lblDessinLumières = "Ajuster les lumières"
            CaptDessinCalculer = "Calcul des dates"
            CaptDessinLumieres = "Ajuster les lumières"
            ' Padded on both sides to sit between two counts.
            lbl3frmAvancement = " sur "
            'Frame frmAverInit
            CaptfrmAverInit = "AVERTISSEMENT"
            lbl1frmAverInit = "Cette opération va modifier les champs personalisés suivants:"
            lbl2frmAverInit = "Champs de tâches:"
            lbl3frmAverInit = "Champs de ressources:"
            lbl4frmAverInit = "Vous perdrez toutes les données actuellement dans ces champs"
            ' Four lines: a heading and three numbered steps.
            lbl5frmAverInit = "Pour sauvegarder vos données: " & Chr(13) & Chr(10) & " 1. cliquez sur Annuler " & Chr(13) & Chr(10) & " 2. copiez vos données dans un champ qui ne serapas utilisé. " & Chr(13) & Chr(10) & " 3. reinitialisez en ne cochant que les champs personnalisés."
            lbl6frmAverInit = "Vous pouvez changer les champs personnalisés utilisés dans les paramètres du complément construction"

            'frms AvisCurseurGabarit
            lblMessagefrmAvisCurseurGabarit = "Est-ce que votre curseur est placer sous la bonne section de votre projet ?"
            chkPlusDemanderfrmAvisCurseurGabarit = "Ne plus demander à l'avenir"
            CaptfrmAvisCurseurGabarit = "Avis Curseur Gabarit"
            'AvisMAJ
            CapfrmAvisMAJ = "Mise à jour"
            Label1frmAvisMAJ = "Vous devez enregistrer ou annuler vos mises à jour avant de quitter cet affichage"
            'Avis version
            captfrmAvisVersion = "Avertissement"
            SansFrmAvisVersion = "Ce projet n'a pas été créé en utilisant le Complément Construction"
            AvecFrmAvisVersion = "Ce projet a été créé avec une ancienne version du Complément Construction"
            ' Several short lines separated by carriage return and line feed.
            ChoixFrmAvisVersion = "Vous devez réinitialiser votre fichier pour avoir accès aux fonctions du Complément Construction." & Chr(13) & Chr(10) & "Pour réinitialiser: " & Chr(13) & Chr(10) & "Sous l'onglet Construction," & Chr(13) & Chr(10) & " dans le groupe Outils," & Chr(13) & Chr(10) & " cliquez sur le bouton Réinitialiser"
            RecentefrmAvisVersion = "La version du Complément Construction actuellement sur votre ordinateur est plus ancienne que celle utilisée par ce projet."
            MiseAjourfrmAvisVersion = "Pour obtenir la mise à jour la plus récente cliquez sur Mise à jour"
            ' French reset-now and later buttons.
            cmbReinitFrmAvisVersion = "Réinitialiser"
            cmbPlustardFrmAvisVersion = "Plus tard"
            strMiseAJour = "Mise à jour"

            'frmChaine
            CaptionfrmChaine = "Chemin Tâche"
            ChkPredfrmChaine = "Prédécesseurs"
            ChkPredEntfrmChaine = "Prédécesseurs d'entraînement"
            ChkSucfrmChaine = "Successeurs"
            ChkSucEntfrmChaine = "Successeurs entraînés"
            OptHighfrmChaine = "Accentuer"
            OptFilterfrmChaine = "Filtrer"
            ' Two lines: the condition, then the Gantt chart requirement.
            ErrAffichagefrmChaine = "Pour utiliser cette fonction." & Chr(13) & Chr(10) & " Vous devez utiliser un affichage qui contient un diagramme de Gantt"

            ' FrmChampspersonnalises
            CaptFrmChampspersonnalises = "Ajuster les paramètres"
            FrmCPTabCP = "Champs personnalisés"
            frmCPTabEntreprise = "Compagnie"
            frmCPTabCouriel = "Courriel"
            frmCPTAbTermes = "Abréviations"
            frmCPTabDelais = "Délais"

            ' French tab titles for custom fields by type.
            FrmCPTabSettings = "Configuration"
            FrmCPTabText = "Textes"
            FrmCPTabCout = "Coûts"
            frmCPtabDate = "Dates"
            frmCPTabNombre = "Nombres"
            FrmCPTabFlag = "Indicateurs"
            FrmTabResText = "Textes Ressources"
            opttaskfrmChampspers = "Tâches"
            optResfrmChampsPers = "Ressources"
            DescriptionfrmChampsPers = "Description"
            AChoisirfrmChampsPers = "Sélectionner le champ à utiliser"
            ' French reminder text for a late shop drawing.
            frmChampsPersonnalisésRappelDessins = "Bonjour. Petit rappel, le dessin que vous deviez nous fournir est en retard"
            frmCPTMsgFin = "Les nouveaux choix de champs personnalisés seront appliqués pour les nouveaux projets seulement"

            ' French settings labels.
            LblEntreprisefrmChampsPers = "Nom de l'entreprise"
            LblAdressefrmchampspers = "Adresse de l'entreprise"
            LblTemplatefrmChampsPers = "Répertoire pour enregistrer les modèles de l'entreprise"
            LblLogofrmChampsPers = "Fichier contenant le logo de l'entreprise"
            LblComptefrmChampsPers = "Compte courriel à utiliser"
            LblTxtSTfrmChampsPers = "Texte pour la transmission de l'échéancier aux sous-traitants"
            LblTxtDAfrmChampsPers = "Texte pour rappel de remise de dessins d'atelier"
            LblDITfrmChampsPers = "Abréviation à utiliser pour les questions techniques "
            LblODCfrmChampsPers = "Abréviation à utiliser pour les changements au contrat"
            LblDelaifrmChampsPers = "Délais à utiliser pour allumer la lumière jaune dans les affichages suivants :"
            LblDelaiDAfrmChampsPers = "Dessins d'atelier"
            LblDelaiDITfrmChampsPers = "Questions techniques"
            LblDelaiODCfrmChampsPers = "Ordres de changements"
            ' Ends with a space.
            LblDelaiLivrfrmChampsPers = "Tampon (période) à prévoir entre la livraison des matériaux et leur installation au chantier. "
            ' frm Choix
            lbl1frmChoix = "Vérifier les champs suivants"
            chkSelectToutfrmChoix = "Sélectionner tout"
            chkPredecesseurfrmChoix = "Prédécesseur"
            chkSuccesseurfrmChoix = "Successeur"
            chkManuelfrmChoix = "Mode de tâche (automatique vs manuel)"
            chkContraintefrmChoix = "Type de contrainte"
            chkIntervenantfrmChoix = "Intervenant"
            chkestimefrmchoix = "Durée estimée"
            chkCalendrierfrmChoix = "Calendrier"
            ' Lag option that corresponds to the L code in the legend.
            chkDelaifrmChoix = "Décalage négatif trop Long"
            chkTypeDureefrmchoix = "Type de durée"
            chknivellementfrmchoix = "Retard de nivellement"
            chkFractionnementfrmchoix = "Fractionnement"
            ChkRessourcesfrmchoix = "Ressources"
            chkDetruireFractionnementfrmChoix = "Détruire tous les fractionnements"
            captfrmChoix = "Vérifier l'échéancier"

            'frmChoixST
            lbl1frmChoixST = "Liste des intervenants du projet"
            lbl2frmChoixST = "Transmettre à :"
            cmbAjouterfrmChoixST = "Ajouter"
            cmbSupprimerfrmChoixST = "Supprimer"
            cmbTousSTfrmChoixST = "Tous les sous-traitants"
            cmbTousESfrmChoixST = "Tous les entrepreneurs spécialisés"
            cmbTousFOfrmChoixST = "Tous les fournisseurs"
            captfrmChoixST = "Transmettre l'échéancier aux intervenants"
            cmbOKfrmChoixST = "Transmettre"
            'frmComparer
            lbl1frmComparer = "Échéancier actuel"
            lbl2frmComparer = "Ancien échéancier"
            captfrmComparer = "Comparaison d'échéanciers"

            'FrmDateDeFin
            captfrmDateDeFin = "Suivre la date de fin"
            optFinProjetfrmDateDeFin = "Suivre la date de fin du projet"
            optActivitefrmDateDeFin = "Suivre la date de fin de l'activité"

            'frmDateDetat
            captfrmDateDetat = "Date de la mise à jour"
            lbltitreDetatfrmDateDetat = "Etat du chantier en date du :"
            ' With lbl3 to lbl5 this forms the French sentence around two week counts.
            lbl2frmfrmDateDetat = "Afficher toutes les activités exécutées"
            lbl3frmfrmDateDetat = "semaines avant la date d'état"
            lbl4frmfrmDateDetat = "et"
            lbl5frmfrmDateDetat = "semaines après la date d'état"

            ' frmDessins
            CaptfrmDessins = "Nouveau dessin"
            lbl1frmDessins = "No Dessin :"
            lbl2frmDessins = "Nom du dessin :"
            lbl3frmDessins = "Sous-traitant :"
            lbl5frmDessins = "Successeur(s)"
            lbl6frmDessins = "Approbation par :"
            lbl7frmDessins = "Préparation :"
            lbl11frmDessins = "Section du devis :"
            lblfabfrmDessins = "Fabrication :"
            fra1frmDessins = "Prévoir Fabrication/Livraison"
            fra2frmDessins = "Prévoir pour cet item"
            fra3frmDessins = "Durée à prévoir"
            chkDessinfrmDessins = "Dessin(s) d'atelier"
            chkEchantillonfrmDessins = "Échantillon(s)"
            chkFichefrmDessins = "Fiche(s) Technique(s)"
            ' Replaced on the next line, so this text does not remain in msg1frmDessins.
            msg1frmDessins = "N'oubliez pas d'indiquer le successeur de l'activité "
            ' Replaces the value from the previous line, so the two-line question is what
            ' msg1frmDessins holds after this branch.
            msg1frmDessins = "Vous n'avez pas indiqué quelle(s) activité(s) de Construction doivent suivre l'approbation ou la fabrication de ce dessin." & Chr(13) & Chr(10) & " Voulez-vous l'ajouter maintenant ?"
            msg2frmDessins = "Vous devez inscrire le nom du dessin"
            msg3frmDessins = "Vous devez inscrire la spécialité du sous-traitant responsable de la préparation du dessin"
            msg4frmDessins = "Vous devez indiquer le responsable de l'approbation du dessin"
            msg5frmDessins = "Vous devez faire au moins un choix dans la boîte ""Prévoir pour cet item"""
            msg6frmDessins = "Vous devez indiquer une durée pour la préparation du dessin"
            msg7frmDessins = "Vous devez indiquer la durée de la fabrication"
            msg8frmDessins = "Vous devez avoir créé une liste d'intervenants (Ressources) pour le projet avant d'ajouter des dessins"
            ' Ends with a space so that an activity name follows.
            msg9frmDessins = "N'oubliez pas d'indiquer le successeur de l'activité "
            msg10frmDessins = "Vous devez inscrire un numéro du dessin"
            ' Built from both abbreviations, which must already be set. The quoted "CO" is the
            ' consultant group code, the same in both languages.
            msgExisteGroupeCO = "Pour utiliser les fonctions " & NomODC & " et " & NomDIT & " vous devez avoir une ressource dans un groupe ""CO"" pour chaque consultant"


            'frmDIT
            lbl1frmDIT = "No :"
            lbl2frmDIT = "Description:"
            lbl3frmDIT = "Date émise:"
            lbl4frmDIT = "Consultant:"
            ' Built from NomDIT, which was set at the top of this branch.
            lbl5frmDIT = "Activité(s) retardée(s) par cette " & NomDIT
            captfrmDIT = "Ajouter une " & NomDIT
            ' French validation messages.
            Msg1frmDIT = "Vous devez inscrirer un no"
            Msg2frmDIT = "Vous devez inscrire une description"
            Msg3frmDIT = "Vous devez inscrire le nom du consultant responsable de répondre"
            Msg4frmDIT = "Vous devez chois au moins une activité comme successeur à la question"

            'frmEnvoie()
            lbl1frmEnvoie = "Les sous-traitants suivants ont été avisés"
            ' Ends with a carriage return and line feed, so a folder path follows on its own line.
            lbl2frmEnvoie = "Les sous-traitants suivants n'avaient pas d'adresse courriel." & Chr(13) & Chr(10) & "Les fichiers contenants leur échéancier sont dans le répertoire :" & Chr(13) & Chr(10)
            captfrmEnvoie = "Envoie l'échéancier aux sous-traitants"
            msgPasEcritPDF = "Le fichier PDF n'a pas été sauvegardé"
            ' French marker for a missing email address.
            msgPasAdresse = "Pas d'adresse de courriel"
            'frmHeures
            CaptfrmHeures = "Avertissement"
            'frmHeuresOuverture
            lblAvertissement1 = "Il  y a un divergence entre les heures de travail prévues par le calendrier du projet ("
            lblAvertissement2 = ") et celles prévues dans les options de projet"
            ' Recreates the four-slot array with indices 0 to 3 before filling it, in the same
            ' order as the English branch.
            ReDim msgfrmheures(3)
            msgfrmheures(0) = "Heure de début"
            msgfrmheures(1) = "Heure de fin"
            msgfrmheures(2) = "Heures par jour"
            msgfrmheures(3) = "Heures par semaine"
            ' Names the French command for changing working hours.
            LblfrmHeuresOuverture = "Pour corriger les heures de travail utiliser le bouton Modifier les heures de travail sous l'onglet Projet"

            'frmImporterDessins
            lbl1frmImporterDessins = "Nom du fichier Excel qui contient la liste des dessins"
            lbl2frmImporterDessins = "Délai prévu pour l'approbation des dessins dans le devis"
            lbl3frmImporterDessins = "Jours"
            lbl4frmImporterDessins = "Nom du prédécesseur à l'octroi des sous-contrats"
            lbl5frmImporterDessins = "Durée du préavis de retard (pour allumer lumière jaune)"
            lbl6frmImporterDessins = "Jours"
            lbl7frmImporterDessins = "Durée des tâches Octroi de sous-contrat"
            lbl8frmImporterDessins = "jours"

            captfrmImporterDessins = "Importer la liste des dessins"
            ' French import validation errors, in the same order as the English ones.
            Err1frmImporterDessins = "Vous devez inscrire le nom d'un fichier"
            Err2frmImporterDessins = "Vous devez inscrire une durée pour l'approbation es dessins"
            Err3frmImporterDessins = "Vous devez inscrire une durée de préavis"
            Err4frmImporterDessins = "Vous devez inscrire le nom de l'activité qui est la prédécessurs à l'octroi des sous-contrats"
            Err5frmImporterDessins = "Le fichier excel n'existe pas. Indiquer un autre nom de fichier"
            Err6frmImporterDessins = "Vous ne pouvez choisir qu'un seul prédécesseur aux activités d'octroi de contrat"
            Err7frmImporterDessins = "Vous devez indiquer une durée pour les tâches d'octroi"

            ' frmInit
            lbl1frmInit = "Sélectionnez les éléments à réinitialiser"
            lbl1frmInitOpen = "Vous avez une nouvelle version du Complément Construction Réinitialiser les éléments suivants"
            chkViewsfrmInit = "Affichages"
            chkTablesfrmInit = "Tables de tâches"
            chkFiltersfrmInit = "Filtres de tâches"
            chkGroupsfrmInit = "Groupes de tâches"
            chkTablesResfrmInit = "Tables de ressources"
            chkFiltresResfrmInit = "Filtres de ressources"
            chkGroupesResfrmInit = "Groupes de ressources"
            chkFieldsfrmInit = "Champs personnalisés"
            chkCalendarsfrmInit = "Calendriers"
            chkReportsfrmInit = "Rapports"
            captfrmInit = "Réinitialiser les éléments de l'onglet Construction"
            'frminstall
            lbl1frmInstallation = "Ce fichier a été créé pour installer dans votre fichier Global.mpt une série d'affichages, de tables, de groupes, de filtres, de modules et de champs personnalisés destinés à l'utilisation de Ms Project dans le contexte d'un projet de Construction. Il va également ajouter un onglet Construction à votre ruban."
            lbl2frmInstallation = "Cette opération va utiliser les champs personnalisés suivants. Si vous utilisez un de ces champs, copiez vos données dans des champs différents avant de procéder à l'installation. "
            ' French field list. Text29 keeps its English spelling among the Texte names.
            lbl3frmInstallation = "Texte1 Texte2 Texte3 Texte4 Texte5 Text29 Texte30"
            lbl4frmInstallation = "Date1 Date4 Date5 Date6 Date7 Date8 Date9"
            lbl5frmInstallation = "Indicateur1 Indicateur2"
            lbl6frmInstallation = "Numero1 Numero2 Numero3 "
            lbl7frmInstallation = "Cout1 Cout2 Cout3"
            captfrmInstallation = "Installation de l'Ensemble Construction"
            'frmLangue
            strChoixLangue = "Dans quelle langue désirez-vous créer cet échéancier ?"
            StrLangueChoisi = "Dans quelle langue cet échéancier a-t-il été créé ?"
            CaptfrmLangue = "Choix de langue "
            ' frmLegende
            lbl1frmLegende = "RP          UNE TÂCHE RÉCAPITULATIVE NE DEVRAIT PAS AVOIR DE PRÉDÉCESSEURS."
            ' French legend labels. Each starts with its code followed by spaces, so that the
            ' descriptions line up.
            lbl2frmLegende = "RS          UNE TÂCHE RÉCAPITULATIVE NE DEVRAIT PAS AVOIR DE SUCCESSEURS"
            lbl3frmLegende = "RC          ON NE DOIT PAS AFFECTER DE CALENDRIER À UNE TACHE RÉCAPITULATIVE."
            lbl4frmLegende = "P           CETTE TÂCHE N'A PAS DE PRÉDÉCESSEURS"
            lbl5frmLegende = "PA          CETTE TÂCHE DE RUCTION N'A PAS DE PRÉDÉCESSEUR DE RUCTION"
            lbl6frmLegende = "S           CETTE TÂCHE N'A PAS DE SUCCESSEUR DE FIN"
            lbl7frmLegende = "C           UN CALENDRIER A ÉTÉ AFFECTÉ À CETTE TÂCHE"
            lbl8frmLegende = "M           CETTE TÂCHE EST EN MODE MANUEL ELLE NE SERA PAS CALCULÉE"
            lbl9frmLegende = "E           CETTE TÂCHE A UNE DURÉE ESTIMÉE"
            lbl10frmLegende = "T          UNE CONTRAINTE EST IMPOSÉE À CETTE TÂCHE"
            lbl11frmLegende = "I          AUCUN INTERVENANT N'A ÉTÉ AFFECTÉ À CETTE TÂCHE."
            ' The code is "+I" here, where the English label uses "MI".
            lbl12frmLegende = "+I        IL Y A PLUS D'UN INTERVENANT AFFECTÉ À LA TÂCHE"
            lbl13frmLegende = "L          LA DURÉE DU DÉCALAGE EST TROP LONGUE"
            lbl14frmLegende = "D          LE TYPE DE DURÉE N'EST PAS DURÉE FIXE"
            lbl15frmLegende = "N          IL Y A UN RETARD DE NIVELLEMENT"
            ' The code is "F" here, where the English label uses "SP".
            lbl16frmLegende = "F         LA TACHE EST FRACTIONNÉE"
            ' French legend caption and close button.
            captfrmLegende = "Légende de vérification"
            cmbOKfrmLegende = "Fermer la légende"
            ' French descriptions placed next to the check codes.
            RP = " Pas de Prédécesseurs sur récapitulative"
            RS = " Pas de Successeurs sur récapitulative"
            RC = " Pas de Calendrier sur récapitulative"
            RRI = "Pas d'intervenant sur une récapitulative"
            P = " Manque prédécesseurs"
            PA = " Manque prédécesseur construction"
            S = " Manque successeur de fin"
            C = " Calendrier de tâche"
            M = " Tâche en Mode manuel"
            E = " Durée estimée"
            T = " Une contrainte imposée"
            ' Starts with " 0", while the English text reads "No ressource".
            Interven = " 0 intervenant"
            IP = " + qu'un intervenant"
            L = " Délai négatif trop long"
            D = "N'est pas à durée fixe"
            N = "A un retard de nivellement"
            F = "La tâche est fractionnée"
            R = " Vérifier type/groupe de Ressource"

            'frmLegendeComparer()
            lbl1frmLegendeComparer = "ND          LE NOM DE LA TÂCHE A ÉTÉ MODIFIÉ"
            ' French comparison legend labels, in the same order as the English ones.
            lbl2frmLegendeComparer = "SD          LES SUCESSEURS DE CETTE TÂCHE ONT ÉTÉ MODIFIIÉS"
            lbl3frmLegendeComparer = "PD          LES PRÉDÉCESSEURS DE CETTE TÂCHE ONT ÉTÉ MODIFIÉS"
            lbl4frmLegendeComparer = "AD          LES DATES RÉELLES ONT ÉTÉ MODIFIÉES"
            lbl5frmLegendeComparer = "DD          LA DURÉE A ÉTÉ MODIFIÉE"
            lbl6frmLegendeComparer = "NT          NOUVELLE TÂCHE"
            lbl7frmLegendeComparer = "SU          CETTE TÂCHE A ÉTÉ SUPPRIMÉ"
            lbl8frmLegendeComparer = "DR          LA TÂCHE A DÉBUTÉ"
            lbl9frmLegendeComparer = "FR          LA TÂCHE A ÉTÉ COMPLÉTÉE"
            ' Each French description starts with a space; the English ones do not.
            ND = " Le nom de la tâche a été modifié"
            SD = " Les successeurs de cette tâche ont été modifiés"
            PD = " Les prédécesseurs de cette tâche ont été modifiés"
            AD = " Les dates réelles ont été modifiées"
            DD = " La durée a été modifiée"
            NT = " Nouvelle tâche"
            SU = " Cette tâche a été supprimé"
            DR = " La tâche a débuté"
            FR = " La tâche a été complétée"
            ' French comparison legend caption and close button.
            captfrmLegendeComparer = "Légende de comparaison"
            cmdOKfrmLegendeComparer = "Fermer la légende"

            'frmLiensConstruction
            TexteDatesInv = "Texte Dates invalides"
            ' As in the English branch, the start texts end with "; " and the finish texts do not.
            DebutRI = "Début réel invalide; "
            DebutI = "Début calculé non reprogrammé; "
            FinRI = "Fin réelle invalide"
            FinI = "Fin calculée non reprogrammée"
            ' French link dialog texts.
            lbl1frmLiensConstruction = "Liez l'activité"
            lbl2frmLiensConstruction = "à(aux) activité(s)"
            cmdTousfrmLiensConstruction = "Toutes les activités"
            captfrmLiensConstruction = "Lier tâches d'approvisionnement aux tâches de Construction"
            msg1frmliensConstruction = "vous avez terminé l'ajout des successeurs "
            ' French subcontractor button text.
            cmdIntervenantLiensConstruction = "Intervenant"
            cmdConsFabfrmLiensConstruction = " Fabrications et Constructions"
            ' French button texts for the custom message box.
            msgboxcmb1 = "Maintenant"
            msgboxcmb2 = "Plus tard"
            ' French password label and caption.
            LblfrmMotDePasse = "Mot de passe pour protéger le fichier en écriture"
            CaptFrmMotDePAsse = "Sauvegarde Fichier Version Propriétaire"
            ' French version of the new-project settings. The hours below give the same 8 hours a
            ' day and 40 hours a week as the English version.
            lbl1frmNvProjet = "Vous avez créé un nouveau projet. Pour vous simplifier la tâche, nous avons fixés pour vous les éléments suivants :"
            lbl2frmNvProjet = "-  Toutes les tâches seront planifiées automatiquement"
            lbl3frmNvProjet = "-  Il ne se créera aucun lien automatique entre les tâches lorsque vous les créees ou les déplacez"
            lbl4frmNvProjet = "-  La date de début d'une tâche sans prédécesseur sera fixée à la date de début du projet"
            lbl5frmNvProjet = "-  Le type par défaut pour toutes les tâches sera Durée fixe"
            lbl6frmNvProjet = "-  Le logiciel est autorisé à calculer les chemins critiques multiples"
            lbl7frmNvProjet = "-  Les journées de travail pour les dates de contraintes débuteront à  7:30  pour se terminer à 16:00"
            lbl8frmNvProjet = "-  Le logiciel assumera que l'inscription d'une durée de 1 jour signifie qu'il y a 8 heures de travail à exécuter "
            lbl9frmNvProjet = "et de 1 semaine qu'il y a 40 heures de travail à exécuter."
            lbl11frmNvProjet = "-  La semaine de travail par défaut a été fixée du lundi au vendredi de 7:30 à 12:00 et de 12:30 à 16:00."
            lbl12frmNvProjet = "Vous devez fixer vous-mêmes la date de début du projet et le calendrier de projet dans l'onglet Projet-Informations sur le projet"
            lbl13frmNvProjet = "Si les options que nous avons fixées ne vous satisfont pas vous pouvez les modifier à l'aide des outils standards de Ms Project."
            captfrmNvProjet = "Nouveau Projet de Construction"

            'frmODC
            CaptfrmODC = "Avis de changement"
            lbl1frmODC = "Numéro de l'avis :"
            lbl2frmODC = "Description de l'avis :"
            lbl3frmODC = "Date d'émission de l'avis :"
            lbl4frmODC = "Activités qui précèdent l'exécution du changement"
            ' Built from NomDIT.
            lbl5frmODC = "Suite à la " & NomDIT & " :"
            lbl6frmODC = "Activité(s) qui attend(ent) l'approbation de la modification"
            ' Holds a literal "ODC" and does not change with NomODC.
            lbl7frmODC = "Cet ODC sera traité en mode exécutoire"
            lbl8frmODC = "Date de réception de l'avis :"
            chkApprProfessionnelsfrmODC = "Prévoir Approbation des professionnels"
            chkApprClientfrmODC = "Prévoir Approbation du propriétaire"
            msg2frmODC = "Vous devez inscrire un numéro de changement"
            msg3frmODC = "Vous devez inscrire une description pour le changement"

            'frmOptionTemps
            captfrmOptionTemps = "Options de calendrier pour ce projet"
            lbl1frmOptionTemps = "Lors de l'inscription d'une durée fixe, Ms  Project utilisera les valeurs suivantes pour transformer les durées en heures :"
            lbl2frmOptionTemps = "Heures par jour :"
            lbl3frmOptionTemps = "Heures par semaine :"
            lbl4frmOptionTemps = "Les heures suivantes sont affectées aux tâches lorque vous tapez une date de début et de fin sans spécifier l'heure. Si vous modifiez ce paramètre, veillez à ce qu'il corresponde au calendrier du projet, en utilisant la commande Modifier les horaires de travail sous l'onglet Projet du ruban."
            lbl5frmOptionTemps = "Début par défaut :"
            lbl6frmOptionTemps = "Fin par défaut :"
            ' French project opening texts.
            captfrmOuverture = "Ouverture du projet"
            lbl1frmOuvertureJournal = "Création du journal"
            lbl1frmOuvertureAffichages = "Ce projet n'a pas été créé en utilisant le Complément Construction. Désirez-vous installer les champs affichages etc.. requis pour ces macros."
            lbl1frmOuvertureRuban = "Création de l'onglet Construction"

            'frmRevision
            CaptfrmRevision = "Dessin d'atelier à réviser"
            lbl1frmRevision = "Numéro de la révision :"
            lbl4frmRevision = "Numéro du dessin révisé :"
            lbl5frmRevision = "Durée prévue pour la préparation du dessin révisé :"
            lbl6frmRevision = "Durée prévue pour l'approbation du dessin révisé :"
            ' Ends with a space so that a day count follows.
            lbl7frmRevision = "Pour ne pas retarder le projet, la somme des 2 durées doit être inférieure à "
            ' French wrapper: msg1frmRevision & "3" & msg2frmRevision gives "...retarder le projet
            ' de possiblement 3 jours Voulez vous modifier...".
            msg1frmRevision = "Le total de temps requis pour la préparation et l'approbation du nouveau dessin va rendre ce dessin critique et retarder le projet de possiblement "
            msg2frmRevision = " jours Voulez vous modifier les durées de prépartion et d'approbation"

            'frmRepetition 
            LblNbrEtagesfrmrepetition = "Nombre total d'étages"
            LblNbrEtagesCunulatiffrmrepetition = "Nombre d'étages cumulatif"
            lblNomFichierfrmRepetition = "Nom du fichier modèle"
            LblNomZonefrmrepetition = "Nom de la Zone (valeur ZZZ) :"
            lblNombrEtagesSequencefrmRepetition = "Nombre d'étages de la séquence"
            ' Refers to XXX as the start value, with no space before it in French.
            LblDebutSequenceEtagefrmrepetition = "Étage du début de la séquence (valeurXXX)"
            CaptFrmRepetition = "Ajout des gabarits de sections dans le projet"
            lblAvertissementfrmrepetition = "AVERTISSEMENT: Veuillez-vous assurer que votre curseur est au bon endroit!"
            lblavertissementdebutsequencefrmrepetition = "ATTENTION - Avant d'insérer, vérifier que le début de la séquence est le nombre souhaité."

            'frmTerminerMiseAjour
            lbl1frmTerminerMiseAjour = "Lorsque la mise à jour est terminée appuyez sur le bouton Enregistrer"
            captfrmTerminerMiseAjour = "Inscrire mise à jour"

            'frmTexteCourriel
            captfrmTexteCourriel = "Texte du courriel de transmission"
            lbl1frmTexteCourriel = "Inscrire le texte qui apparaîtra dans le courriel "
            lbl2frmtexteCourriel = "Compte courriel à utiliser pour envoyer les échéanciers"
            ' Line breaks are written both as an HTML <br> and as a carriage return and line feed,
            ' as in the English text.
            textefrmTexteCourriel = "Bonjour." & "<br>" & Chr(13) & Chr(10) & "Vous trouverez ci-joint l'échéancier courant pour le projet cité en rubrique. Afin d'assurer un déroulement du projet harmonieux, veuillez vous conformer à cet échéancier." & "<br>" & Chr(13) & Chr(10) & "Si vous étiez en désaccord avec cet échéancier, veuillez communiquez avec nous d'ici 5 jours." & "<br>" & Chr(13) & Chr(10) & "Salutations. "

            'frmUniformat
            LblNomFichierfrmUniformat = "Nom du fichier Excel :"
            LblFeuillefrmUniformat = "Nom de la feuille qui contient le budget Uniformat  :"
            LblDonneesfrmUniformat = "Numéro de la première ligne de données :"
            LblColonnefrmUniformat = "Nom de la colonne qui contient"
            LblCodeUnifrmUniformat = "le code Uniformat :"
            LblNomUnifrmUniformat = "le nom de l'élément :"
            LblCoutUnifrmUniformat = "le coût de l'élément :"
            CaptionfrmUniformat = "Importer les éléments Uniformat"

            ' French day-by-day run texts.
            captfrmStop = "Déroulement jour par jour"
            cmbAllerAfrmStop = "Allez à (date)"
            cmbArretfrmStop = "Arrêt"
            cmbFAsterfrmStop = "Plus vite"
            cmbSLowerfrmStop = "Moins vite"
            ' "Suspendre" is the same text as strSuspendre in this branch.
            cmdStopfrmStop = "Suspendre"
            stopfrmMsgAttente = "Le déroulement du projet est en attente" & Chr(13) & Chr(10) & "Désirez-vous continuer ?"

            ' Views
            vueDessinsAteliers = "Dessins d'atelier"
            ' French procurement view name.
            VueApprovisionnement = "Gérer approvisionement"
            ' Column titles for the French drawings view, in the same order as the English titles.
            vueDACol1 = ""
            ' French drawings view column titles. vueDACol2 and vueDACol11 are both "État".
            vueDACol2 = "État"
            vueDACol3 = "Section Devis"
            vueDACol4 = "No Dessin"
            vueDACol5 = "Description"
            vueDACol6 = "À recevoir au plus tard le"
            vueDACol7 = "Reçu du S/T"
            vueDACol8 = "Soumis à l'architecte"
            vueDACol9 = "À recevoir de l'architecte"
            vueDACol10 = "Reçu de l'architecte"
            vueDACol11 = "État"
            vueDACol12 = "Retour au S/T"
            vueDACol13 = "Nouveau numéro"
            vueDACol14 = "Livraison requise"
            vueDACol15 = "À surveiller"
            vueDACol16 = "Livraison possible"
            vueDACol17 = "Durée fabrication"
            vueDACol18 = "Marge de fabrication"
            VueDASection = "Dessins d'atelier par section"
            ' In this branch the logic analysis name is assigned before the built-in view names.
            vueAnalyseLogique = "Analyse logique"
            ' Built-in view names as they read in French.
            vueDiagGantt = "Diagramme de Gantt"
            vueTabRes = "Tableau des ressources"
            ' The change-order view name follows NomODC in both languages.
            vueODC = NomODC
            ' Same text as vueVerifierEcheancier in this branch.
            vueVerifier = "Vérifier l'échéancier"
            ' Same text as vueEntrepreneursSpécialisés in this branch.
            vueES = "Entrepreneurs spécialisés"
            vueAutoRapport = "AutoRapport de chantier"
            vueAutoInscRapportChantier = "AutoInscrire rapport de chantier"
            ' The technical-question view name follows NomDIT.
            vueDIT = NomDIT
            vueDemandePaiement = "Demande de paiement"
            vueVentilationClient = "Ventilation client"
            vueEntrée = "Entrée"
            vueEntrepreneursSpécialisés = "Entrepreneurs spécialisés"
            vueFacturesForfaitaires = "Factures coûts forfaitaires"
            vueFacturesUnitaires = "Factures coûts unitaires"
            vueFacturesHoraires = "Factures coûts horaires"
            vueFournisseurs = "Fournisseurs"
            'Inscrire les Activités() supprimé
            vueINscrireActivites = "Inscrire les activités"
            vueInscrireCoutUnitaire = "Inscrire coûts unitaires"
            vueInscrireCoutHoraire = "Inscrire coûts horaires"
            vueInscrireRapportChantier = "Inscrire rapport de chantier"
            vueInscrireCoutForfaitaire = "Inscrire coûts forfaitaires"
            vuePreparerDemandePaiement = "Préparer demande de paiement"
            vueProprietesActivites = "Propriété des activités"
            vueProprietes = "Propriétés"
            vueRapportChantier = "Rapport de chantier"
            vueVerifierEcheancier = "Vérifier l'échéancier"
            vueComparerEcheancier = "Comparer échéanciers"
            vuePlanCourtTerme = "Plan court terme"
            ' French singular and plural award view names.
            vueOctroiContrat = "Octroi de contrat"
            vueOCtroiCOntrats = "Octroi des contrats"
            vueRessourcesOctroyees = "Ressources Octroyées"
            vueFicheDetailleeTache = "Fiche détaillée de tâche"

            ' French budget, breakdown, template and invalid-date view names.
            vueInscrireBudget = "Inscrire montants budgétaires"
            vuePrepVentilation = "Preparer la ventilation"
            vuePrepGabarit = "Préparation de gabarits"
            vueDatesInvalides = "Dates invalides à vérifier"

            ' View Groups
            ' Filtres
            filtES = "ES"
            ' Interactive filter prompt in French, written as a quoted text followed by "?".
            filtESQuestion = Chr(34) & "Nom de l'entrepreneur spécialisé" & Chr(34) & "?"
            filtESFixe = "ESFixe"
            ' Built-in filter names as they read in French.
            filtAllTAsks = "Toutes les tâches"
            filtAllRes = "Toutes les ressources"
            ' French in-progress filter name, written in lower case as one word.
            filtEnCours = "encours"
            filtAutoRapport = "AutoRapport de chantier"
            filtComparaison = "Comparaison"
            filtDA = "Dessins d'atelier"
            FiltDASection = "Dessins d'atelier par section"
            filtOctroiContrat = "Octroi de contrat"
            filtClient = "Client"
            filtDemandePaiement = "Demande de paiement"
            ' In this branch the technical-question filter name follows NomDIT.
            filtDIT = NomDIT
            filtResumConsultants = "Résumé consultants"
            ' The change-order filter name follows NomODC.
            filtODC = NomODC
            filtFournisseur = "Fournisseurs"
            filtPourcent = "Pourcentage"
            ' "Chaine" here, with no circumflex.
            filtChaine = "Chaine"
            filtVentilationClient = "Ventilation Client"
            filtPrepVentilation = "Préparation Ventilation"
            filtResTravail = "Ressources-Travail"
            filtResMateriel = "Ressources-Matériel"
            filtResForfait = "Ressources-Forfaitaires"
            ' Same text as strCoutVentile in this branch.
            filtResCoutVentile = "Coût ventilé"

            'Groupes
            tabDA = "Dessins d'atelier"
            TabDASection = "Dessins d'atelier Sections"
            tabOctroiContrat = "Octroi de contrat"
            tabClient = "Client"
            tabConsultants = "Consultants"
            ' The ampersand is kept as part of the table name, as in the English branch.
            tabcoût = "&Coût"
            tabDemandePaiement = "Demande de paiement"
            tabDessinsAteliers = "Dessins d'atelier"
            tabEntree = "Entrée"
            ' The technical-question table takes its name from NomDIT.
            tabDIT = NomDIT
            ' French specialised table name.
            tabES = "ES"
            tabFournisseurs = "Fournisseur"
            tabInsRapportChantier = "Inscrire rapport de chantier"
            tabPropriete = "Propriétés"
            tabRapportChantier = "Rapport de chantier"
            tabVentilationClient = "Ventilation Client"
            tabVerifierEcheancier = "Vérifier l'échéancier"
            tabComparerEcheancier = "Comparer deux échéanciers"
            ' The change-order table takes its name from NomODC.
            tabODC = NomODC
            tabPlanCourtTerme = "Planification court terme"
            ' Ends with a space, so an exact lookup must include that space.
            tabPreparerVentilation = "Préparer ventilation "
            tabPreparerGabarit = "Préparation de gabarits"
            tabDatesInvalides = "Dates Invalides"
            tabFacturesForfaitaires = "Factures forfaitaires"
            tabFacturesHoraires = "Factures horaires"
            tabFacturesUnitaires = "Factures unitaires"
            tabInscrireForfaitaires = "Inscrire coûts forfaitaires"
            tabInscrireHoraires = "Inscrire coûts horaires"
            tabInscrireUnitaires = "Inscrire coûts unitaires"
            tabResOctroye = "Ressources Octroyées"
            tabInscrireBudget = "Inscrire les coûts budgétaires"

            'Noms de groupes
            grES = "ES"
            ' French group names.
            grAucun = "Aucun groupe"
            grOctroiSC = "Octroi de contrat"
            grDemandePaiement = "Ventilation"
            grSectionDevis = "SectionDevis"
            ' French update group name.
            grMAJ = "MAJ"
            grRapportChantier = "Rapport de chantier"
            GrDASection = "Dessins d'atelier section"
            GrApprovisionnement = "Approvisonnement"
            ' Same text as grES in this branch.
            grResES = "ES"
            grPrepVentilation = "Prep ventilation"

            'Noms de champs
            NomPourcentAch = "Pourcentage achevé"
            ' French custom field display names.
            NomNouveauNo = "Nouveau numéro"
            NomEtatApprob = "État d'approbation"
            ' Written as one word, "NoDessin".
            NomNoDessin = "NoDessin"
            NomSectDevis = "Section Devis"
            NomTextVerification = "Texte Vérification"
            NomTextComparaison = "Texte Comparaison"
            NomComment = "Commentaires"
            NomCodeUni = "CodeUniformat"
            NomCodeComp = "Code Comparaison"
            NomCodeVerif = "Code Vérification"
            ' French resource field names.
            NomResNomST = "Nom du ST"
            NomResResponsable = "Personne ressource"
            NomResAdresse = "Adresse"
            NomResTel = "Téléphone"
            NomResCell = "Cellulaire"
            NomResMail = "Adresse courriel du S/T"
            NomResMontantSC = "Montant Budgétaire"
            ' French contract field names.
            NomCost1 = "Prix vendant"
            NomTotalAFacturer = "Montant total à facturer"
            NomMontantADate = "Montant exécuté à ce jour"
            NomMontantContrat = "Montant contrat"
            NomMontantSC = "Montant du sous-contrat"
            NomSansRetSucc = "Sans retarder successeur"
            ' French date field names.
            NomSoumisArch = "Soumis à l'architecte"
            NomDueArch = "À recevoir de l'architecte"
            NomRecuArch = "Reçu de l'architecte"
            NomRetourST = "Retour au S\T"
            NomLivrRequise = "Livraison requise"
            NomLivrPrevu = "Livraison prévue"
            NomDueST = "À recevoir du S/T"
            NomMargFab = "Marge de fabrication"
            NomDureFab = "Durée de fabrication"
            NomSCOctroye = "SC Octroyé"
            NomLivre = "Livré"
            ' French flag names.
            NomFlagChaine = "Chaine"
            NomFlagSurveiller = "À surveiller"
            NomNoItemPaie = "Item paiement"
            NomLumieres = "Lumières"
            NomTypeAct = "Type Activité"
            ' Holds the fixed letters DIT and does not change with NomDIT.
            NomLumDIT = "Lumières DIT"
            ' French earned-value field names.
            nomVA = "Valeur Acquise"
            nomVP = "Valeur Planifiée"
            nomIPE = "Indice de Performance"
            NomSCFinal = "Montant SC Octroyé"
            NomDatesInvalides = "Dates Invalides à vérifier"
            'Valeur des champs lumières
            LumCHoix(0) = "À transmettre"
            ' French light states. Each index keeps the same meaning as the English value at that
            ' index.
            LumCHoix(1) = "En retard"
            LumCHoix(2) = "Aviser"
            LumCHoix(3) = "En cours"
            LumCHoix(4) = "En fabrication"
            LumCHoix(5) = "Reçu"
            LumCHoix(6) = "Refusé"

            'Valeur du champs TYPE_ACTIVITE
            TypTask0 = "Construction"
            ' French task type values. Value 0 is the same text as in English.
            TypTask1 = "Préparation dessins atelier"
            TypTask2 = "Approbation dessin atelier"
            TypTask3 = "Fabrication livraison"
            TypTask4 = "Octroi sous-contrat"
            ' In this branch values 5 and 6 copy NomDIT and NomODC, so they follow the
            ' abbreviation settings as they stood when CreerMessage ran.
            TypTask5 = NomDIT
            TypTask6 = NomODC
            ' "Temporaire" in French and "Temp" in English.
            TypTask7 = "Temporaire"
            TypTask8 = "Sommaire préparation dessin atelier"
            TypTask9 = "Gestion"
            ' French drawing approval states. EtatOK holds the pending state.
            EtatRevise = "Révisé"
            EtatResoumet = "Resoumettre"
            EtatOK = "En Attente"
            EtatCorrige = "Révisé avec correction"
            ' Names of built-in Project items as they read in French.
            PjProjStatusdate = "Date d'état"
            pjProjCalendrier = "Calendrier du projet"
            pjProjToday = "Date du jour"
            pjProjMinutesParJour = "Minutes par jour"
            pjProjNiveauHierarchique = "Niveau hiérarchique"
    End Select
End Sub
    ''' <summary>
    ''' Builds the generic stakeholder list in gRessources, in the schedule language chosen in
    ''' General.ChoixLangue. That choice can differ from the host locale used by CreerMessage.
    ''' </summary>
    Sub CreerListeRessource()
        ' ReDim without Preserve discards any earlier list and leaves 76 slots, 0 to 75. Each
        ' branch stores exactly 75 entries at indices 1 to 75, so one more entry would go past the
        ' upper bound and throw IndexOutOfRangeException unless this size is raised.
        ReDim gRessources(75)

        ' One record is reused for every entry. Only the fields assigned before a store change, so
        ' Type and Groupe carry over to the following entries until they are set again.
        Dim Ress As ResOrg
        ' Counts the entries stored so far and also serves as the index for the next store. After
        ' the last store in either branch it equals 75.
        Dim i As Integer

        ' The counter is incremented before each store, so slot 0 is never filled and the first
        ' entry lands at index 1.
        i = 0
        ' Only 1033 and 1036 add entries. Any other value leaves i at 0 and every slot at its
        ' default.
        Select Case General.ChoixLangue
            ' English list. The names go into Nomfr even in this branch.
            Case 1033 'la version anglaise
                ' Type stays pjResourceTypeCost for every entry in both branches.
                Ress.Type = PjResourceTypes.pjResourceTypeCost
                ' Group EX is set once and covers the first two entries: "Laboratory
                ' underwriter's" at index 1 and "Municipality" at index 2.
                Ress.Groupe = "EX"
                Ress.Nomfr = "Laboratory underwriter's"
                ' NomEn is set empty once and never changed, so every entry carries an empty
                ' NomEn.
                Ress.NomEn = ""
                ' Entry 1. The entries after it keep group EX until Groupe changes.
                i = i + 1
                gRessources(i) = Ress
                ' Only the name changes here, so this entry at index 2 keeps group EX and the cost
                ' type from the entry before.
                Ress.Nomfr = "Municipality"
                i = i + 1
                gRessources(i) = Ress
                ' The group codes used here must match the English strGroupe values in
                ' CreerMessage: OW for the owner, CO for consultants, SC for subcontractors, SU
                ' for suppliers, CS for staff and EX for third parties.
                Ress.Groupe = "OW"
                ' Index 3, the owner, in group OW.
                Ress.Nomfr = "Owner"
                i = i + 1
                gRessources(i) = Ress
                ' Index 4, the only consultant entry, in group CO.
                Ress.Groupe = "CO"
                Ress.Nomfr = "Food Service Consultant"
                i = i + 1
                gRessources(i) = Ress
                ' Entries 5 to 58 are subcontractor trades and all inherit "SC".
                Ress.Groupe = "SC"
                ' Index 5, the first of 54 subcontractor trades. The French list has "Acier
                ' d'armature" at the same index.
                Ress.Nomfr = "Reinforcing steel"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Outdoor Facilities"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Furnishings"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Surveyor"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Asphalt and pavement"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Caulking"
                i = i + 1
                gRessources(i) = Ress
                ' Index 11. "Calorifugage" is the same word in both lists.
                Ress.Nomfr = "Calorifugage"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Ceramic"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "HVAC"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Toilet partition"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Formwork"
                i = i + 1
                gRessources(i) = Ress
                ' Index 16. The French list has "Contrôles ST" at index 16.
                Ress.Nomfr = "ST Controls"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Deforestation"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Electricity"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Bituminous coating"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Gym equipment"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Playground equipment"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Excavating -backfilling"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Aluminum windows and entrances"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Concrete Finishing"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Sod and plantations"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Geothermal"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Sprinkler"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Foam insulation"
                i = i + 1
                gRessources(i) = Ress
                ' Index 29. The store after this one repeats it without advancing i, so "Skylight"
                ' still lands at index 30.
                Ress.Nomfr = "Rigid insulation"
                i = i + 1
                gRessources(i) = Ress
                ' Stores the same record again at index 29. Because i is not advanced, the count
                ' stays at 29 and the slot gets the same value.
                gRessources(i) = Ress
                ' Index 30. The French list has "Lanterneau" at index 30.
                Ress.Nomfr = "Skylight"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Masonry"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Flag Pole"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fabricated Metals"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Metal facing"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Painting"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Scissor lift"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Plumbing"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Roll-up door"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Garage door"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Carpentry installation"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Finishing carpentry"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fireproof protection"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fiber cement coating"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Resilient flooring"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Steel structure"
                i = i + 1
                gRessources(i) = Ress
                ' Index 46. The French list has "Système intérieur" at index 46.
                Ress.Nomfr = "Gyproc"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Whiteboards"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Roofing"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Asbestos"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Cold room"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Wire mesh"
                i = i + 1
                gRessources(i) = Ress
                ' Index 52, "Demolition", paired with "Démolition" at index 52 in French.
                Ress.Nomfr = "Demolition"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Epoxy"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fire protection"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Refrigeration"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "PVC wallcovering"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Food service"
                i = i + 1
                gRessources(i) = Ress
                ' Index 58, the last subcontractor trade before the group switches to SU.
                Ress.Nomfr = "CoatRoom equipement"
                i = i + 1
                gRessources(i) = Ress
                ' Entries 59 to 74 are suppliers and inherit "SU".
                Ress.Groupe = "SU"
                ' Index 59, the first supplier. SU is the English supplier code assigned to
                ' strGroupeFournisseur.
                Ress.Nomfr = "Supplier of toilet accessories"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fire stop Supplier"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Concrete supplier"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Gross Carpenter Supplier"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "French drains supplier"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Supplier in interior signaling"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Supplier of woodworking finishing"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Supplier of wood doors"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Supplier Steel doors and frames"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Supplier of wooden joists"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Supplier protective corner walls"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Hardware Supplier"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Manhole Supplier"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Sand Supplier"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Suppliers stone dust"
                i = i + 1
                gRessources(i) = Ress
                ' Index 74, the last supplier.
                Ress.Nomfr = "Catch bassin Suppliers"
                i = i + 1
                gRessources(i) = Ress
                ' The last English entry, the buyer, goes into index 75, the upper bound of the
                ' array.
                Ress.Groupe = "CS"
                ' This sets the cost type again. It leaves Type unchanged, since Type was set to
                ' that value at the start of this branch and never altered.
                Ress.Type = PjResourceTypes.pjResourceTypeCost
                ' The buyer is in group CS here and in group PE in the French list, the two
                ' personnel codes.
                Ress.Nomfr = "Buyer"
                i = i + 1
                gRessources(i) = Ress

            ' French list, built in the same order with one entry per index as the English list,
            ' so both branches end at index 75.
            Case 1036 'la version française
                ' Sets Type to the cost type first, as in the English branch. The later Type
                ' assignments in this branch store the same value.
                Ress.Type = PjResourceTypes.pjResourceTypeCost
                ' Group EX covers the first two French entries, at index 1 and index 2.
                Ress.Groupe = "EX"
                ' Entry 1. The French names also go into Nomfr, and NomEn stays empty.
                Ress.Nomfr = "Laboratoire underwriter's"
                Ress.NomEn = ""
                i = i + 1
                gRessources(i) = Ress
                ' Index 2, keeping group EX.
                Ress.Nomfr = "Municipalité"
                i = i + 1
                gRessources(i) = Ress
                ' The group codes here must match the French strGroupe values: CL, CO, ES, FO, PE
                ' and EX.
                Ress.Groupe = "CL"
                ' Index 3, the client, in group CL, the French owner code assigned to
                ' strGroupeProprio.
                Ress.Type = PjResourceTypes.pjResourceTypeCost
                Ress.Nomfr = "Client"
                i = i + 1
                gRessources(i) = Ress
                ' Index 4, the consultant, in group CO as in the English list.
                Ress.Groupe = "CO"
                Ress.Type = PjResourceTypes.pjResourceTypeCost
                Ress.Nomfr = "Consultant Service Alimentaire"
                i = i + 1
                gRessources(i) = Ress
                ' Entries 5 to 58 are specialised trades and inherit "ES".
                Ress.Groupe = "ES"
                ' Index 5, paired with "Reinforcing steel" at index 5 of the English list.
                Ress.Nomfr = "Acier d'armature"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Aménagements extérieurs"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Ameublements"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Arpenteur"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Asphalte et trottoir"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Calfeutrage"
                i = i + 1
                gRessources(i) = Ress
                ' Index 11, the same word as in the English list.
                Ress.Nomfr = "Calorifugage"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Céramique"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Climatisation-Ventilation"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Cloison de toilettes"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Coffrages"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Contrôles ST"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Déboisement"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Electricité"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Enduit bitumineux"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Équipements de gymnases"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Équipements de jeux"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Excavation-remblais"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fenêtres et entrées d'aluminium"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Finition de béton"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Gazonnement et plantations"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Géothermie"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Gicleur"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Isolant giclée"
                i = i + 1
                gRessources(i) = Ress
                ' Index 29. There is no repeated store here, and both lists still place the next
                ' entry at index 30.
                Ress.Nomfr = "Isolation rigide"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Lanterneau"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Maçonnerie F & P"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Mât de drapeaux"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Métaux ouvrés"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Parement métallique"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Peinture"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Plate-forme élévatrice"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Plomberie"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Porte à enroulement"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Portes de garage"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Pose menuiserie brute"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Pose menuiserie de finition"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Ignifugation"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Revêtement fibro-ciment"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Revêtements souples"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Structure d'acier"
                i = i + 1
                gRessources(i) = Ress
                ' Index 46, paired with "Gyproc" in the English list.
                Ress.Nomfr = "Système intérieur"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Tableaux blancs"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Toiture"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Amiante"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Chambre froide"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Cloison grillagées"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Démolition"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Epoxy"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Protection incendie"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Réfrigération"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Revêtement mur PVC"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Service alimentaire"
                i = i + 1
                gRessources(i) = Ress
                ' Index 58, the last specialised trade before the group switches to FO.
                Ress.Nomfr = "Vestiaire"
                i = i + 1
                gRessources(i) = Ress
                ' Entries 59 to 74 are suppliers and inherit "FO".
                Ress.Groupe = "FO"
                ' FO is the French supplier code assigned to strGroupeFournisseur. The Type
                ' assignment repeats the cost type already in place.
                Ress.Type = PjResourceTypes.pjResourceTypeCost
                Ress.Nomfr = "Fournisseur accessoires de toilettes"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur coupe-feu"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur de béton"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur de menuiserie brute"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur drains français"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur en signalisation intérieure"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur menuiserie de finition"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur portes de bois"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur Portes et cadres en acier"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur poutrelles de bois"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur protecteur murs d'angles"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur quincaillerie"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur regard d'égout"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur sable"
                i = i + 1
                gRessources(i) = Ress
                Ress.Nomfr = "Fournisseur poussière de pierre"
                i = i + 1
                gRessources(i) = Ress
                ' Index 74, the last supplier, paired with "Catch bassin Suppliers" in the English
                ' list.
                Ress.Nomfr = "Fournisseur puisard"
                i = i + 1
                gRessources(i) = Ress
                ' The last French entry, the buyer, in group PE at index 75.
                Ress.Groupe = "PE"
                Ress.Type = PjResourceTypes.pjResourceTypeCost
                ' The buyer fills index 75, the upper bound set by ReDim gRessources(75).
                Ress.Nomfr = "Acheteur"
                i = i + 1
                gRessources(i) = Ress

        End Select

    End Sub

End Module
