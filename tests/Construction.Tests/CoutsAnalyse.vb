Imports System.IO
Imports System.Runtime.CompilerServices
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports ConstructionHost
Imports Construction_2017

''' <summary>Costs and analysis: the cost views, No unique, Suivre fin, Voir chemin, Vérifier échéancier, Dates invalides, Comparer.</summary>
Public Class CoutsAnalyse

    ''' <summary>A project made by the new-project flow, then Fondations -> Structure -> Toiture linked, Finitions alone.</summary>
    Friend Shared Function Chantier(Optional fichier As String = Nothing) As MSProject.Project
        Dim pj = CycleDeVie.NouveauProjet(If(fichier, Path.Combine(CycleDeVie.Dossier(), "Tour.mpp")))
        Dim noms = {"Fondations", "Structure", "Toiture", "Finitions"}
        For Each n In noms
            ' Project keeps durations in minutes and 480 is one 8-hour day, so each task lasts
            ' five days (2400 minutes); the later edits to 10 * 480, 15 * 480 and 6 * 480 use the
            ' same unit.
            pj.Tasks.Add(n).Duration = 5 * 480
        Next
        ' Only these two links exist, giving the chain Fondations, Structure, Toiture; Finitions
        ' stays unlinked, which the chain, check and comparison tests rely on.
        pj.Tasks("Structure").LinkPredecessors(pj.Tasks("Fondations"))
        pj.Tasks("Toiture").LinkPredecessors(pj.Tasks("Structure"))
        ' Fondations names its resource directly while Structure's is first added to the resource
        ' sheet, so the project has assignments made both ways.
        pj.Tasks("Fondations").ResourceNames = "Architecte"
        pj.Tasks("Structure").ResourceNames = pj.Resources.Add("Coffreur").Name
        Return pj
    End Function

    ''' <summary>The host's Application and the add-in's names, read only once the add-in has started.</summary>
    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function Lu(Of T)(f As Func(Of T)) As T
        Return f()
    End Function

    Private Shared Function App() As MSProject.Application
        Return Lu(Function() General.MsApp)
    End Function

    Private Shared Function Champ(t As MSProject.Task, id As Func(Of Long)) As String
        ' The add-in's field number comes back as a Long and is cast to PjField, so GetField reads
        ' the custom field the add-in writes rather than a fixed one.
        Return t.GetField(CType(Lu(id), MSProject.PjField))
    End Function

    <Fact>
    Public Sub LesQuatreVuesDeCoutsSAppliquent()
        Dim pj = Chantier()
        Dim ruban = Hote.Ruban()

        ' One click must set view, table, filter and group together; each is checked against the
        ' add-in's own localized names, not literal strings.
        ruban.BtnBudget.PerformClick()
        Assert.Equal(Lu(Function() Langues.vueInscrireBudget), pj.CurrentView)
        Assert.Equal(Lu(Function() Langues.tabInscrireBudget), pj.CurrentTable)
        Assert.Equal(Lu(Function() Langues.filtResCoutVentile), pj.CurrentFilter)
        Assert.Equal(Lu(Function() Langues.grResES), pj.FindView(pj.CurrentView).Group)
        ' Exactly one detail row, cumulative cost, is expected; any other row added would fail
        ' this comparison.
        Assert.Equal({CObj(MSProject.PjTimescaledData.pjCumulativeCost)}, App().Options("DetailStylesAdd"))
        Dim echelle = App().Options("TimescaleEdit")
        Assert.Equal({MSProject.PjTimescaleUnit.pjTimescaleYears, MSProject.PjTimescaleUnit.pjTimescaleMonths}, {echelle(0), echelle(1)})

        Dim boutons = {ruban.BtnPrepVent, ruban.BtnVentClient, ruban.BtnPaiement}
        Dim vues = {Lu(Function() Langues.vuePrepVentilation), Lu(Function() Langues.vueVentilationClient), Lu(Function() Langues.vueDemandePaiement)}
        For i = 0 To 2
            boutons(i).PerformClick()
            Assert.Equal(vues(i), pj.CurrentView)
            Dim vue = pj.FindView(vues(i))
            ' These three views are checked against their own definitions, so the table and filter
            ' must be the ones each view itself names.
            Assert.Equal(vue.Table, pj.CurrentTable)
            Assert.Equal(vue.Filter, pj.CurrentFilter)
        Next
    End Sub

    <Fact>
    Public Sub NoUniqueSelectionneLaTacheOuLeDit()
        Dim pj = Chantier()
        Dim toiture = pj.Tasks("Toiture")

        ' Three inputs: the unique ID Toiture has, a number no task has, and text that is not a
        ' number; only the first selects a task.
        For Each no In {CStr(toiture.UniqueID), "999", "abc"}
            Using d As New Dialogues(Dialogues.Formulaire(Of frmAtteindreUnique)(Sub(f)
                                                                                     f.txtNoUnique.Text = no
                                                                                     ' Clicked once this answer returns, so that its message can be answered.
                                                                                     f.BeginInvoke(New Action(AddressOf f.cmbOK.PerformClick))
                                                                                 End Sub),
                                     Dialogues.Bouton("OK"))
                Hote.Ruban().NoUnique.PerformClick()
                If no <> CStr(toiture.UniqueID) Then
                    Assert.Equal({"Project a parcouru tout le champ sans trouver de correspondance"}, d.Messages)
                Else
                    ' For a found task no message comes, so the OK answer stays unused.
                    Assert.False(d.TousRepondus)
                End If
            End Using
            ' The first pass moves the active cell to Toiture; the two failed searches must leave
            ' it there, so the same name is expected each time.
            Assert.Equal("Toiture", App().ActiveCell.Task.Name)
        Next
    End Sub

    <Fact>
    Public Sub SuivreFinAnnonceLeDeplacementDeLaFinSuivie()
        Dim pj = Chantier()
        Dim toiture = pj.Tasks("Toiture")

        Using d As New Dialogues(Dialogues.Formulaire(Of frmDateDeFin)(Sub(f)
                                                                           f.OptActivite.Checked = True
                                                                           ' Tree nodes are keyed by the task's ID as text and
                                                                           ' searched through all levels; ticking Toiture picks
                                                                           ' it as the finish to follow.
                                                                           f.TrvActivites.Nodes.Find(CStr(toiture.ID), True)(0).Checked = True
                                                                           f.cmdOK.PerformClick()
                                                                       End Sub),
                                 Dialogues.Bouton("OK"))
            Hote.Ruban().DateFin.PerformClick()
            Assert.Equal(Lu(Function() Langues.gmsgSuivreFin), App().StatusBar)
            ' Lengthening Fondations from 5 to 10 days pushes Structure and then Toiture later
            ' through the links, so the followed finish moves and exactly one message appears.
            pj.Tasks("Fondations").Duration = 10 * 480
            Assert.True(d.TousRepondus)
            Assert.StartsWith(Lu(Function() Langues.msg5AppProj), d.Messages.Single())
        End Using

        ' A second click stops following: the status bar is cleared and a further change to
        ' Fondations raises no message.
        Hote.Ruban().DateFin.PerformClick()
        Assert.Equal("", App().StatusBar)
        Using d As New Dialogues()
            pj.Tasks("Fondations").Duration = 15 * 480
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SuivreFinGardeLeChoixTantQuIlNyAPasUneSeuleActivite()
        Dim pj = Chantier()
        Dim form As frmDateDeFin = Nothing
        Dim cocher = Sub(nom As String, oui As Boolean) form.TrvActivites.Nodes.Find(CStr(pj.Tasks(nom).ID), True)(0).Checked = oui
        ' OK is posted rather than clicked at once, so each warning is shown after the current
        ' handler returns and the next handler in the list answers it.
        Dim ok = Sub() form.BeginInvoke(New Action(AddressOf form.cmdOK.PerformClick))

        ' OK with no activity ticked, then with two: each time the warning, and the choice stays open.
        Using d As New Dialogues(Dialogues.Formulaire(Of frmDateDeFin)(Sub(f)
                                                                           form = f
                                                                           f.OptActivite.Checked = True
                                                                           ok()
                                                                       End Sub),
                                 Sub(m)
                                     ' First warning, with nothing ticked; ticking Toiture and
                                     ' Structure still leaves more than one activity.
                                     Dialogues.Cliquer(m, "OK")
                                     cocher("Toiture", True)
                                     cocher("Structure", True)
                                     ok()
                                 End Sub,
                                 Sub(m)
                                     ' Second warning, with two ticked; unticking Structure leaves
                                     ' only Toiture, so this OK is accepted and no third message
                                     ' comes.
                                     Dialogues.Cliquer(m, "OK")
                                     cocher("Structure", False)
                                     ok()
                                 End Sub)
            Hote.Ruban().DateFin.PerformClick()
            Assert.True(d.TousRepondus)
            Assert.Equal({"Vous ne pouvez choisir qu'une seule activité", "Vous ne pouvez choisir qu'une seule activité"}, d.Messages)
        End Using
        Assert.Equal("Toiture", Lu(Function() SUivre_date_Fin.ActiviteFinale).Name)
        Hote.Ruban().DateFin.PerformClick()
        Assert.Equal("", App().StatusBar)

        ' Closed with the window's close box: nothing is followed.
        Using d As New Dialogues(Dialogues.Formulaire(Of frmDateDeFin)(Sub(f) f.Close()))
            Hote.Ruban().DateFin.PerformClick()
            Assert.True(d.TousRepondus)
        End Using
        Assert.Equal("", App().StatusBar)
        ' Closing without OK must leave following off, not just the status bar empty.
        Assert.False(Lu(Function() SUivre_date_Fin.SuivreFinActif))
    End Sub

    <Fact>
    Public Sub VoirCheminMarqueLaChaineDeLaTache()
        Dim pj = Chantier()
        Dim struct = pj.Tasks("Structure")
        ' Structure is the active cell, Toiture selected with it.
        App().EditGoTo(struct.ID)
        ' Starting on Structure's row, a height of 2 selects Structure and Toiture, with Structure
        ' kept as the active cell.
        App().SelectTaskField(0, "Nom", True, Height:=2)

        Using d As New Dialogues(Dialogues.Formulaire(Of frmChaine)(Sub(f)
                                                                        ' Successors only: from Structure the chain is
                                                                        ' Structure and its successor Toiture, without its
                                                                        ' predecessor Fondations.
                                                                        f.ChkPred.Checked = False
                                                                        f.ChkSuc.Checked = True
                                                                        f.CmdOK.PerformClick()
                                                                    End Sub))
            Hote.Ruban().ChaineLien.PerformClick()
            Assert.True(d.TousRepondus)
        End Using
        Dim oui = Lu(Function() Langues.strOui), non = Lu(Function() Langues.strNon)
        ' In task order Fondations, Structure, Toiture, Finitions, the chain field reads no, yes,
        ' yes, no.
        Assert.Equal({non, oui, oui, non}, pj.Tasks.Cast(Of MSProject.Task).Select(Function(t) Champ(t, Function() General.ChaineID)))
        Assert.Equal(Lu(Function() Langues.filtchaine), pj.CurrentFilter)
        Assert.Equal("Structure", App().ActiveCell.Task.Name)

        ' A task with no link has no chain.
        App().EditGoTo(pj.Tasks("Finitions").ID)
        ' Finitions has neither predecessor nor successor, so OK must bring the no-chain message,
        ' answered here with OK.
        Using d As New Dialogues(Dialogues.Formulaire(Of frmChaine)(Sub(f) f.CmdOK.PerformClick()), Dialogues.Bouton("OK"))
            Hote.Ruban().ChaineLien.PerformClick()
            Assert.Equal({Lu(Function() Langues.msgPasDeChaine)}, d.Messages)
        End Using
        ' After the no-chain message the filter falls back to all tasks instead of the chain
        ' filter applied before.
        Assert.Equal(Lu(Function() Langues.filtAllTAsks), pj.CurrentFilter)

        ' Closed with the window's close box: no chain is looked for.
        Using d As New Dialogues(Dialogues.Formulaire(Of frmChaine)(Sub(f) f.Close()))
            Hote.Ruban().ChaineLien.PerformClick()
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub VerifierEcheancierCodeChaqueTache()
        ' This 35-hour week is what later opens frmHeures.
        Dim pj = Chantier()
        ' The project's options no longer match its calendar's hours.
        pj.HoursPerWeek = 35

        ' Closed with the window's close box: nothing is checked.
        Dim vue = pj.CurrentView
        Using d As New Dialogues(Dialogues.Formulaire(Of frmChoix)(Sub(f)
                                                                       Suivi.Activer(f)
                                                                       f.Close()
                                                                   End Sub))
            Hote.Ruban().Verifier.PerformClick()
            Assert.True(d.TousRepondus)
        End Using
        ' Closing the choice must not switch to the check view.
        Assert.Equal(vue, pj.CurrentView)

        Using d As New Dialogues(Dialogues.Formulaire(Of frmChoix)(Sub(f) f.cmbOK.PerformClick()))
            Hote.Ruban().Verifier.PerformClick()
            Assert.True(d.TousRepondus)
        End Using
        ' Each code field is a comma-separated list of letters, split here so that each letter is
        ' tested on its own.
        Dim codes = pj.Tasks.Cast(Of MSProject.Task).ToDictionary(Function(t) t.Name, Function(t) Champ(t, Function() General.CodeVerID).Split(","c))
        ' The letters follow Chantier's links: Fondations, with no predecessor, gets P; Toiture,
        ' with no successor, gets S and I; Structure, linked on both sides, gets none of the
        ' three; unlinked Finitions gets E.
        Assert.Contains("P", codes("Fondations"))
        Assert.DoesNotContain("P", codes("Structure"))
        Assert.DoesNotContain("S", codes("Structure"))
        Assert.Contains("S", codes("Toiture"))
        Assert.Contains("I", codes("Toiture"))
        Assert.DoesNotContain("I", codes("Structure"))
        Assert.Contains("E", codes("Finitions"))
        ' The text field holds the trimmed label for P, not the bare letter.
        Assert.Contains(Lu(Function() Langues.P).Trim(), Champ(pj.Tasks("Fondations"), Function() General.TexteVerID))
        Assert.Equal(Lu(Function() Langues.vueVerifierEcheancier), pj.CurrentView)

        ' The hours mismatch set above leaves exactly one frmHeures open and visible; the test
        ' closes it so it does not stay open.
        Dim heures = Application.OpenForms.OfType(Of frmHeures)().Single()
        Assert.True(heures.Visible)
        heures.Close()
    End Sub

    <Fact>
    Public Sub VerifierDatesInvalidesMontreLaColonneDeFormule()
        Dim pj = Chantier()

        Hote.Ruban().VerifierDateInv.PerformClick()

        Assert.Equal(Lu(Function() Langues.vueDatesInvalides), pj.CurrentView)
        ' Columns are read as field numbers so they can be compared with the add-in's field ID,
        ' and that field must also carry a formula.
        Dim colonnes = pj.TaskTables(pj.CurrentTable).TableFields.Cast(Of MSProject.TableField).Select(Function(c) CLng(c.Field))
        Assert.Contains(Lu(Function() General.TexteDatesInvID), colonnes)
        Assert.NotEqual("", pj.Def(CInt(Lu(Function() General.TexteDatesInvID))).Formula)
    End Sub

    <Fact>
    Public Sub ComparerEcheancierCodeLesDifferences()
        Dim dossier = CycleDeVie.Dossier()
        Dim pj = Chantier(Path.Combine(dossier, "Tour.mpp"))
        ' Saved first so the file exists on disk to be copied as the earlier schedule.
        pj.SaveAs(pj.FullName)
        File.Copy(pj.FullName, Path.Combine(dossier, "Ancien.mpp"))
        ' The earlier schedule opened beside it (the opening's own notices closed as they come).
        Using New Dialogues()
            App().FileOpenEx(Path.Combine(dossier, "Ancien.mpp"))
            ' Opening makes Ancien.mpp active; Tour.mpp must be active again before the changes
            ' below are made to it.
            App().WindowActivate("Tour.mpp")
        End Using
        ' After the copy: Toiture renamed and lengthened to 6 days, Aménagement added at the end,
        ' Finitions deleted.
        pj.Tasks("Toiture").Name = "Toiture et membrane"
        pj.Tasks("Toiture et membrane").Duration = 6 * 480
        pj.Tasks.Add("Aménagement")
        pj.Tasks("Finitions").Delete()

        Using d As New Dialogues(Dialogues.Formulaire(Of frmComparer)(Sub(f)
                                                                          f.cboAncien.Text = "Ancien.mpp"
                                                                          f.cmdOK.PerformClick()
                                                                      End Sub))
            Hote.Ruban().Comparer.PerformClick()
            Assert.True(d.TousRepondus)
        End Using
        ' Expected, in order: Fondations and Structure unchanged (empty), Toiture et membrane with
        ' two codes, Aménagement with NT, the heading row (empty), then Finitions brought back
        ' with SU, which puts it at position 6.
        Dim codes = pj.Tasks.Cast(Of MSProject.Task).Select(Function(t) Champ(t, Function() General.CodeCompID))
        ' The task found only in the earlier schedule is listed under a heading.
        Assert.Equal({"", "", "ND,DD,", "NT", "", "SU"}, codes)
        Assert.Equal("Finitions", pj.Tasks(6).Name)
        ' The text field repeats the codes as labels in the same comma-joined form, with the first
        ' label trimmed and a trailing comma.
        Assert.Equal(Lu(Function() Langues.ND).Trim() & "," & Lu(Function() Langues.DD) & ",", Champ(pj.Tasks("Toiture et membrane"), Function() General.TexteCompID))
        Assert.Equal("Tour.mpp", App().ActiveProject.Name)
        Assert.Equal(Lu(Function() Langues.vueComparerEcheancier), pj.CurrentView)

        ' Closed by its window's close button, the dialog compares nothing.
        pj.Tasks("Structure").Name = "Structure d'acier"
        Using d As New Dialogues(Dialogues.Formulaire(Of frmComparer)(Sub(f)
                                                                          Suivi.Activer(f)
                                                                          f.Close()
                                                                      End Sub))
            Hote.Ruban().Comparer.PerformClick()
            Assert.True(d.TousRepondus)
        End Using
        ' The rename made after the last comparison gets no code and no row is added, so the count
        ' stays at 6.
        Assert.Equal("", Champ(pj.Tasks("Structure d'acier"), Function() General.CodeCompID))
        Assert.Equal(6, pj.Tasks.Count)

        ' OK with no earlier schedule named: the error leaves calculation and the change checks as they were.
        Using New Dialogues(Dialogues.Formulaire(Of frmComparer)(Sub(f) f.cmdOK.PerformClick()))
            ' With no earlier schedule named, an ArgumentException comes out of the click itself.
            Assert.ThrowsAny(Of ArgumentException)(Sub() Hote.Ruban().Comparer.PerformClick())
        End Using
        Assert.False(Lu(Function() Dessins_Atelier.CopieEnCours))
        Assert.Equal(MSProject.PjCalculation.pjAutomatic, App().Calculation)
    End Sub
End Class
