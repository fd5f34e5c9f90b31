' Sets up the custom task fields the add-in relies on in a Microsoft Project project, then gives
' them value lists, graphical indicators and formulas. For each logical field, a numeric custom
' document property holds the field constant in use. When the property exists, that constant is
' reused; otherwise TrouverChampLibre picks a field starting from a My.Settings constant, the
' constant is stored, and the field is renamed with a Langues text. Each constant and its resolved
' field name go into module-level variables, and the later formulas refer to those names in
' brackets. This means the whole lookup part must run before any formula is built.
Imports Microsoft.Office
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Imports Microsoft.Office.Interop.MSProject

Partial Module SubInitialisation
    ''' <summary>
    ''' Runs once per project. Calling it again on the same project reuses the constants stored in
    ''' its document properties, so the same physical fields keep their roles across sessions.
    ''' </summary>
    Public Sub InitialiserChamps(pj As Project)
        Dim MsgBoxPerso As frmMsgBox = New frmMsgBox
        ' This collection serves two purposes: it is read to recover field constants from earlier
        ' runs and written to record newly chosen ones.
        Dim ppj As DocumentProperties = pj.CustomDocumentProperties
        'Section Identification
        'supprimer colonnes ajoutées par Microsoft a la creation d'un nouveau projet
        If ExistePropriete(pj, "Nom du sous-traitant") Then
            ' The stored value is used as a field constant, and that custom field is deleted. The
            ' property itself is left in place.
            MsApp.CustomFieldDelete(ppj("Nom du sous-traitant").Value)
        End If
        If ExistePropriete(pj, "CodeUniformat") Then
            ' The reuse branch takes the stored number as is and does not rename the field. A name
            ' the user changed in Project therefore survives a later run.
            CodeUniformatID = ppj("CodeUniformat").Value
        Else
            ' The new-field branch picks a constant, records it as a number property with
            ' LinkToContent False, and renames the field. Every block below follows this same
            ' three-step pattern with its own setting and Langues name.
            CodeUniformatID = TrouverChampLibre(My.Settings.CodeUniformat)
            ppj.Add("CodeUniformat", False, Core.MsoDocProperties.msoPropertyTypeNumber, CodeUniformatID)
            MsApp.CustomFieldRename(CodeUniformatID, Langues.NomCodeUni)
        End If
        ' Later formulas need the field's display name, not its constant, so this name is resolved
        ' here. That happens after any rename, so it holds the current name.
        CodeUniformat = MsApp.FieldConstantToFieldName(CodeUniformatID)

        If ExistePropriete(pj, "MontantContrat") Then
            MontantContratID = ppj("MontantContrat").Value
        Else
            MontantContratID = TrouverChampLibre(My.Settings.MontantContrat)
            ppj.Add("MontantContrat", False, Core.MsoDocProperties.msoPropertyTypeNumber, MontantContratID)
            MsApp.CustomFieldRename(MontantContratID, Langues.NomMontantContrat)
        End If
        MontantContrat = MsApp.FieldConstantToFieldName(MontantContratID)
        If ExistePropriete(pj, "MontantSC") Then
            MontantSCID = ppj("MontantSC").Value
        Else
            MontantSCID = TrouverChampLibre(My.Settings.MontantSC)
            ppj.Add("MontantSC", False, Core.MsoDocProperties.msoPropertyTypeNumber, MontantSCID)
            MsApp.CustomFieldRename(MontantSCID, Langues.NomMontantSC)
        End If
        MontantSC = MsApp.FieldConstantToFieldName(MontantSCID)
        If ExistePropriete(pj, "DessinRequis") Then
            DessinRequisID = ppj("DessinRequis").Value
        Else
            DessinRequisID = TrouverChampLibre(My.Settings.DessinRequis)
            ppj.Add("DessinRequis", False, Core.MsoDocProperties.msoPropertyTypeNumber, DessinRequisID)
            MsApp.CustomFieldRename(DessinRequisID, Langues.NomDueST)
        End If
        DessinRequis = MsApp.FieldConstantToFieldName(DessinRequisID)
        If ExistePropriete(pj, "Chaine") Then
            ChaineID = ppj("Chaine").Value
        Else
            ChaineID = TrouverChampLibre(My.Settings.Chaine)
            ppj.Add("Chaine", False, Core.MsoDocProperties.msoPropertyTypeNumber, ChaineID)
            MsApp.CustomFieldRename(ChaineID, Langues.NomFlagChaine)
        End If
        Chaine = MsApp.FieldConstantToFieldName(ChaineID)
        If ExistePropriete(pj, "TexteVer") Then
            TexteVerID = ppj("TexteVer").Value
        Else
            TexteVerID = TrouverChampLibre(My.Settings.TexteVer)
            ppj.Add("TexteVer", False, Core.MsoDocProperties.msoPropertyTypeNumber, TexteVerID)
            MsApp.CustomFieldRename(TexteVerID, Langues.NomTextVerification)
        End If
        TexteVer = MsApp.FieldConstantToFieldName(TexteVerID)
        If ExistePropriete(pj, "TexteComp") Then
            TexteCompID = ppj("TexteComp").Value
        Else
            TexteCompID = TrouverChampLibre(My.Settings.TexteComp)
            ppj.Add("TexteComp", False, Core.MsoDocProperties.msoPropertyTypeNumber, TexteCompID)
            MsApp.CustomFieldRename(TexteCompID, Langues.NomTextComparaison)
        End If
        TexteComp = MsApp.FieldConstantToFieldName(TexteCompID)
        If ExistePropriete(pj, "TexteDatesInv") Then
            TexteDatesInvID = ppj("TexteDatesInv").Value
            ' Only on reuse is the old formula cleared. A new one is built and set for this field
            ' near the end of the method.
            MsApp.CustomFieldSetFormula(TexteDatesInvID, Formula:="")
        Else
            TexteDatesInvID = TrouverChampLibre(My.Settings.TexteDatesInv)
            ppj.Add("TexteDatesInv", False, Core.MsoDocProperties.msoPropertyTypeNumber, TexteDatesInvID)
            MsApp.CustomFieldRename(TexteDatesInvID, Langues.NomDatesInvalides)
        End If
        TexteDatesInv = MsApp.FieldConstantToFieldName(TexteDatesInvID)
        If ExistePropriete(pj, "MargeFab") Then
            MargeFabID = ppj("MargeFab").Value
        Else
            MargeFabID = TrouverChampLibre(My.Settings.MargeFab)
            ppj.Add("MargeFab", False, Core.MsoDocProperties.msoPropertyTypeNumber, MargeFabID)
            MsApp.CustomFieldRename(MargeFabID, Langues.NomMargFab)
        End If
        MargeFab = MsApp.FieldConstantToFieldName(MargeFabID)
        If ExistePropriete(pj, "PourcentageAch") Then
            PourcentageAchID = ppj("PourcentageAch").Value
        Else
            PourcentageAchID = TrouverChampLibre(My.Settings.PourcentageAch)
            ppj.Add("PourcentageAch", False, Core.MsoDocProperties.msoPropertyTypeNumber, PourcentageAchID)
            MsApp.CustomFieldRename(PourcentageAchID, Langues.NomPourcentAch)
        End If
        PourcentageAch = MsApp.FieldConstantToFieldName(PourcentageAchID)

        If ExistePropriete(pj, "NouvNo") Then
            NouvNoID = ppj("NouvNo").Value
        Else
            NouvNoID = TrouverChampLibre(My.Settings.NouvNo)
            ppj.Add("NouvNo", False, Core.MsoDocProperties.msoPropertyTypeNumber, NouvNoID)
            MsApp.CustomFieldRename(NouvNoID, Langues.NomNouveauNo)
        End If
        NouvNo = MsApp.FieldConstantToFieldName(NouvNoID)

        If ExistePropriete(pj, "EtatDessin") Then
            EtatDessinID = ppj("EtatDessin").Value
        Else
            EtatDessinID = TrouverChampLibre(My.Settings.EtatDessin)
            ppj.Add("EtatDessin", False, Core.MsoDocProperties.msoPropertyTypeNumber, EtatDessinID)
            MsApp.CustomFieldRename(EtatDessinID, Langues.NomEtatApprob)
        End If
        EtatDessin = MsApp.FieldConstantToFieldName(EtatDessinID)

        If ExistePropriete(pj, "NoDessin") Then
            NoDessinID = ppj("NoDessin").Value
        Else
            NoDessinID = TrouverChampLibre(My.Settings.NoDessin)
            ppj.Add("NoDessin", False, Core.MsoDocProperties.msoPropertyTypeNumber, NoDessinID)
            MsApp.CustomFieldRename(NoDessinID, Langues.NomNoDessin)
        End If
        NoDessin = MsApp.FieldConstantToFieldName(NoDessinID)
        If ExistePropriete(pj, "SectionDevis") Then
            SectionDevisID = ppj("SectionDevis").Value
        Else
            SectionDevisID = TrouverChampLibre(My.Settings.SectionDevis)
            ppj.Add("SectionDevis", False, Core.MsoDocProperties.msoPropertyTypeNumber, SectionDevisID)
            MsApp.CustomFieldRename(SectionDevisID, Langues.NomSectDevis)
        End If
        SectionDevis = MsApp.FieldConstantToFieldName(SectionDevisID)

        If ExistePropriete(pj, "CodeComp") Then
            CodeCompID = ppj("CodeComp").Value
        Else
            CodeCompID = TrouverChampLibre(My.Settings.CodeComp)
            ppj.Add("CodeComp", False, Core.MsoDocProperties.msoPropertyTypeNumber, CodeCompID)
            MsApp.CustomFieldRename(CodeCompID, Langues.NomCodeComp)
        End If
        CodeComp = MsApp.FieldConstantToFieldName(CodeCompID)

        If ExistePropriete(pj, "CodeVer") Then
            CodeVerID = ppj("CodeVer").Value
        Else
            CodeVerID = TrouverChampLibre(My.Settings.CodeVer)
            ppj.Add("CodeVer", False, Core.MsoDocProperties.msoPropertyTypeNumber, CodeVerID)
            MsApp.CustomFieldRename(CodeVerID, Langues.NomCodeVerif)
        End If
        CodeVer = MsApp.FieldConstantToFieldName(CodeVerID)

        If ExistePropriete(pj, "Commentaires") Then
            CommentairesID = ppj("Commentaires").Value
        Else
            CommentairesID = TrouverChampLibre(My.Settings.Commentaires)
            ppj.Add("Commentaires", False, Core.MsoDocProperties.msoPropertyTypeNumber, CommentairesID)
            MsApp.CustomFieldRename(CommentairesID, Langues.NomComment)
        End If
        Commentaires = MsApp.FieldConstantToFieldName(CommentairesID)

        If ExistePropriete(pj, "NomST") Then
            NomSTID = ppj("NomST").Value
        Else
            NomSTID = TrouverChampLibre(My.Settings.NomST)
            ppj.Add("NomST", False, Core.MsoDocProperties.msoPropertyTypeNumber, NomSTID)
            MsApp.CustomFieldRename(NomSTID, Langues.NomResNomST)
        End If
        NomST = MsApp.FieldConstantToFieldName(NomSTID)

        If ExistePropriete(pj, "ContactST") Then
            ContactSTID = ppj("ContactST").Value
        Else
            ContactSTID = TrouverChampLibre(My.Settings.ContactST)
            ppj.Add("ContactST", False, Core.MsoDocProperties.msoPropertyTypeNumber, ContactSTID)
            MsApp.CustomFieldRename(ContactSTID, Langues.NomResResponsable)
        End If
        ContactST = MsApp.FieldConstantToFieldName(ContactSTID)

        If ExistePropriete(pj, "AdresseST") Then
            AdresseSTID = ppj("AdresseST").Value
        Else
            AdresseSTID = TrouverChampLibre(My.Settings.AdresseST)
            ppj.Add("AdresseST", False, Core.MsoDocProperties.msoPropertyTypeNumber, AdresseSTID)
            MsApp.CustomFieldRename(AdresseSTID, Langues.NomResAdresse)
        End If
        AdresseST = MsApp.FieldConstantToFieldName(AdresseSTID)

        If ExistePropriete(pj, "TelST") Then
            TelSTID = ppj("TelST").Value
        Else
            TelSTID = TrouverChampLibre(My.Settings.TelST)
            ppj.Add("TelST", False, Core.MsoDocProperties.msoPropertyTypeNumber, TelSTID)
            MsApp.CustomFieldRename(TelSTID, Langues.NomResTel)
        End If
        TelST = MsApp.FieldConstantToFieldName(TelSTID)

        If ExistePropriete(pj, "CelST") Then
            CelSTID = ppj("CelST").Value
        Else
            CelSTID = TrouverChampLibre(My.Settings.CelST)
            ppj.Add("CelST", False, Core.MsoDocProperties.msoPropertyTypeNumber, CelSTID)
            MsApp.CustomFieldRename(CelSTID, Langues.NomResCell)
        End If
        CelST = MsApp.FieldConstantToFieldName(CelSTID)

        If ExistePropriete(pj, "MailST") Then
            MailSTID = ppj("MailST").Value
        Else
            MailSTID = TrouverChampLibre(My.Settings.MailST)
            ppj.Add("MailST", False, Core.MsoDocProperties.msoPropertyTypeNumber, MailSTID)
            MsApp.CustomFieldRename(MailSTID, Langues.NomResMail)
        End If
        MailST = MsApp.FieldConstantToFieldName(MailSTID)
        'Section suivi des soumissions
        If ExistePropriete(pj, "TotalFact") Then
            TotalFactID = ppj("TotalFact").Value
        Else
            TotalFactID = TrouverChampLibre(My.Settings.TotalFact)
            ppj.Add("TotalFact", False, Core.MsoDocProperties.msoPropertyTypeNumber, TotalFactID)
            MsApp.CustomFieldRename(TotalFactID, Langues.NomTotalAFacturer)
        End If
        TotalFact = MsApp.FieldConstantToFieldName(TotalFactID)
        If ExistePropriete(pj, "TotalExec") Then
            TotalExecID = ppj("TotalExec").Value
        Else
            TotalExecID = TrouverChampLibre(My.Settings.TotalExec)
            ppj.Add("TotalExec", False, Core.MsoDocProperties.msoPropertyTypeNumber, TotalExecID)
            MsApp.CustomFieldRename(TotalExecID, Langues.NomMontantADate)
        End If
        TotalExec = MsApp.FieldConstantToFieldName(TotalExecID)

        If ExistePropriete(pj, "SansRetard") Then
            SansRetardID = ppj("SansRetard").Value
        Else
            SansRetardID = TrouverChampLibre(My.Settings.SansRetard)
            ppj.Add("SansRetard", False, Core.MsoDocProperties.msoPropertyTypeNumber, SansRetardID)
            MsApp.CustomFieldRename(SansRetardID, Langues.NomSansRetSucc)
        End If
        SansRetard = MsApp.FieldConstantToFieldName(SansRetardID)
        'section table Verification
        If ExistePropriete(pj, "SoumisArch") Then
            SoumisArchID = ppj("SoumisArch").Value
        Else
            SoumisArchID = TrouverChampLibre(My.Settings.SoumisArch)
            ppj.Add("SoumisArch", False, Core.MsoDocProperties.msoPropertyTypeNumber, SoumisArchID)
            MsApp.CustomFieldRename(SoumisArchID, Langues.NomSoumisArch)
        End If
        SoumisArch = MsApp.FieldConstantToFieldName(SoumisArchID)

        If ExistePropriete(pj, "ARecevoirArch") Then
            ARecevoirARchID = ppj("ARecevoirArch").Value
        Else
            ARecevoirARchID = TrouverChampLibre(My.Settings.ARecevoirARch)
            ppj.Add("ARecevoirArch", False, Core.MsoDocProperties.msoPropertyTypeNumber, ARecevoirARchID)
            MsApp.CustomFieldRename(ARecevoirARchID, Langues.NomDueArch)
        End If
        ARecevoirARch = MsApp.FieldConstantToFieldName(ARecevoirARchID)

        If ExistePropriete(pj, "RecuArch") Then
            RecuArchID = ppj("RecuArch").Value
        Else
            RecuArchID = TrouverChampLibre(My.Settings.RecuArch)
            ppj.Add("RecuArch", False, Core.MsoDocProperties.msoPropertyTypeNumber, RecuArchID)
            MsApp.CustomFieldRename(RecuArchID, Langues.NomRecuArch)
        End If
        RecuArch = MsApp.FieldConstantToFieldName(RecuArchID)

        If ExistePropriete(pj, "RetourST") Then
            RetourSTID = ppj("RetourST").Value
        Else
            RetourSTID = TrouverChampLibre(My.Settings.RetourST)
            ppj.Add("RetourST", False, Core.MsoDocProperties.msoPropertyTypeNumber, RetourSTID)
            MsApp.CustomFieldRename(RetourSTID, Langues.NomRetourST)
        End If
        RetourST = MsApp.FieldConstantToFieldName(RetourSTID)
        'section suivi livraisons
        If ExistePropriete(pj, "LivRequise") Then
            LivRequiseID = ppj("LivRequise").Value
        Else
            LivRequiseID = TrouverChampLibre(My.Settings.LivRequise)
            ppj.Add("LivRequise", False, Core.MsoDocProperties.msoPropertyTypeNumber, LivRequiseID)
            MsApp.CustomFieldRename(LivRequiseID, Langues.NomLivrRequise)
        End If
        LivRequise = MsApp.FieldConstantToFieldName(LivRequiseID)
        If ExistePropriete(pj, "LivPrev") Then
            LivPrevID = ppj("LivPrev").Value
        Else
            LivPrevID = TrouverChampLibre(My.Settings.LivPrev)
            ppj.Add("LivPrev", False, Core.MsoDocProperties.msoPropertyTypeNumber, LivPrevID)
            MsApp.CustomFieldRename(LivPrevID, Langues.NomLivrPrevu)
        End If
        LivPrev = MsApp.FieldConstantToFieldName(LivPrevID)
        If ExistePropriete(pj, "SCDonne") Then
            SCDonneID = ppj("SCDonne").Value
        Else
            SCDonneID = TrouverChampLibre(My.Settings.SCDonne)
            ppj.Add("SCDonne", False, Core.MsoDocProperties.msoPropertyTypeNumber, SCDonneID)
            MsApp.CustomFieldRename(SCDonneID, Langues.NomSCOctroye)
        End If
        SCDonne = MsApp.FieldConstantToFieldName(SCDonneID)
        If ExistePropriete(pj, "Livre") Then
            LivreID = ppj("Livre").Value
            ' The formula is cleared when the field already exists, and this method sets no new
            ' formula for it.
            MsApp.CustomFieldSetFormula(LivreID, Formula:="")
        Else
            LivreID = TrouverChampLibre(My.Settings.LIvre)
            ppj.Add("Livre", False, Core.MsoDocProperties.msoPropertyTypeNumber, LivreID)
            MsApp.CustomFieldRename(LivreID, Langues.NomLivre)

        End If
        Livre = MsApp.FieldConstantToFieldName(LivreID)
        'Section resume session
        If ExistePropriete(pj, "Surveiller") Then
            SurveillerID = ppj("Surveiller").Value
        Else
            SurveillerID = TrouverChampLibre(My.Settings.Surveiller)
            ppj.Add("Surveiller", False, Core.MsoDocProperties.msoPropertyTypeNumber, SurveillerID)
            MsApp.CustomFieldRename(SurveillerID, Langues.NomFlagSurveiller)
        End If
        Surveiller = MsApp.FieldConstantToFieldName(SurveillerID)
        'Section planification
        If ExistePropriete(pj, "ItemPaie") Then
            NoItemPaieID = ppj("ItemPaie").Value
        Else
            NoItemPaieID = TrouverChampLibre(My.Settings.NoItemPaie)
            ppj.Add("ItemPaie", False, Core.MsoDocProperties.msoPropertyTypeNumber, NoItemPaieID)
            MsApp.CustomFieldRename(NoItemPaieID, Langues.NomNoItemPaie)
        End If
        NoItemPaie = MsApp.FieldConstantToFieldName(NoItemPaieID)
        If ExistePropriete(pj, "Lumieres") Then
            LumieresID = ppj("Lumieres").Value
        Else
            LumieresID = TrouverChampLibre(My.Settings.Lumieres)
            ppj.Add("Lumieres", False, Core.MsoDocProperties.msoPropertyTypeNumber, LumieresID)
            MsApp.CustomFieldRename(LumieresID, Langues.NomLumieres)
        End If
        Lumieres = MsApp.FieldConstantToFieldName(LumieresID)
        If ExistePropriete(pj, "TypeAct") Then
            TypeActID = ppj("TypeAct").Value
        Else
            TypeActID = TrouverChampLibre(My.Settings.TypeAct)
            ppj.Add("TypeAct", False, Core.MsoDocProperties.msoPropertyTypeNumber, TypeActID)
            MsApp.CustomFieldRename(TypeActID, Langues.NomTypeAct)
        End If
        TypeAct = MsApp.FieldConstantToFieldName(TypeActID)
        If ExistePropriete(pj, "LumDIT") Then
            LumDITID = ppj("LumDIT").Value
        Else
            LumDITID = TrouverChampLibre(My.Settings.LumDIT)
            ppj.Add("LumDIT", False, Core.MsoDocProperties.msoPropertyTypeNumber, LumDITID)
            MsApp.CustomFieldRename(LumDITID, Langues.NomLumDIT)
        End If
        LumDIT = MsApp.FieldConstantToFieldName(LumDITID)
        If ExistePropriete(pj, "DureeFab") Then
            DureeFabID = ppj("DureeFab").Value
        Else
            DureeFabID = TrouverChampLibre(My.Settings.DureeFab)
            ppj.Add("DureeFab", False, Core.MsoDocProperties.msoPropertyTypeNumber, DureeFabID)
            MsApp.CustomFieldRename(DureeFabID, Langues.NomDureFab)
        End If
        DureeFab = MsApp.FieldConstantToFieldName(DureeFabID)

        If ExistePropriete(pj, "VA") Then
            ' This removes the stored VA property. No VA property is added back here.
            ppj.Item("VA").Delete()
        End If

        If ExistePropriete(pj, "VP") Then
            VPID = ppj("VP").Value
        Else
            VPID = TrouverChampLibre(My.Settings.VP)
            ppj.Add("VP", False, Core.MsoDocProperties.msoPropertyTypeNumber, VPID)
            MsApp.CustomFieldRename(VPID, Langues.nomVP)
        End If
        VP = MsApp.FieldConstantToFieldName(VPID)
        If ExistePropriete(pj, "IPE") Then
            IPEID = ppj("IPE").Value
        Else
            IPEID = TrouverChampLibre(My.Settings.IPE)
            ppj.Add("IPE", False, Core.MsoDocProperties.msoPropertyTypeNumber, IPEID)
            MsApp.CustomFieldRename(IPEID, Langues.nomIPE)
        End If
        IPE = MsApp.FieldConstantToFieldName(IPEID)

        If ExistePropriete(pj, "ResMontantSC") Then
            ' The property was just deleted, so the check below is always false. A free field is
            ' looked up and a new ResMontantSC property added on every call.
            ppj.Item("ResMontantSC").Delete()
        End If

        If ExistePropriete(pj, "ResMontantSC") Then
            ResMontantSCID = ppj("ResMontantSC").Value
        Else
            ResMontantSCID = TrouverChampLibre(My.Settings.ResMontantSC)
            ppj.Add("ResMontantSC", False, Core.MsoDocProperties.msoPropertyTypeNumber, ResMontantSCID)
            MsApp.CustomFieldRename(ResMontantSCID, Langues.NomResMontantSC)
        End If
        ' The field becomes a plain field (no value list or formula) whose summary rows show the
        ' sum of their subtasks.
        MsApp.CustomFieldPropertiesEx(ResMontantSCID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeNone, PjSummaryCalc.pjCalcRollupSum, _
                    False, Type.Missing, False)
        ResMontantSC = MsApp.FieldConstantToFieldName(ResMontantSCID)

        ' This clears the custom name of the field at the My.Settings.SCFinal constant before the
        ' stored property is dropped and a field is looked up again from that same constant.
        MsApp.CustomFieldRename(My.Settings.SCFinal, "")

        If ExistePropriete(pj, "SCFinal") Then
            ' As with ResMontantSC, deleting first makes the Else branch run every time.
            ppj.Item("SCFinal").Delete()
        End If

        If ExistePropriete(pj, "SCFinal") Then
            SCFinalID = ppj("SCFinal").Value
        Else
            SCFinalID = TrouverChampLibre(My.Settings.SCFinal)
            ppj.Add("SCFinal", False, Core.MsoDocProperties.msoPropertyTypeNumber, SCFinalID)
            MsApp.CustomFieldRename(SCFinalID, Langues.NomSCFinal)
        End If
        SCFinal = MsApp.FieldConstantToFieldName(SCFinalID)

        With MsApp
            ' From here until the On Error Resume Next below, any error jumps to MauvaisFormat,
            ' which shows a message and leaves the method. Errors in the lookup part above have no
            ' handler here and go to the caller.
            On Error GoTo MauvaisFormat

            'Section TypeAct
            .CustomFieldPropertiesEx(TypeActID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeValueList, PjSummaryCalc.pjCalcNone, False, Type.Missing, False)
            ' The loop starts after the entries the list already holds, so a rerun adds only the
            ' missing tail. For example, with 3 existing entries, cpt starts at 4 and adds the
            ' codes "3" to "6", then "1000" and "9". The existing entries are assumed to be the
            ' first ones, in this order.
            Dim cpt As Int64 = ValueListCount(TypeActID) + 1
            While cpt <= 9
                Select Case cpt
                    Case 1
                        .CustomFieldValueListAdd(TypeActID, "0", Langues.TypTask0)
                    Case 2
                        .CustomFieldValueListAdd(TypeActID, "1", Langues.TypTask1)
                    Case 3
                        .CustomFieldValueListAdd(TypeActID, "2", Langues.TypTask2)
                    Case 4
                        .CustomFieldValueListAdd(TypeActID, "3", Langues.TypTask3)
                    Case 5
                        .CustomFieldValueListAdd(TypeActID, "4", Langues.TypTask4)
                    Case 6
                        .CustomFieldValueListAdd(TypeActID, "5", Langues.TypTask5)
                    Case 7
                        .CustomFieldValueListAdd(TypeActID, "6", Langues.TypTask6)
                    Case 8
                        .CustomFieldValueListAdd(TypeActID, "1000", Langues.TypTask7)
                    Case 9
                        .CustomFieldValueListAdd(TypeActID, "9", Langues.TypTask9)
                End Select
                cpt += 1
            End While
            ' This restricts the list to its entries and sets "0" as the default. The last
            ' argument casts -1 to PjListOrder rather than naming a member.
            .CustomFieldValueList(TypeActID, True, "0", False, Type.Missing, Type.Missing, CType(-1, Microsoft.Office.Interop.MSProject.PjListOrder))
            'Section Feux des lumières
            .CustomFieldIndicators(LumieresID, False, Type.Missing, True)
            ' This makes the lights field a value-list field. The True argument differs from the
            ' TypeAct call above.
            .CustomFieldPropertiesEx(LumieresID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeValueList, PjSummaryCalc.pjCalcNone, True, Type.Missing, False)

            ' From here to the end of the With block, every failing call is skipped silently.
            ' Duplicate list entries or indicators from an earlier run therefore do not stop the
            ' method, and MauvaisFormat can no longer be reached.
            On Error Resume Next
            For cpt = 0 To 6
                ' Codes 0 to 6 get the matching Langues.LumCHoix texts. The indicators below use
                ' the same codes as strings.
                .CustomFieldValueListAdd(LumieresID, cpt, Langues.LumCHoix(cpt))
            Next
            ' Each indicator tests equality with one code on non-summary rows, with the last
            ' argument ordering the tests from 1 to 7. Code 0 shows a clock, 1 to 3 red, yellow
            ' and green spheres, 4 a check mark, 5 a pushpin and 6 a delete mark.
            .CustomFieldIndicatorAdd(LumieresID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, "0", Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorClock, Microsoft.Office.Interop.MSProject.PjCriteriaList.pjCriteriaNonSummary, 1)
            .CustomFieldIndicatorAdd(LumieresID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, "1", Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorSphereRed, Microsoft.Office.Interop.MSProject.PjCriteriaList.pjCriteriaNonSummary, 2)

            .CustomFieldIndicatorAdd(LumieresID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, "2", Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorSphereYellow, Microsoft.Office.Interop.MSProject.PjCriteriaList.pjCriteriaNonSummary, 3)

            .CustomFieldIndicatorAdd(LumieresID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, "3", Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorSphereGreen, Microsoft.Office.Interop.MSProject.PjCriteriaList.pjCriteriaNonSummary, 4)

            .CustomFieldIndicatorAdd(LumieresID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, "4", Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorCheckMark, Microsoft.Office.Interop.MSProject.PjCriteriaList.pjCriteriaNonSummary, 5)
            .CustomFieldIndicatorAdd(LumieresID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, "5", Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorPushPin, Microsoft.Office.Interop.MSProject.PjCriteriaList.pjCriteriaNonSummary, 6)
            .CustomFieldIndicatorAdd(LumieresID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, "6", Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorDeleteMark, Microsoft.Office.Interop.MSProject.PjCriteriaList.pjCriteriaNonSummary, 7)
            'Section LumDIT
            .CustomFieldPropertiesEx(LumDITID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeFormula, PjSummaryCalc.pjCalcNone, True, Type.Missing, False)
            ' Built formula: IIf(ActualFinish>100000, IIf(today<Finish, IIf(today < Finish minus 5
            ' times the per-day minutes value, 0, 1), 2), 3). A row with an actual finish at or
            ' below 100000 gets 3. Otherwise it gets 2 once today reaches Finish, 1 inside the
            ' last five-day window, and 0 before it. Field names come from
            ' FieldConstantToFieldName, and project fields and separators come from Langues.
            Dim str As String = "IIf([" & .FieldConstantToFieldName(PjField.pjTaskActualFinish) & "]>100000" & Langues.Sep & "IIf(" & _
                "[" & Langues.pjProjToday & "]<[" & .FieldConstantToFieldName(PjField.pjTaskFinish) & "]" & Langues.Sep & _
                "IIf([" & Langues.pjProjToday & "]<ProjDateSub([" & .FieldConstantToFieldName(PjField.pjTaskFinish) & "]" & _
                Langues.Sep & "5*str([" & Langues.pjProjMinutesParJour & "])" & Langues.Sep & _
                "[" & Langues.pjProjCalendrier & "] )" & Langues.Sep & "0" & Langues.Sep & "1)" & Langues.Sep & "2)" & Langues.Sep & _
                "3)"

            ' The formula is set after the attribute is switched to formula on the line above.
            .CustomFieldSetFormula(LumDITID, Formula:=str)

            .CustomFieldIndicators(LumDITID, False, Type.Missing, True)

            ' The four results map to indicators: 0 green, 1 yellow, 2 red, 3 check mark. These
            ' colours are in the reverse order of the lights field, where 1 is red.
            .CustomFieldIndicatorAdd(LumDITID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, "0", _
                            Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorSphereGreen, Microsoft.Office.Interop. _
                            MSProject.PjCriteriaList.pjCriteriaNonSummary)
            .CustomFieldIndicatorAdd(LumDITID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, "1", _
                            Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorSphereYellow, Microsoft.Office.Interop. _
                            MSProject.PjCriteriaList.pjCriteriaNonSummary)
            .CustomFieldIndicatorAdd(LumDITID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, "2", _
                Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorSphereRed, Microsoft.Office.Interop. _
                MSProject.PjCriteriaList.pjCriteriaNonSummary)
            .CustomFieldIndicatorAdd(LumDITID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, "3", _
                Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorCheckMark, Microsoft.Office.Interop.MSProject. _
                PjCriteriaList.pjCriteriaNonSummary)

            ' These four status texts are appended without codes before the field becomes a value
            ' list. On a rerun they run under Resume Next, so a failing add is skipped.
            .CustomFieldValueListAdd(EtatDessinID, Langues.EtatRevise)
            .CustomFieldValueListAdd(EtatDessinID, Langues.EtatResoumet)
            .CustomFieldValueListAdd(EtatDessinID, Langues.EtatOK)
            .CustomFieldValueListAdd(EtatDessinID, Langues.EtatCorrige)
            .CustomFieldPropertiesEx(EtatDessinID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeValueList, PjSummaryCalc.pjCalcNone, False, Type.Missing, False)

            ' PrixVendantID is not assigned in this method. The field is renamed with
            ' Langues.NomCost1 and its summary rows show the smallest subtask value.
            .CustomFieldRename(PrixVendantID, Langues.NomCost1)
            .CustomFieldPropertiesEx(PrixVendantID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeFormula, PjSummaryCalc.pjCalcRollupMin, False, Type.Missing, False)
            ' The formula multiplies task cost by one fixed factor, 1 plus the relative difference
            ' between two literal amounts. The factor is the same for every task.
            Dim CoutReel As String = "[" & .FieldConstantToFieldName(PjField.pjTaskCost) & "]*(1+" & "(3620000-3469307.75)/3469307.75" & ")"
            .CustomFieldSetFormula(PrixVendantID, CoutReel)

            .CustomFieldPropertiesEx(TotalExecID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeFormula, PjSummaryCalc.pjCalcFormula, False, Type.Missing, False)
            ' PourcentageAch holds text such as "45.00%" produced by its own formula below.
            ' Left(..., Len-1) drops the last character, and the number is divided by 100. For
            ' example, with TotalFact 2000 and "45.00%", the result is 2000 * 45 / 100 = 900. An
            ' empty PourcentageAch (task cost 0) makes CDbl fail in Project.
            str = "[" & TotalFact & "]*CDbl(Left([" & PourcentageAch & "]" & Langues.Sep & "Len([" & PourcentageAch & "])-1))/100"
            .CustomFieldSetFormula(TotalExecID, str)

            .CustomFieldPropertiesEx(SansRetardID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeFormula, PjSummaryCalc.pjCalcNone, False, Type.Missing, False)
            ' This adds the task's free slack to its early finish on the project calendar named in
            ' Langues.pjProjCalendrier.
            str = "ProjDateAdd([" & .FieldConstantToFieldName(PjField.pjTaskEarlyFinish) & "]" & Langues.Sep & "[" & .FieldConstantToFieldName(PjField.pjTaskFreeSlack) & "]" & Langues.Sep & "[" & Langues.pjProjCalendrier & "])"
            .CustomFieldSetFormula(SansRetardID, str)

            .CustomFieldPropertiesEx(SCDonneID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeFormula, PjSummaryCalc.pjCalcNone, False, Type.Missing, Type.Missing)
            ' The field shows Langues.strNon when ActualFinish is above 75000, and Langues.strOui
            ' otherwise.
            str = "IIf([" & .FieldConstantToFieldName(PjField.pjTaskActualFinish) & "]>75000" & Langues.Sep & Langues.strNon & Langues.Sep & Langues.strOui & ")"
            .CustomFieldSetFormula(SCDonneID, str)

            ' The field stays plain, but indicators are attached. The Langues.strOui text shows a
            ' red flag and Langues.strNon a lime flag on non-summary rows, the same texts SCDonne
            ' produces.
            .CustomFieldPropertiesEx(SurveillerID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeNone, PjSummaryCalc.pjCalcNone, True, Type.Missing, Type.Missing)
            .CustomFieldIndicators(SurveillerID, False, Type.Missing, True)
            .CustomFieldIndicatorAdd(SurveillerID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, Langues.strOui, Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorFlagRed, Microsoft.Office.Interop.MSProject.PjCriteriaList.pjCriteriaNonSummary)
            .CustomFieldIndicatorAdd(SurveillerID, Microsoft.Office.Interop.MSProject.PjComparison.pjCompareEquals, Langues.strNon, Microsoft.Office.Interop.MSProject.PjIndicator.pjIndicatorFlagLime, Microsoft.Office.Interop.MSProject.PjCriteriaList.pjCriteriaNonSummary)

            'Section Dates invalides
            .CustomFieldDelete(TexteDatesInvID)
            ' CustomFieldDelete on the line above resets the field, so it is renamed again before
            ' it gets its formula attribute.
            .CustomFieldRename(TexteDatesInvID, Langues.NomDatesInvalides)
            .CustomFieldPropertiesEx(TexteDatesInvID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeFormula, PjSummaryCalc.pjCalcNone, False)
            ' This formula and those that follow take Langues.Sep as the argument separator. Each
            ' part yields "" whenever the status date is above 75000, which is taken as unset.
            Dim SituationRed As String = "Iif([" & Langues.PjProjStatusdate & "] >75000" & Langues.Sep _
                     & """""" & Langues.Sep & "IIf([" & .FieldConstantToFieldName(PjField.pjTaskActualStart) & _
                     "]>75000" & Langues.Sep & """""" & Langues.Sep & "IIf([" & .FieldConstantToFieldName(PjField.pjTaskActualStart) & "]>[" & Langues.PjProjStatusdate & "]" & Langues.Sep & """" & _
                                                 Langues.DebutRI & """" & Langues.Sep & """"")))"
            ' This part mirrors SituationRed on the finish side. It yields Langues.FinRI when
            ' ActualFinish is not above 75000 and lies after the status date.
            Dim SituationRif As String = "Iif([" & Langues.PjProjStatusdate & "] >75000" & Langues.Sep & """""" & _
                     Langues.Sep & "IIf([" & .FieldConstantToFieldName(PjField.pjTaskActualFinish) & "]>75000" & Langues.Sep & """""" & _
                     Langues.Sep & "IIf([" & .FieldConstantToFieldName(PjField.pjTaskActualFinish) & _
                     "]>[" & Langues.PjProjStatusdate & "]" & Langues.Sep & """" & _
                     Langues.FinRI & """" & Langues.Sep & """"")))"

            ' This part yields Langues.DebutI when ActualStart is not below 75000 and the
            ' scheduled Start is before the status date. It is the start-side counterpart of
            ' SituationGif.
            Dim SituationGreen As String = "Iif([" & Langues.PjProjStatusdate & "] >75000" & Langues.Sep & """""" & Langues.Sep & "IIf([" & _
                     .FieldConstantToFieldName(PjField.pjTaskActualStart) & "]<75000" & Langues.Sep & """""" & Langues.Sep & "IIf([" & _
                     .FieldConstantToFieldName(PjField.pjTaskStart) & _
                     "]<[" & Langues.PjProjStatusdate & "]" & Langues.Sep & """" & Langues.DebutI & """" & Langues.Sep & """""" & ")))"
            ' This part yields Langues.FinI when ActualFinish is not below 75000 and the scheduled
            ' Finish is before the status date.
            Dim SituationGif As String = "Iif([" & Langues.PjProjStatusdate & "] >75000" & Langues.Sep & """""" & Langues.Sep & "IIf([" & _
             .FieldConstantToFieldName(PjField.pjTaskActualFinish) & "]<75000" & Langues.Sep & """""" & Langues.Sep & "IIf([" & _
             .FieldConstantToFieldName(PjField.pjTaskFinish) & "]<[" & Langues.PjProjStatusdate & "]" & Langues.Sep & """" & Langues.FinI & """" & Langues.Sep & """""" & ")))"

            ' The four parts are joined with the & text operator in the order green, finish, red
            ' start, red finish. Several messages can appear together, and an empty result means
            ' no check matched.
            str = "(" & SituationGreen & ")&(" & SituationGif & ")&(" & SituationRed & ")&(" & SituationRif & ")"

            .CustomFieldSetFormula(TexteDatesInvID, Formula:=str)


            'section Suivi des Achats
            .CustomFieldPropertiesEx(VAID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeFormula, PjSummaryCalc.pjCalcFormula, False, Type.Missing, False)
            ' This yields an empty text when cost is 0, and otherwise actual cost over cost
            ' formatted as a percentage. For example, cost 200 and actual cost 50 give "25.00%".
            Dim str2 As String = "Iif([" & .FieldConstantToFieldName(PjField.pjTaskCost) & "]= 0" & Langues.Sep & " " & """" & """" & Langues.Sep & "Format(" & "[" & _
            .FieldConstantToFieldName(PjField.pjTaskActualCost) & "]/[" & .FieldConstantToFieldName(PjField.pjTaskCost) & "]" & Langues.Sep & """" & "0.00%" & """))"
            .CustomFieldSetFormula(VAID, str2)

            ' The field is deleted and renamed first so that its old settings do not carry over.
            ' It then receives the same percentage formula as VA, whose text format TotalExec
            ' relies on.
            .CustomFieldDelete(PourcentageAchID)
            .CustomFieldRename(PourcentageAchID, Langues.NomPourcentAch)
            .CustomFieldPropertiesEx(PourcentageAchID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeFormula, PjSummaryCalc.pjCalcFormula, False, Type.Missing, False)
            Dim PrctAchResA As String = .FieldConstantToFieldName(PjField.pjTaskCost)
            Dim PrctAchResB As String = .FieldConstantToFieldName(PjField.pjTaskActualCost)
            Dim PrctAchRes As String = "Iif([" & PrctAchResA & "]=0" & Langues.Sep & " " & """" & """" & Langues.Sep & "Format(" & "[" & PrctAchResB & _
                                       "]/[" & PrctAchResA & "]" & Langues.Sep & """" & "0.00%" & """))"
            .CustomFieldSetFormula(PourcentageAchID, PrctAchRes)

            ' The result is summed on summary rows.
            .CustomFieldPropertiesEx(VPID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeFormula, PjSummaryCalc.pjCalcRollupSum, False, Type.Missing, False)
            Dim CoutFinalPrev As String = "[" & .FieldConstantToFieldName(PjField.pjTaskCost) & "]"
            Dim ProjetVisee As String = "[" & .FieldConstantToFieldName(PjField.pjTaskBaselineFinish) & "]"
            Dim DateEtat As String = "[" & Langues.PjProjStatusdate & "]"
            Dim DebutVisee As String = "[" & .FieldConstantToFieldName(PjField.pjTaskBaselineStart) & "]"
            Dim DureeVisee As String = "[" & .FieldConstantToFieldName(PjField.pjTaskBaselineDuration) & "]"
            Dim CalendrierProjet As String = "[" & Langues.pjProjCalendrier & "]"

            ' Built formula: 0 when cost is 0. Otherwise it is the full cost when the baseline
            ' finish is before the status date. When the status date falls between baseline start
            ' and baseline finish, it is (calendar time from baseline start to the status date /
            ' 480) * (cost / baseline duration * 480), and 0 in every other case. For example,
            ' cost 1000, baseline duration 4800 and elapsed 2400 give 5 * 100 = 500.
            str2 = "Iif(" & CoutFinalPrev & "=0" & Langues.Sep & "0" & Langues.Sep & "Iif(" & ProjetVisee & "<" & DateEtat & Langues.Sep & CoutFinalPrev & Langues.Sep & "Iif(" & ProjetVisee & ">" & _
                    DateEtat & "And" & DebutVisee & "<" & DateEtat & _
                    Langues.Sep & "(Iif(" & ProjetVisee & ">" & DateEtat & "And" & DebutVisee & "<" & DateEtat & _
                    Langues.Sep & "(ProjDateDIff(" & DebutVisee & Langues.Sep & DateEtat & Langues.Sep & CalendrierProjet & ")/480)" & Langues.Sep & "0))*(Iif(" & CoutFinalPrev & "=0" & Langues.Sep & "0" & Langues.Sep & CoutFinalPrev & "/" & DureeVisee & "*480))" & Langues.Sep & "0)))"
            .CustomFieldSetFormula(VPID, str2)

            'section Suivi des Présences

            .CustomFieldPropertiesEx(IPEID, Microsoft.Office.Interop.MSProject.PjCustomFieldAttribute.pjFieldAttributeFormula, PjSummaryCalc.pjCalcFormula, False, Type.Missing, False)
            ' This divides the task's BCWP by the VP field and yields 0 when VP is 0. For example,
            ' BCWP 450 and VP 500 give 0.9.
            str2 = "Iif([" & .FieldConstantToFieldName(VPID) & "]=0;0;" & _
                        "[" & .FieldConstantToFieldName(PjField.pjTaskBCWP) & "]/[" & .FieldConstantToFieldName(VPID) & "])"

            .CustomFieldSetFormula(IPEID, str2)

        End With

        ' This exit keeps normal completion from falling into the error message below.
        Exit Sub


MauvaisFormat:
        ' This is reached only for errors raised between the On Error GoTo and the On Error Resume
        ' Next above. It shows the message and ends the method, leaving the remaining fields
        ' unconfigured.
        MsgBox("Il ya probablement un problème avec un vieux fichier pour les noms de champs")
    End Sub

End Module
