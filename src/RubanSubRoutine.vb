' Pushes display text into the RubanConstruction ribbon and switches its controls on or off.
' LangueRuban copies a set of text values into each control's Label, ScreenTip and SuperTip. The
' ribbon then shows whatever those values hold at the moment the routine runs, so calling it again
' after they change refreshes the text. ActiverRuban sets the Enabled state of the buttons from
' three independent flags. Both routines work on the ribbon instance reached through
' Globals.Ribbons, which must already exist, and neither depends on the other having run first.
Imports Microsoft.Office.Tools.Ribbon
Module RubanSubRoutine
    ''' <summary>
    ''' Each assignment takes the current value of its source, so changing the text afterwards has
    ''' no effect on screen until this routine is called again. Items such as DessinsGroup,
    ''' SuiviGroup and the other group entries receive only a Label. Buttons receive a Label,
    ''' ScreenTip and SuperTip.
    ''' </summary>
    Public Sub LangueRuban()
        ' When adding a button, add all three of its assignments. Any property not assigned here
        ' keeps whatever text it already had, so a missing ScreenTip would not follow a change of
        ' language.
        Globals.Ribbons.RubanConstruction.DessinsGroup.Label = DessinsGroupLabel
        Globals.Ribbons.RubanConstruction.Creerexcel.Label = CreerExcelLabel
        Globals.Ribbons.RubanConstruction.Creerexcel.ScreenTip = CreerExcelScreenTip
        Globals.Ribbons.RubanConstruction.Creerexcel.SuperTip = CreerExcelSupertip
        Globals.Ribbons.RubanConstruction.ImporterExcel.Label = ImporterExcelLabel
        Globals.Ribbons.RubanConstruction.ImporterExcel.ScreenTip = ImporterExcelScreenTip
        Globals.Ribbons.RubanConstruction.ImporterExcel.SuperTip = ImporterExcelSuperTip
        Globals.Ribbons.RubanConstruction.LiensConstruction.Label = LiensConstructionLabel
        Globals.Ribbons.RubanConstruction.LiensConstruction.ScreenTip = LiensConstructionScreenTip
        Globals.Ribbons.RubanConstruction.LiensConstruction.SuperTip = LiensConstructionSuperTip
        Globals.Ribbons.RubanConstruction.ShowDAView.Label = ShowDaViewLabel
        Globals.Ribbons.RubanConstruction.ShowDAView.ScreenTip = ShowDaViewScreenTip
        Globals.Ribbons.RubanConstruction.ShowDAView.SuperTip = ShowDaViewSuperTip
        Globals.Ribbons.RubanConstruction.NouveauDessin.Label = NouveauDessinLabel
        Globals.Ribbons.RubanConstruction.NouveauDessin.ScreenTip = NouveauDessinScreenTip
        Globals.Ribbons.RubanConstruction.NouveauDessin.SuperTip = NouveauDessinSuperTip
        Globals.Ribbons.RubanConstruction.SupprimerDessin.Label = SupprimerDessinLabel
        Globals.Ribbons.RubanConstruction.SupprimerDessin.ScreenTip = SupprimerDessinScreenTip
        Globals.Ribbons.RubanConstruction.SupprimerDessin.SuperTip = SupprimerDessinSuperTip
        Globals.Ribbons.RubanConstruction.DessinRevise.Label = DessinReviseLabel
        Globals.Ribbons.RubanConstruction.DessinRevise.ScreenTip = DessinReviseScreenTip
        Globals.Ribbons.RubanConstruction.DessinRevise.SuperTip = DessinReviseSuperTip
        ' SuiviGroup, like every group entry in this routine, gets a Label only, with no tooltip
        ' text.
        Globals.Ribbons.RubanConstruction.SuiviGroup.Label = SuiviGroupLabel
        Globals.Ribbons.RubanConstruction.Courriel.Label = TransmettreLabel
        Globals.Ribbons.RubanConstruction.Courriel.ScreenTip = Transmettrescreentip
        Globals.Ribbons.RubanConstruction.Courriel.SuperTip = TransmettreSuperTip
        Globals.Ribbons.RubanConstruction.PlCourtTerme.Label = PlCourtTermeLabel
        Globals.Ribbons.RubanConstruction.PlCourtTerme.ScreenTip = PlCourtTermeScreenTip
        Globals.Ribbons.RubanConstruction.PlCourtTerme.SuperTip = PlCourtTermeSuperTip
        Globals.Ribbons.RubanConstruction.Rapport.Label = RapportLabel
        Globals.Ribbons.RubanConstruction.Rapport.ScreenTip = RapportScreenTip
        Globals.Ribbons.RubanConstruction.Rapport.SuperTip = RapportSuperTip
        Globals.Ribbons.RubanConstruction.InscrireDIT.Label = InscrireDITLabel
        Globals.Ribbons.RubanConstruction.InscrireDIT.ScreenTip = InscrireDITScreenTip
        Globals.Ribbons.RubanConstruction.InscrireDIT.SuperTip = InscrireDITSuperTip
        Globals.Ribbons.RubanConstruction.InscrireDODC.Label = InscrireDODCLabel
        Globals.Ribbons.RubanConstruction.InscrireDODC.ScreenTip = InscrireDODCScreenTip
        Globals.Ribbons.RubanConstruction.InscrireDODC.SuperTip = InscrireDODCSuperTip
        Globals.Ribbons.RubanConstruction.UtilitaireGroup.Label = UtilitaireGroupLabel
        Globals.Ribbons.RubanConstruction.Inscrire.Label = InscrireLabel
        Globals.Ribbons.RubanConstruction.Inscrire.ScreenTip = InscrireScreenTip
        Globals.Ribbons.RubanConstruction.Inscrire.SuperTip = InscrireSuperTip
        Globals.Ribbons.RubanConstruction.EnrgistrerMaJ.Label = EnrgistrerMaJLabel
        Globals.Ribbons.RubanConstruction.EnrgistrerMaJ.ScreenTip = EnrgistrerMaJScreenTip
        Globals.Ribbons.RubanConstruction.EnrgistrerMaJ.SuperTip = EnrgistrerMaJSuperTip
        Globals.Ribbons.RubanConstruction.AnnulerMaJ.Label = AnnulerMaJLabel
        Globals.Ribbons.RubanConstruction.AnnulerMaJ.ScreenTip = AnnulerMaJScreenTip
        Globals.Ribbons.RubanConstruction.AnnulerMaJ.SuperTip = AnnulerMaJSuperTip
        ' GroupCout and its four Btn controls follow the same pattern: one Label for the group,
        ' then three properties per button.
        Globals.Ribbons.RubanConstruction.GroupCout.Label = GroupCoutLabel
        Globals.Ribbons.RubanConstruction.BtnBudget.Label = BudgetLAbel
        Globals.Ribbons.RubanConstruction.BtnBudget.ScreenTip = BudgetScreenTip
        Globals.Ribbons.RubanConstruction.BtnBudget.SuperTip = BudgetSuperTip
        Globals.Ribbons.RubanConstruction.BtnPrepVent.Label = PrepVentLabel
        Globals.Ribbons.RubanConstruction.BtnPrepVent.ScreenTip = PrepVentScreenTip
        Globals.Ribbons.RubanConstruction.BtnPrepVent.SuperTip = PrepVentSuperTip
        Globals.Ribbons.RubanConstruction.BtnVentClient.Label = VentClientLabel
        Globals.Ribbons.RubanConstruction.BtnVentClient.ScreenTip = VentClientScreenTip
        Globals.Ribbons.RubanConstruction.BtnVentClient.SuperTip = VentClientSUperTipt
        Globals.Ribbons.RubanConstruction.BtnPaiement.Label = PaiementLabel
        Globals.Ribbons.RubanConstruction.BtnPaiement.ScreenTip = PaiementScreenTip
        Globals.Ribbons.RubanConstruction.BtnPaiement.SuperTip = PaiementSuperTip
        Globals.Ribbons.RubanConstruction.ProjetProprio.Label = ProjetProprioLabel
        Globals.Ribbons.RubanConstruction.ProjetProprio.ScreenTip = ProjetProprioScreenTip
        Globals.Ribbons.RubanConstruction.ProjetProprio.SuperTip = ProjetProprioSuperTip
        Globals.Ribbons.RubanConstruction.AnalyseGroup.Label = AnalyseGroupLabel
        Globals.Ribbons.RubanConstruction.NoUnique.Label = NoUniqueLabel
        Globals.Ribbons.RubanConstruction.NoUnique.ScreenTip = NoUniqueScreenTip
        Globals.Ribbons.RubanConstruction.NoUnique.SuperTip = NoUniqueSuperTip
        ' NoUnique is the only control given a KeyTip in this routine. The value is a fixed
        ' literal rather than one of the loaded text values, so it stays "B" whichever text set is
        ' applied. Changing it means editing this line.
        Globals.Ribbons.RubanConstruction.NoUnique.KeyTip = "B"
        Globals.Ribbons.RubanConstruction.DateFin.Label = DateFinLabel
        Globals.Ribbons.RubanConstruction.DateFin.ScreenTip = DateFinScreenTip
        Globals.Ribbons.RubanConstruction.DateFin.SuperTip = DateFinSuperTip
        Globals.Ribbons.RubanConstruction.ChaineLien.Label = ChaineLabel
        Globals.Ribbons.RubanConstruction.ChaineLien.ScreenTip = ChaineScreenTip
        Globals.Ribbons.RubanConstruction.ChaineLien.SuperTip = ChaineSuperTip
        Globals.Ribbons.RubanConstruction.Verifier.Label = VerifierLabel
        Globals.Ribbons.RubanConstruction.Verifier.ScreenTip = VerifierScreenTip
        Globals.Ribbons.RubanConstruction.Verifier.SuperTip = VerifierSuperTip
        Globals.Ribbons.RubanConstruction.VerifierDateInv.Label = VerifierDateInvLabel
        Globals.Ribbons.RubanConstruction.VerifierDateInv.ScreenTip = VerifierDateInvScreenTip
        Globals.Ribbons.RubanConstruction.VerifierDateInv.SuperTip = VerifierDateInvSuperTip
        Globals.Ribbons.RubanConstruction.Comparer.Label = ComparerLabel
        Globals.Ribbons.RubanConstruction.Comparer.ScreenTip = ComparerScreenTip
        Globals.Ribbons.RubanConstruction.Comparer.SuperTip = ComparerSuperTip
        ' ToolGroup's entries run through Parametre. ReInit and Parametre get translated text here
        ' even though ActiverRuban governs them by a different flag from the other buttons in this
        ' stretch.
        Globals.Ribbons.RubanConstruction.ToolGroup.Label = ToolGroupLabel
        Globals.Ribbons.RubanConstruction.BtnGabarit.Label = GabaritLabel
        Globals.Ribbons.RubanConstruction.BtnGabarit.ScreenTip = GabaritTips
        Globals.Ribbons.RubanConstruction.BtnGabarit.SuperTip = GabaritSupertips
        Globals.Ribbons.RubanConstruction.BtnUniformat.Label = UniformatLabel
        Globals.Ribbons.RubanConstruction.BtnUniformat.ScreenTip = uniformatTips
        Globals.Ribbons.RubanConstruction.BtnUniformat.SuperTip = uniformatSuperTip
        Globals.Ribbons.RubanConstruction.Intervenants.Label = IntervenantsLabel
        Globals.Ribbons.RubanConstruction.Intervenants.ScreenTip = IntervenantsTip
        Globals.Ribbons.RubanConstruction.Intervenants.SuperTip = IntervenantssuperTip
        Globals.Ribbons.RubanConstruction.RecalcDA.Label = RecalcDALabel
        Globals.Ribbons.RubanConstruction.RecalcDA.ScreenTip = RecalcDAScreenTip
        Globals.Ribbons.RubanConstruction.RecalcDA.SuperTip = RecalcDASuperTip
        Globals.Ribbons.RubanConstruction.ReInit.Label = ReInitLabel
        Globals.Ribbons.RubanConstruction.ReInit.ScreenTip = ReInitScreenTip
        Globals.Ribbons.RubanConstruction.ReInit.SuperTip = ReInitSuperTip
        Globals.Ribbons.RubanConstruction.Parametre.Label = ParametreLabel
        Globals.Ribbons.RubanConstruction.Parametre.ScreenTip = ParametreScreenTip
        Globals.Ribbons.RubanConstruction.Parametre.SuperTip = ParametreSuperTip
        Globals.Ribbons.RubanConstruction.HelpGroup.Label = HelpGroupLabel
        ' MenuAide, btnAide and BtnAPropos receive only a Label here, so their ScreenTip and
        ' SuperTip are left unchanged. BtnTrucs, between them, gets all three properties.
        Globals.Ribbons.RubanConstruction.MenuAide.Label = HelpMenuLabel
        Globals.Ribbons.RubanConstruction.btnAide.Label = AideLabel
        Globals.Ribbons.RubanConstruction.BtnTrucs.Label = TrucsLabel
        Globals.Ribbons.RubanConstruction.BtnTrucs.ScreenTip = TrucsScreenTip
        Globals.Ribbons.RubanConstruction.BtnTrucs.SuperTip = TrucsSuperTip
        Globals.Ribbons.RubanConstruction.BtnAPropos.Label = AuSujetDeLabel
    End Sub

    ''' <summary>
    ''' The Actif flag governs Parametre, ReInit, btnAide and BtnAPropos. DAActif governs the five
    ''' controls from LiensConstruction to DessinRevise. InitActif governs every other control
    ''' assigned here. Controls not assigned at all, such as the group entries, MenuAide and
    ''' BtnTrucs, keep their existing Enabled state.
    ''' </summary>
    Public Sub ActiverRuban(Actif As Boolean, DAActif As Boolean, InitActif As Boolean)
        ' The flags are applied independently and no combination is rejected. For example,
        ' ActiverRuban(True, False, False) leaves exactly the four Actif controls enabled and
        ' disables every other control set in this routine.
        Globals.Ribbons.RubanConstruction.Creerexcel.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.ImporterExcel.Enabled = InitActif
        ' These five consecutive lines are the only ones driven by DAActif. With DAActif False and
        ' InitActif True, they are disabled while the surrounding InitActif buttons stay enabled.
        Globals.Ribbons.RubanConstruction.LiensConstruction.Enabled = DAActif
        Globals.Ribbons.RubanConstruction.ShowDAView.Enabled = DAActif
        Globals.Ribbons.RubanConstruction.NouveauDessin.Enabled = DAActif
        Globals.Ribbons.RubanConstruction.SupprimerDessin.Enabled = DAActif
        Globals.Ribbons.RubanConstruction.DessinRevise.Enabled = DAActif
        ' The InitActif lines are not kept in one block: they appear before and after the DAActif
        ' lines and around the Actif ones. Check each line's flag when adding or moving a control.
        Globals.Ribbons.RubanConstruction.Courriel.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.PlCourtTerme.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.Rapport.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.InscrireDIT.Enabled = InitActif
        ' ProjetProprio is set between InscrireDIT and InscrireDODC here, while LangueRuban
        ' handles it with the GroupCout buttons. The order has no effect, because each Enabled
        ' assignment stands on its own.
        Globals.Ribbons.RubanConstruction.ProjetProprio.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.InscrireDODC.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.Inscrire.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.EnrgistrerMaJ.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.AnnulerMaJ.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.BtnBudget.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.BtnPrepVent.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.BtnVentClient.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.BtnPaiement.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.NoUnique.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.DateFin.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.ChaineLien.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.Verifier.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.VerifierDateInv.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.Comparer.Enabled = InitActif
        ' Parametre follows Actif rather than InitActif. With Actif True and InitActif False it
        ' stays usable, while Intervenants, BtnGabarit and the other controls around it are
        ' disabled.
        Globals.Ribbons.RubanConstruction.Parametre.Enabled = Actif
        Globals.Ribbons.RubanConstruction.Intervenants.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.BtnGabarit.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.BtnUniformat.Enabled = InitActif
        Globals.Ribbons.RubanConstruction.RecalcDA.Enabled = InitActif
        ' ReInit and the two help buttons below also follow Actif. Together with Parametre they
        ' are the four controls that stay reachable when only Actif is True. With Actif False and
        ' the other two flags True, these four are the ones switched off.
        Globals.Ribbons.RubanConstruction.ReInit.Enabled = Actif
        Globals.Ribbons.RubanConstruction.btnAide.Enabled = Actif
        Globals.Ribbons.RubanConstruction.BtnAPropos.Enabled = Actif
    End Sub
End Module
