Imports System.IO
Imports System.Runtime.CompilerServices
Imports ClosedXML.Excel
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports ConstructionHost
Imports Construction_2017

''' <summary>Tools and help: Gabarits, Uniformat, Paramètres, Aide, Trucs, À propos, Button1.</summary>
Public Class Outils

    ''' <summary>
    ''' Reads the add-in's MsApp through CoutsAnalyse.Lu, as the other reads of add-in state in this
    ''' class do.
    ''' </summary>
    Private Shared Function App() As MSProject.Application
        Return CoutsAnalyse.Lu(Function() General.MsApp)
    End Function

    Private Shared Function Lignes(pj As MSProject.Project) As IEnumerable(Of String)
        ' Gives one "level name" string per task, in order; a top-level Fondations gives "1
        ' Fondations", so each assertion checks outline shape and names together.
        Return pj.Tasks.Cast(Of MSProject.Task).Select(Function(t) t.OutlineLevel & " " & t.Name)
    End Function

    ' A new session of Project starts with no update file (the add-in's modules outlive each host here).
    <MethodImpl(MethodImplOptions.NoInlining)>
    Private Shared Sub SansFichierDeMiseAJour()
        ' Called after the schedule is opened and before the ribbon click, so the insertion runs
        ' with no update file left over from an earlier test.
        MiseAJour.NomFichier = Nothing
    End Sub

    <Fact>
    Public Sub GabaritInsereUnEtageParCopieNumeroteDepuisLeDebut()
        Dim dossier = CycleDeVie.Dossier()
        ' The template, made and saved by the user in an earlier session.
        Dim gabarit = CycleDeVie.NouveauProjet(Path.Combine(dossier, "Gabarit.mpp"))
        ' The template's task names carry the XXX and ZZZ markers that insertion replaces with the
        ' floor number and the zone.
        gabarit.Tasks.Add("Dalle étage XXX")
        gabarit.Tasks.Add("Murs étage XXX zone ZZZ")
        gabarit.SaveAs(gabarit.FullName)

        Dim pj = CoutsAnalyse.Chantier(Path.Combine(dossier, "Tour.mpp"))
        SansFichierDeMiseAJour()
        ' The cursor on the row below where the floors go, as for any inserted project.
        App().EditGoTo(pj.Tasks("Toiture").ID)
        Using d As New Dialogues(Dialogues.Formulaire(Of frmRepetition)(Sub(f)
                                                                            f.txtNomModele.Text = gabarit.FullName
                                                                            ' Two floors starting at 3 give copies numbered 3
                                                                            ' and 4, and zone B replaces ZZZ in each.
                                                                            f.SpnNombreEtagesSequence.Value = 2
                                                                            f.SpnDebutEtage.Value = 3
                                                                            f.CboNomZone.SelectedItem = "B"c
                                                                            f.cmbInserer.PerformClick()
                                                                        End Sub))
            Hote.Ruban().BtnGabarit.PerformClick()
            Assert.True(d.TousRepondus)
        End Using

        ' Each copy comes in as a level-2 Gabarit summary under Structure, with its tasks at level
        ' 3; Fondations, Structure, Toiture and Finitions stay at level 1.
        Assert.Equal({"1 Fondations", "1 Structure", "2 Gabarit", "3 Dalle étage 3", "3 Murs étage 3 zone B",
                      "2 Gabarit", "3 Dalle étage 4", "3 Murs étage 4 zone B", "1 Toiture", "1 Finitions"}, Lignes(pj))
    End Sub

    <Fact>
    Public Sub GabaritPrendLaZoneAfficheeEtNeRemplaceQueDansSaCopie()
        Dim dossier = CycleDeVie.Dossier()
        Dim gabarit = CycleDeVie.NouveauProjet(Path.Combine(dossier, "Gabarit.mpp"))
        gabarit.Tasks.Add("Murs étage XXX zone ZZZ")
        gabarit.SaveAs(gabarit.FullName)

        Dim pj = CoutsAnalyse.Chantier(Path.Combine(dossier, "Tour.mpp"))
        SansFichierDeMiseAJour()
        ' A first copy inserted with the zone cleared keeps ZZZ; the second takes the zone the dialog shows.
        For Each tache In {"Toiture", "Finitions"}
            ' Only the first pass, at Toiture, clears the zone selection; the second pass, at
            ' Finitions, keeps the form's default.
            Dim sansZone = (tache = "Toiture")
            App().EditGoTo(pj.Tasks(tache).ID)
            Using d As New Dialogues(Dialogues.Formulaire(Of frmRepetition)(Sub(f)
                                                                                f.txtNomModele.Text = gabarit.FullName
                                                                                ' SelectedIndex -1 leaves no zone selected, so that
                                                                                ' copy keeps the ZZZ marker unchanged.
                                                                                If sansZone Then f.CboNomZone.SelectedIndex = -1
                                                                                f.cmbInserer.PerformClick()
                                                                            End Sub))
                Hote.Ruban().BtnGabarit.PerformClick()
                Assert.True(d.TousRepondus)
            End Using
        Next

        ' With no start floor or count set, both copies are numbered 1; the second gets A, the
        ' zone the dialog shows by default.
        Assert.Equal({"Murs étage 1 zone ZZZ", "Murs étage 1 zone A"},
                     pj.Tasks.Cast(Of MSProject.Task).Where(Function(t) t.Name.StartsWith("Murs")).Select(Function(t) t.Name))
    End Sub

    <Fact>
    Public Sub UniformatCreeUneTacheParLigneChiffreeEtAnnulerNeCreeRien()
        Dim dossier = CycleDeVie.Dossier()
        Dim pj = CycleDeVie.NouveauProjet(Path.Combine(dossier, "Tour.mpp"))
        Dim classeur = Path.Combine(dossier, "Estimation.xlsx")
        Using wb As New XLWorkbook()
            ' An extra Notes sheet comes first, so the form has to pick the Uniformat sheet by
            ' name.
            wb.AddWorksheet("Notes")
            Dim ws = wb.AddWorksheet("Uniformat")
            ws.Cell(1, 1).Value = "Code" : ws.Cell(1, 2).Value = "Élément" : ws.Cell(1, 3).Value = "Coût"
            ' Five rows of code, name and cost; A1030 has cost 0, so the loop below leaves its
            ' cost cell empty.
            Dim rangs = {({"A", "Sous-structure"}, 5000), ({"A10", "Fondations"}, 5000), ({"A1010", "Fondations standards"}, 3000),
                         ({"A1020", "Fondations spéciales"}, 2000), ({"A1030", "Dalle sur sol"}, 0)}
            For i = 0 To rangs.Length - 1
                ' Data starts on row 2, under the header row: array entry i goes to sheet row i +
                ' 2, so A1030 lands on row 6.
                ws.Cell(i + 2, 1).Value = rangs(i).Item1(0) : ws.Cell(i + 2, 2).Value = rangs(i).Item1(1)
                If rangs(i).Item2 > 0 Then ws.Cell(i + 2, 3).Value = rangs(i).Item2
            Next
            wb.SaveAs(classeur)
        End Using
        ' Builds a form answer that sets the workbook, the sheet, first data row 2 and the A, B
        ' and C columns, then clicks the button with the given caption; it is used once with the
        ' cancel caption and once with OK.
        Dim remplir = Function(bouton As String) Dialogues.Formulaire(Of FrmUniformat)(Sub(f)
                                                                                           f.TXtNomFichierUni.Text = classeur
                                                                                           f.CboFeuille.SelectedItem = "Uniformat"
                                                                                           f.NudDonnees.Value = 2
                                                                                           f.CboCodeUni.SelectedItem = "A"c
                                                                                           f.CboNomUni.SelectedItem = "B"c
                                                                                           f.CboCoutUni.SelectedItem = "C"c
                                                                                           Dialogues.Cliquer(f, bouton)
                                                                                       End Sub)

        ' The cancel caption is read from the add-in's Langues.strAnnuler rather than written
        ' here, so it matches the button's text.
        Using d As New Dialogues(remplir(CoutsAnalyse.Lu(Function() Langues.strAnnuler)))
            Hote.Ruban().BtnUniformat.PerformClick()
            Assert.True(d.TousRepondus)
        End Using
        ' After cancelling, no task exists, calculation is automatic again and CopieEnCours is
        ' false.
        Assert.Equal(0, pj.Tasks.Count)
        Assert.Equal(MSProject.PjCalculation.pjAutomatic, App().Calculation)
        Assert.False(CoutsAnalyse.Lu(Function() Dessins_Atelier.CopieEnCours))

        Using d As New Dialogues(remplir("OK"))
            Hote.Ruban().BtnUniformat.PerformClick()
            Assert.True(d.TousRepondus)
        End Using
        ' Only rows with a cost become tasks, so A1030, with its empty cost cell, is absent; the
        ' outline level grows with the code: A at 1, A10 at 2, A1010 and A1020 at 3.
        Assert.Equal({"1 Sous-structure", "2 Fondations", "3 Fondations standards", "3 Fondations spéciales"}, Lignes(pj))
        ' The codes are stored in the task field whose id the add-in keeps in CodeUniformatID.
        Dim codeId = CType(CoutsAnalyse.Lu(Function() General.CodeUniformatID), MSProject.PjField)
        Assert.Equal({"A", "A10", "A1010", "A1020"}, pj.Tasks.Cast(Of MSProject.Task).Select(Function(t) t.GetField(codeId)))
        ' Leaf tasks keep their sheet costs of 3000 and 2000; summary costs are not asserted.
        Assert.Equal(3000.0, CDbl(pj.Tasks("Fondations standards").Cost))
        Assert.Equal(2000.0, CDbl(pj.Tasks("Fondations spéciales").Cost))
    End Sub

    <Fact>
    Public Sub UniformatAnnuleSansClasseurPuisNeChiffreQueSesTaches()
        Dim dossier = CycleDeVie.Dossier()
        Dim pj = CycleDeVie.NouveauProjet(Path.Combine(dossier, "Tour.mpp"))
        ' This task exists before the import and has its own cost of 800, which the import must
        ' leave unchanged.
        pj.Tasks.Add("Mobilisation").Cost = 800
        Dim classeur = Path.Combine(dossier, "Estimation.xlsx")
        Using wb As New XLWorkbook()
            Dim ws = wb.AddWorksheet("Uniformat")
            ws.Cell(1, 1).Value = "Code" : ws.Cell(1, 2).Value = "Élément" : ws.Cell(1, 3).Value = "Coût"
            ws.Cell(2, 1).Value = "A" : ws.Cell(2, 2).Value = "Sous-structure" : ws.Cell(2, 3).Value = 5000
            wb.SaveAs(classeur)
        End Using

        ' Cancelled before any workbook is chosen, by Annuler, then by the window's close box.
        For Each fermer As Action(Of FrmUniformat) In {Sub(f As FrmUniformat) f.CmdAnnuler.PerformClick(), Sub(f As FrmUniformat) f.Close()}
            ' Formulaire gets no type argument here; it is inferred from the Action being passed.
            Using d As New Dialogues(Dialogues.Formulaire(fermer))
                Hote.Ruban().BtnUniformat.PerformClick()
                Assert.True(d.TousRepondus)
            End Using
        Next
        Using d As New Dialogues(Dialogues.Formulaire(Of FrmUniformat)(Sub(f)
                                                                          f.TXtNomFichierUni.Text = classeur
                                                                          f.CboFeuille.SelectedItem = "Uniformat"
                                                                          f.NudDonnees.Value = 2
                                                                          f.CboCodeUni.SelectedItem = "A"c
                                                                          f.CboNomUni.SelectedItem = "B"c
                                                                          f.CboCoutUni.SelectedItem = "C"c
                                                                          f.CmdOk.PerformClick()
                                                                      End Sub))
            Hote.Ruban().BtnUniformat.PerformClick()
            Assert.True(d.TousRepondus)
        End Using

        ' The imported task is added after Mobilisation at level 1, and Mobilisation keeps its 800
        ' next to the imported 5000.
        Assert.Equal({"1 Mobilisation", "1 Sous-structure"}, Lignes(pj))
        Assert.Equal({800.0, 5000.0}, pj.Tasks.Cast(Of MSProject.Task).Select(Function(t) CDbl(t.Cost)))
    End Sub

    <Fact>
    Public Sub AjusterJoursEtTypesAppliquentEtRendentLeurResultat()
        Dim pj = CoutsAnalyse.Chantier()
        ' A task starting at 13:30 is delayed to the default finish time (17:00).
        Dim finitions = pj.Tasks("Finitions")
        ' The start moves to 13:30 on the same day; the adjust call delays it to 17:00, which is
        ' 3.5 hours, or 210 minutes of leveling delay.
        finitions.Start = CDate(finitions.Start).Date.AddHours(13.5)
        Dim ajuster As Action = Sub() General.AjusterJoursComplet(pj)
        ajuster()
        Assert.Equal(210.0, CDbl(finitions.LevelingDelay))

        ' A leaf task typed 11 is set back to 1, and the caller learns that typed tasks exist.
        Dim typeAct = CType(CoutsAnalyse.Lu(Function() General.TypeActID), MSProject.PjField)
        ' Toiture is a leaf task in this schedule, and its type field is set to "11" before the
        ' correction runs.
        pj.Tasks("Toiture").SetField(typeAct, "11")
        Dim approExiste = False
        ' approExiste starts False; the assertion below shows that the call sets it through its
        ' second argument.
        Dim corriger As Action = Sub() General.CorrigerTypePreparationDessin(pj, approExiste)
        corriger()
        Assert.True(approExiste)
        Assert.Equal("1", pj.Tasks("Toiture").GetField(typeAct))
    End Sub

    <Fact>
    Public Sub ParametresEnregistreLesReglagesEtRenommeDitEtOdc()
        Dim dossier = CycleDeVie.Dossier()
        ' A file listing two mail account names, one per line, is given to the add-in through
        ' CONSTRUCTION_MAIL_ACCOUNTS; the form's account list must match it in order.
        Dim comptes = Path.Combine(dossier, "comptes.txt")
        File.WriteAllLines(comptes, {"Chantier", "Bureau"})
        Environment.SetEnvironmentVariable("CONSTRUCTION_MAIL_ACCOUNTS", comptes)
        Dim logo = Path.Combine(dossier, "logo.png")
        ' A 4×4 PNG is written so the logo browse has a real image file to return.
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(logo, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim pj = CoutsAnalyse.Chantier(Path.Combine(dossier, "Tour.mpp"))
        ' The PersonalTemplates value under this key is saved here and restored in Finally,
        ' because OK writes the chosen templates folder into it.
        Dim cle = "HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\MS Project\Options\Save"
        Dim modeles = Microsoft.Win32.Registry.GetValue(cle, "PersonalTemplates", Nothing)
        Try
            Dim listes As String() = Nothing
            Using d As New Dialogues(Dialogues.Formulaire(Of frmChampsPersonnalises)(
                                         Sub(f)
                                             ' The account list is captured when the form first
                                             ' opens, before any field is changed.
                                             listes = f.CboCompteCourriel.Items.Cast(Of String).ToArray()
                                             f.TxtNomEntreprise.Text = "Béton Laval inc."
                                             f.RtbAdresseEntreprise.Text = "12 rue du Quai"
                                             f.txtTemplatePath.Text = dossier
                                             f.CboCompteCourriel.SelectedItem = "Bureau"
                                             f.RtbCourielRappelDessins.Text = "Vos dessins sont attendus."
                                             f.TxtDIT.Text = "DI"
                                             f.TxtODC.Text = "AM"
                                             f.spnDA.Value = 7 : f.spnDIT.Value = 3 : f.spnODC.Value = 4 : f.spnLivraison.Value = 9
                                             ' The logo is browsed for once this answer returns, then OK.
                                             f.BeginInvoke(New Action(Sub()
                                                                          f.cmbLogo.PerformClick()
                                                                          f.CmbOK.PerformClick()
                                                                      End Sub))
                                         End Sub),
                                     Dialogues.Fichier(logo))
                Hote.Ruban().Parametre.PerformClick()
                Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            End Using

            Assert.Equal({"Chantier", "Bureau"}, listes)
            Dim s = CoutsAnalyse.Lu(Function() Global.Construction_2017.My.MySettings.Default)
            ' Reload rereads the persisted settings, so the asserts check what OK saved and not
            ' only the values held in memory.
            s.Reload()
            Assert.Equal({"Béton Laval inc.", "12 rue du Quai", logo, "Bureau", "Vos dessins sont attendus.", "DI", "AM"},
                         {s.NomEntreprise, s.AdresseEntreprise, s.LogoFileName, s.CompteCourriel, s.TexteRappelDessins, s.NomDIT, s.NomODC})
            Assert.Equal({7, 3, 4, 9}, {s.DelaiDessins, s.DelaiDIT, s.DelaiODC, s.DelaiLivraison})
            Assert.Equal(dossier, Microsoft.Win32.Registry.GetValue(cle, "PersonalTemplates", Nothing))
            ' The new DIT and ODC names, DI and AM, are written to the project's custom document
            ' properties.
            Assert.Equal({"DI", "AM"}, {CStr(pj.CustomDocumentProperties("DIT").Value), CStr(pj.CustomDocumentProperties("ODC").Value)})
            ' The add-in's Langues names change as well, so later dialogs use the new names.
            Assert.Equal({"DI", "AM"}, {CoutsAnalyse.Lu(Function() Langues.NomDIT), CoutsAnalyse.Lu(Function() Langues.NomODC)})
            ' The renamed views are checked by their tables: AM must use the same table as the ODC
            ' view, and DI the same as the DIT view.
            Assert.Equal(pj.FindView(CoutsAnalyse.Lu(Function() Langues.vueODC)).Table, pj.FindView("AM").Table)
            Assert.Equal(pj.FindView(CoutsAnalyse.Lu(Function() Langues.vueDIT)).Table, pj.FindView("DI").Table)
        Finally
            Environment.SetEnvironmentVariable("CONSTRUCTION_MAIL_ACCOUNTS", Nothing)
            ' Restores the earlier templates folder, or an empty string if no value existed; Reset
            ' returns the settings to their defaults for the tests that follow.
            Microsoft.Win32.Registry.SetValue(cle, "PersonalTemplates", If(modeles, ""))
            CoutsAnalyse.Lu(Function() Global.Construction_2017.My.MySettings.Default).Reset()
        End Try
    End Sub

    <Fact>
    Public Sub ParametresParcourirPuisAnnulerGardeLeDialogueEtLeDossier()
        Dim dossier = CycleDeVie.Dossier()
        Dim pj = CoutsAnalyse.Chantier(Path.Combine(dossier, "Tour.mpp"))
        Dim cle = "HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\MS Project\Options\Save"
        Dim modeles = Microsoft.Win32.Registry.GetValue(cle, "PersonalTemplates", Nothing)
        ' Starts from a known templates folder, so the test can show that a cancelled browse
        ' leaves it untouched.
        Microsoft.Win32.Registry.SetValue(cle, "PersonalTemplates", dossier)
        Try
            Dim ouvert As Boolean
            Using d As New Dialogues(Dialogues.Formulaire(Of frmChampsPersonnalises)(
                                         Sub(f) f.BeginInvoke(New Action(Sub()
                                                                             f.CmbTemplatesPath.PerformClick()
                                                                             ' A DialogResult still at None after the browse
                                                                             ' means that cancelling the folder browser did not
                                                                             ' close the settings form.
                                                                             ouvert = f.DialogResult = DialogResult.None
                                                                             f.CmbOK.PerformClick()
                                                                         End Sub))),
                                     Dialogues.Bouton("Cancel"))
                Hote.Ruban().Parametre.PerformClick()
                Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
            End Using
            Assert.True(ouvert)
            Assert.Equal(dossier, Microsoft.Win32.Registry.GetValue(cle, "PersonalTemplates", Nothing))
        Finally
            Microsoft.Win32.Registry.SetValue(cle, "PersonalTemplates", If(modeles, ""))
            CoutsAnalyse.Lu(Function() Global.Construction_2017.My.MySettings.Default).Reset()
        End Try
    End Sub

    <Fact>
    Public Sub ParametresRouvertGardeLeTexteEtLeCompteEnregistres()
        Dim dossier = CycleDeVie.Dossier()
        Dim comptes = Path.Combine(dossier, "comptes.txt")
        File.WriteAllLines(comptes, {"Chantier", "Bureau"})
        Environment.SetEnvironmentVariable("CONSTRUCTION_MAIL_ACCOUNTS", comptes)
        CoutsAnalyse.Chantier(Path.Combine(dossier, "Tour.mpp"))
        Try
            Dim affiches As New List(Of String)
            Dim ouvrir = Sub(remplir As Action(Of frmChampsPersonnalises))
                             Using d As New Dialogues(Dialogues.Formulaire(Of frmChampsPersonnalises)(
                                                          Sub(f)
                                                              ' Each opening records the transmission text and
                                                              ' account that the form shows on load; entry 1 is
                                                              ' the second opening, which must show what the first
                                                              ' one saved.
                                                              affiches.Add(f.RtbCourrielTransmission.Text & " / " & f.CboCompteCourriel.Text)
                                                              remplir(f)
                                                              f.CmbOK.PerformClick()
                                                          End Sub))
                                 Hote.Ruban().Parametre.PerformClick()
                                 Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
                             End Using
                         End Sub
            ouvrir(Sub(f)
                       f.RtbCourrielTransmission.Text = "Voici votre échéancier."
                       f.CboCompteCourriel.SelectedItem = "Bureau"
                   End Sub)
            ' The second opening changes nothing and only clicks OK, so the values saved by the
            ' first opening must survive it.
            ouvrir(Sub(f)
                   End Sub)

            Assert.Equal("Voici votre échéancier. / Bureau", affiches(1))
            Dim s = CoutsAnalyse.Lu(Function() Global.Construction_2017.My.MySettings.Default)
            s.Reload()
            Assert.Equal({"Voici votre échéancier.", "Bureau"}, {s.TexteCourriel, s.CompteCourriel})
        Finally
            Environment.SetEnvironmentVariable("CONSTRUCTION_MAIL_ACCOUNTS", Nothing)
            CoutsAnalyse.Lu(Function() Global.Construction_2017.My.MySettings.Default).Reset()
        End Try
    End Sub

    <Fact>
    Public Sub ParametresRenommeDitEtOdcDansUnProjetSansTache()
        ' A new project with no tasks, opened without the construction schedule.
        Dim pj = CycleDeVie.NouveauProjet(Path.Combine(CycleDeVie.Dossier(), "Tour.mpp"))
        Try
            Using d As New Dialogues(Dialogues.Formulaire(Of frmChampsPersonnalises)(Sub(f)
                                                                                         f.TxtDIT.Text = "DI"
                                                                                         f.TxtODC.Text = "AM"
                                                                                         f.CmbOK.PerformClick()
                                                                                     End Sub))
                Hote.Ruban().Parametre.PerformClick()
                Assert.True(d.TousRepondus, String.Join(" | ", d.Messages))
                ' No message box appears, even though the project has no tasks to rename views
                ' for.
                Assert.Empty(d.Messages)
            End Using
            Assert.Equal({"DI", "AM"}, {CStr(pj.CustomDocumentProperties("DIT").Value), CStr(pj.CustomDocumentProperties("ODC").Value)})
        Finally
            CoutsAnalyse.Lu(Function() Global.Construction_2017.My.MySettings.Default).Reset()
        End Try
    End Sub

    ' Mono 6.8 finds xdg-open for a shell-executed address but then reports failure without running it
    ' (ShellExecuteEx_internal keeps the first attempt's result), so the click throws Win32Exception here.
    <Fact(Skip:="Mono 6.8 never hands an address to xdg-open: Process.Start(url) throws Win32Exception")>
    Public Sub AideEtTrucsOuvrentLeurAdresseParLeSysteme()
        CycleDeVie.NouveauProjet(Path.Combine(CycleDeVie.Dossier(), "Tour.mpp"))
        ' The system's handler here: an xdg-open that notes what it is given.
        Dim dossier = CycleDeVie.Dossier()
        Dim ouvertes = Path.Combine(dossier, "ouvertes.txt")
        ' Writes a shell script named xdg-open that appends its first argument, one per line, to
        ' ouvertes.txt.
        File.WriteAllText(Path.Combine(dossier, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & ouvertes & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(dossier, "xdg-open")).WaitForExit()
        Dim chemin = Environment.GetEnvironmentVariable("PATH")
        ' The folder goes ahead of the rest of PATH so this script is found before any other
        ' xdg-open; the old PATH is restored in Finally.
        Environment.SetEnvironmentVariable("PATH", dossier & ":" & chemin)
        Try
            Hote.Ruban().btnAide.PerformClick()
            Hote.Ruban().BtnTrucs.PerformClick()
            Dim attendu = {CoutsAnalyse.Lu(Function() Langues.HelpAdresse), CoutsAnalyse.Lu(Function() Langues.TrucsAdresse)}
            Dim fin = Now.AddSeconds(10)
            ' Polls every 50 ms for up to 10 seconds until two lines exist, since the launched
            ' processes run on their own.
            While (Not File.Exists(ouvertes) OrElse File.ReadAllLines(ouvertes).Length < 2) AndAlso Now < fin
                Threading.Thread.Sleep(50)
            End While
            ' The lines are sorted by their position in the expected array, so the two addresses
            ' may be written in either order.
            Assert.Equal(attendu, File.ReadAllLines(ouvertes).OrderBy(Function(l) Array.IndexOf(attendu, l)))
        Finally
            Environment.SetEnvironmentVariable("PATH", chemin)
        End Try
    End Sub

    <Fact>
    Public Sub AProposEtButton1AffichentLeurMessage()
        Dim pj = CycleDeVie.NouveauProjet(Path.Combine(CycleDeVie.Dossier(), "Tour.mpp"))

        ' Two OK answers, one for each message box: the About text, then the Button1 text.
        Using d As New Dialogues(Dialogues.Bouton("OK"), Dialogues.Bouton("OK"))
            Hote.Ruban().BtnAPropos.PerformClick()
            Hote.Ruban().Button1.PerformClick()
            Dim ver = CoutsAnalyse.Lu(Function() General.Ver)
            ' The About message is the version, a new line, the msg2Version text, then the
            ' project's Macro document property.
            Assert.Equal({ver & vbNewLine & CoutsAnalyse.Lu(Function() Langues.msg2Version) & CStr(pj.CustomDocumentProperties("Macro").Value), "Bouton 1"}, d.Messages)
        End Using
    End Sub
End Class
