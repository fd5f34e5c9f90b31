' Stand-in for Microsoft Project's main window: the add-in's ribbon tab as groups of buttons, the
' File, Task and View menus, a grid of the active project's tasks or resources (the rows and
' columns of the current view) and a status line with the current view, table and filter.
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Tools.Ribbon

Public Class FenetrePrincipale
    Inherits Form

    Private ReadOnly MsApp As MSProject.Application
    Private ReadOnly Boutons As New Dictionary(Of Button, RibbonControl)
    Private ReadOnly Bulles As New ToolTip
    Private ReadOnly Grille As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                      .SelectionMode = DataGridViewSelectionMode.CellSelect, .RowHeadersWidth = 24}
    Private ReadOnly Etat As New ToolStripStatusLabel
    Private ReadOnly Affichage As New ToolStripMenuItem("Affichage")
    Private Remplissage As Boolean
    ' The add-in's modal dialogs that are showing, the last one on top.
    Private ReadOnly Modales As New List(Of Form)

    ' Columns every grid of tasks (of resources) shows first; the current table's columns follow.
    Private Shared ReadOnly ColonnesFixes As MSProject.PjField() = {MSProject.PjField.pjTaskID, MSProject.PjField.pjTaskName, MSProject.PjField.pjTaskDuration,
        MSProject.PjField.pjTaskStart, MSProject.PjField.pjTaskFinish, MSProject.PjField.pjTaskPredecessors, MSProject.PjField.pjTaskResourceNames}
    Private Shared ReadOnly ColonnesRessources As MSProject.PjField() = {MSProject.PjField.pjResourceID, MSProject.PjField.pjResourceName}

    Public Sub New(app As MSProject.Application, ruban As RibbonBase)
        MsApp = app
        Text = "Construction"
        Width = 1200 : Height = 700
        Dim onglet = ruban.Tabs(0)
        Dim bande As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        For Each groupe In onglet.Groups
            ' Buttons in columns of three, as a ribbon group lays them out.
            Dim cadre As New GroupBox With {.Text = groupe.Label}
            Dim x = 6, largeur = 0
            For i = 0 To groupe.Items.Count - 1
                Dim b = CreerBouton(groupe.Items(i))
                b.Text = groupe.Items(i).Label
                b.Location = New Drawing.Point(x, 18 + (i Mod 3) * 28)
                cadre.Controls.Add(b)
                largeur = Math.Max(largeur, b.PreferredSize.Width)
                If i Mod 3 = 2 OrElse i = groupe.Items.Count - 1 Then x += largeur + 4 : largeur = 0
            Next
            cadre.Size = New Drawing.Size(x + 4, 108)
            bande.Controls.Add(cadre)
        Next

        Dim menu As New MenuStrip
        Dim fichier As New ToolStripMenuItem("Fichier")
        fichier.DropDownItems.Add("Nouveau", Nothing, Sub() Agir(Sub() MsApp.NewProjectFile()))
        fichier.DropDownItems.Add("Ouvrir...", Nothing, Sub() Ouvrir())
        fichier.DropDownItems.Add("Enregistrer", Nothing, Sub() Agir(Sub() MsApp.FileSave()))
        fichier.DropDownItems.Add("Enregistrer sous...", Nothing, Sub() Agir(Sub() MsApp.FileSaveAs()))
        fichier.DropDownItems.Add("Fermer", Nothing, Sub() Agir(Sub() MsApp.FileCloseEx()))
        For Each controle In ruban.OfficeMenu.Items.OfType(Of RibbonButton)()
            fichier.DropDownItems.Add(controle.Label, Nothing, Sub() Agir(AddressOf controle.PerformClick))
        Next
        Dim tache As New ToolStripMenuItem("Tâche")
        tache.DropDownItems.Add("Insérer une tâche", Nothing, Sub() Agir(AddressOf InsererTache))
        tache.DropDownItems.Add("Supprimer la tâche", Nothing, Sub() Agir(AddressOf SupprimerTache))
        menu.Items.AddRange({fichier, tache, Affichage})

        Dim statut As New StatusStrip
        statut.Items.Add(Etat)
        Controls.Add(Grille)
        Controls.Add(bande)
        Controls.Add(menu)
        Controls.Add(statut)
        MainMenuStrip = menu

        AddHandler RibbonComponent.Changed, Sub() MettreAJourRuban()
        AddHandler Grille.SelectionChanged, AddressOf SelectionChangee
        AddHandler Grille.CellValueChanged, AddressOf CelluleModifiee
        AddHandler Grille.KeyDown, AddressOf Touche
        AddHandler Application.Idle, AddressOf ReactiverFenetres
        AddHandler Disposed, Sub() RemoveHandler Application.Idle, AddressOf ReactiverFenetres
        MettreAJourRuban()
        Afficher()
    End Sub

    Private Function CreerBouton(controle As RibbonControl) As Button
        Dim b As New Button With {.AutoSize = True, .Height = 26}
        Boutons(b) = controle
        Dim menu = TryCast(controle, RibbonMenu)
        If menu Is Nothing Then
            AddHandler b.Click, Sub() Agir(AddressOf DirectCast(controle, RibbonButton).PerformClick)
        Else
            Dim liste As New ContextMenuStrip
            For Each element In menu.Items.OfType(Of RibbonButton)()
                Dim item = liste.Items.Add(element.Label, Nothing, Sub() Agir(AddressOf element.PerformClick))
                item.Tag = element
            Next
            AddHandler liste.Opening, Sub()
                                          For Each item As ToolStripItem In liste.Items
                                              Dim element = DirectCast(item.Tag, RibbonButton)
                                              item.Text = element.Label
                                              item.Enabled = element.Enabled
                                          Next
                                      End Sub
            b.ContextMenuStrip = liste
            AddHandler b.Click, Sub() liste.Show(b, 0, b.Height)
        End If
        Return b
    End Function

    ''' <summary>Labels, tips and Enabled as the add-in last set them.</summary>
    Private Sub MettreAJourRuban()
        For Each paire In Boutons
            paire.Key.Text = paire.Value.Label
            paire.Key.Enabled = paire.Value.Enabled
            Dim bouton = TryCast(paire.Value, RibbonButton)
            If bouton IsNot Nothing Then Bulles.SetToolTip(paire.Key, bouton.ScreenTip)
        Next
    End Sub

    ''' <summary>Runs what the user asked for, then shows the project as it now is.</summary>
    Private Sub Agir(action As Action)
        Dim avant = If(MsApp.ActiveProject Is Nothing, Nothing, MsApp.ActiveProject.SelectedRows())
        Try
            action()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Microsoft Project")
        End Try
        Afficher(avant)
    End Sub

    Private Sub Ouvrir()
        Using dialogue As New OpenFileDialog With {.Filter = "Projets (*.mpp)|*.mpp|Tous les fichiers|*.*"}
            If dialogue.ShowDialog(Me) = DialogResult.OK Then Agir(Sub() MsApp.FileOpenEx(dialogue.FileName))
        End Using
    End Sub

    Private Function Colonnes(pj As MSProject.Project) As List(Of KeyValuePair(Of Integer, String))
        Dim liste = If(pj.ShowsResources(), ColonnesRessources, ColonnesFixes).Select(Function(f) New KeyValuePair(Of Integer, String)(f, MsApp.FieldConstantToFieldName(f))).ToList()
        liste.AddRange(pj.ShownColumns().Where(Function(c) Not liste.Any(Function(x) x.Key = c.Key)))
        Return liste
    End Function

    ''' <summary>The grid and the status line for the active project and its current view.</summary>
    Public Sub Afficher(Optional selectionAvant As List(Of MSProject.Task) = Nothing)
        Dim position As Drawing.Point? = Nothing
        If Grille.CurrentCell IsNot Nothing Then position = New Drawing.Point(Grille.CurrentCell.ColumnIndex, Grille.CurrentCell.RowIndex)
        Remplissage = True
        Grille.Rows.Clear()
        Grille.Columns.Clear()
        Dim pj = MsApp.ActiveProject
        If pj IsNot Nothing Then
            Text = pj.Name & " - Construction"
            For Each c In Colonnes(pj)
                Dim colonne = Grille.Columns(Grille.Columns.Add("c" & c.Key, c.Value))
                colonne.Tag = c.Key
                colonne.ReadOnly = c.Key = MSProject.PjField.pjTaskID OrElse c.Key = MSProject.PjField.pjResourceID
            Next
            For Each t In If(pj.ShowsResources(), pj.ShownResources().Cast(Of Object)(), pj.ShownTasks())
                Dim ligne = Grille.Rows(Grille.Rows.Add(Grille.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) CObj(t.GetField(CType(c.Tag, MSProject.PjField)))).ToArray()))
                ligne.Tag = t
            Next
            Etat.Text = String.Format("Affichage : {0}   Table : {1}   Filtre : {2}   {3}", pj.CurrentView, pj.CurrentTable, pj.CurrentFilter,
                                      If(TypeOf MsApp.StatusBar Is String, MsApp.StatusBar, ""))
        Else
            Text = "Construction"
            Etat.Text = ""
        End If
        Remplissage = False
        ' Where the action selected other tasks (the add-in's Find, say), the cursor stands on the first of them; else it stays where the user left it.
        Dim choisies = If(pj Is Nothing OrElse pj.ShowsResources(), New List(Of MSProject.Task), pj.SelectedRows())
        Dim choisie = Grille.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(l) choisies.Contains(TryCast(l.Tag, MSProject.Task)))
        If choisie IsNot Nothing AndAlso (selectionAvant Is Nothing OrElse Not choisies.SequenceEqual(selectionAvant)) Then
            position = New Drawing.Point(If(position Is Nothing, 0, position.Value.X), choisie.Index)
        End If
        If position IsNot Nothing AndAlso position.Value.Y < Grille.Rows.Count AndAlso position.Value.X < Grille.Columns.Count Then
            Grille.CurrentCell = Grille.Rows(position.Value.Y).Cells(position.Value.X)
        End If
        SelectionChangee(Nothing, EventArgs.Empty)
        ListerVues()
    End Sub

    Private Function LignesChoisies() As List(Of MSProject.Task)
        Return Grille.SelectedCells.Cast(Of DataGridViewCell)().OrderBy(Function(c) c.RowIndex).Select(Function(c) Grille.Rows(c.RowIndex).Tag).OfType(Of MSProject.Task)().Distinct().ToList()
    End Function

    Private Sub SelectionChangee(sender As Object, e As EventArgs)
        If Remplissage OrElse MsApp.ActiveProject Is Nothing Then Return
        MsApp.ActiveProject.SelectTasks(LignesChoisies())
    End Sub

    ''' <summary>An edited cell goes through the model (the task's or the resource's SetField), which asks the add-in first.</summary>
    Private Sub CelluleModifiee(sender As Object, e As DataGridViewCellEventArgs)
        If Remplissage OrElse e.RowIndex < 0 Then Return
        Dim t = Grille.Rows(e.RowIndex).Tag
        Dim valeur = Grille.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        BeginInvoke(New Action(Sub() Agir(Sub() t.SetField(CType(Grille.Columns(e.ColumnIndex).Tag, MSProject.PjField), If(valeur Is Nothing, "", valeur.ToString())))))
    End Sub

    Private Sub Touche(sender As Object, e As KeyEventArgs)
        If Grille.IsCurrentCellInEditMode Then Return
        If e.KeyCode = Keys.Insert Then Agir(AddressOf InsererTache) : e.Handled = True
        If e.KeyCode = Keys.Delete Then Agir(AddressOf SupprimerTache) : e.Handled = True
    End Sub

    ''' <summary>A new task above the selected row (at the end when no row is selected).</summary>
    Private Sub InsererTache()
        Dim pj = MsApp.ActiveProject
        Dim choix = LignesChoisies()
        If choix.Count = 0 Then pj.Tasks.Add() Else pj.Tasks.Add(Before:=choix(0).ID)
    End Sub

    Private Sub SupprimerTache()
        For Each t In LignesChoisies()
            t.Delete()
        Next
    End Sub

    Protected Overrides Sub OnDeactivate(e As EventArgs)
        MyBase.OnDeactivate(e)
        ' Only when another program takes the focus, not the add-in's own dialogs nor this window's menus.
        BeginInvoke(New Action(Sub() If Form.ActiveForm Is Nothing AndAlso Not MenuOuvert() Then MsApp.DeactivateWindow()))
    End Sub

    Private Function MenuOuvert() As Boolean
        Return MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().Any(Function(m) m.DropDown.Visible) OrElse
               Boutons.Keys.Any(Function(b) b.ContextMenuStrip IsNot Nothing AndAlso b.ContextMenuStrip.Visible)
    End Function

    ''' <summary>
    ''' On Windows, a modal dialog that ends with Hide gives the input back to the window under it;
    ''' Mono's WinForms leaves that window disabled. The top dialog, or with none every window, takes
    ''' input again.
    ''' </summary>
    Private Sub ReactiverFenetres(sender As Object, e As EventArgs)
        Dim visibles = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
        Modales.RemoveAll(Function(f) Not (f.Visible AndAlso f.Modal))
        Modales.AddRange(visibles.Where(Function(f) f.Modal AndAlso Not Modales.Contains(f)))
        Dim dessus As Form = If(Modales.Count = 0, Me, Modales.Last())
        Dim rendues = If(Modales.Count = 0, visibles, {dessus}.ToList()).Where(Function(f) Not f.Enabled).ToList()
        For Each f In rendues
            f.Enabled = True
        Next
        ' The keyboard goes back to the top one.
        If rendues.Count > 0 Then
            dessus.Activate()
            If dessus.ActiveControl IsNot Nothing Then dessus.ActiveControl.Focus()
        End If
    End Sub

    ''' <summary>The View menu: the active project's views that are shown in menus, applied as Project applies them.</summary>
    Private Sub ListerVues()
        Affichage.DropDownItems.Clear()
        If MsApp.ActiveProject Is Nothing Then Return
        For Each nom In MsApp.ActiveProject.ViewsInMenu()
            Dim item = DirectCast(Affichage.DropDownItems.Add(nom, Nothing, Sub() Agir(Sub() MsApp.ViewApply(nom))), ToolStripMenuItem)
            item.Checked = nom = MsApp.ActiveProject.CurrentView
        Next
    End Sub
End Class
