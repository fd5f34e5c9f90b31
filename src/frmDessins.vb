' Adds a drawing, sample and/or technical sheet item to the active Microsoft Project schedule and
' links its delivery task to chosen successor tasks. Load sorts the resources that have
' assignments into an approver combo and a specialty combo, and creates four default approver
' resources when no approver is found. Choosing a specialty fills a flat list of that specialty's
' tasks, while the all button shows a tree of the whole outline instead. Whichever picker is
' enabled is the one cmdOK_Click reads successors from. OK checks the inputs, creates the item
' through CreerDessins, links it, recalculates the project and writes derived dates into custom
' fields.
Imports MSProject = Microsoft.Office.Interop.MSProject
Public Class frmdessins


    Private Sub frmdessins_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Cancel is shared state; clearing it on each load means that only a click on the cancel
        ' button during this showing sets it.
        Cancel = False

        ' With no resources the message shows and Load returns early, skipping the captions and
        ' combo filling, but the form still opens.
        If MsApp.ActiveProject.ResourceCount = 0 Then
            MsgBox(msg8frmDessins)
            Return
        End If
        'Set captions according to selected language
        Me.Text = Langues.CaptfrmDessins
        Label1.Text = Langues.lbl1frmDessins
        Label2.Text = Langues.lbl2frmDessins
        Label3.Text = Langues.lbl3frmDessins
        Label5.Text = Langues.lbl5frmDessins
        Label6.Text = Langues.lbl6frmDessins
        Label7.Text = Langues.lbl7frmDessins
        Label11.Text = Langues.lbl11frmDessins
        lblFab.Text = Langues.lblfabfrmDessins
        Frame2.Text = Langues.fra2frmDessins
        Frame3.Text = Langues.fra3frmDessins
        chkDessin.Text = Langues.chkDessinfrmDessins
        chkEchantillon.Text = Langues.chkEchantillonfrmDessins
        chkFiche.Text = Langues.chkFichefrmDessins
        Label9.Text = Langues.strJours
        lbljoursfab.Text = Langues.strJours
        cmdAnnuler.Text = Langues.strAnnuler
        cmdTous.Text = Langues.strTous

        'Add resources to combo boxs
        For Each Ressource As MSProject.Resource In MsApp.ActiveProject.Resources
            ' Resources with no assignments are skipped, so neither combo offers them.
            If Ressource.Assignments.Count = 0 Then Continue For
            ' The resource group, compared with the consultant group name, decides whether the
            ' resource is an approver or a specialty.
            If Ressource.Group = Langues.strGroupeConsultant Then
                cobApprobation.Items.Add(Ressource.Name)
            Else
                cobSpecialite.Items.Add(Ressource.Name)
            End If
        Next

        'If no resource in approval group create them
        If cobApprobation.Items.Count = 0 Then
            'Add approver differently from send so will be seen first in selection
            On Error Resume Next
            ' On Error Resume Next lets the code test Err.Number after the lookup. Error 1101 is
            ' taken as a missing resource, which is then added, and On Error GoTo 0 restores
            ' normal error handling. The same steps repeat for the other three approvers.
            Dim Approbateur As MSProject.Resource = MsApp.ActiveProject.Resources.Item(strArchitecte)
            If Err.Number = 1101 Then
                MsApp.ActiveProject.Resources.Add(strArchitecte)
            End If
            On Error GoTo 0
            ' The name goes into the combo whether the resource already existed or was just
            ' created.
            cobApprobation.Items.Add(strArchitecte)

            On Error Resume Next
            Approbateur = MsApp.ActiveProject.Resources.Item(strStructure)
            If Err.Number = 1101 Then
                MsApp.ActiveProject.Resources.Add(strStructure)
            End If
            On Error GoTo 0
            cobApprobation.Items.Add(strStructure)

            On Error Resume Next
            Approbateur = MsApp.ActiveProject.Resources.Item(strMecanique)
            If Err.Number = 1101 Then
                MsApp.ActiveProject.Resources.Add(strMecanique)
            End If
            On Error GoTo 0
            cobApprobation.Items.Add(strMecanique)

            On Error Resume Next
            Approbateur = MsApp.ActiveProject.Resources.Item(strElectricite)
            If Err.Number = 1101 Then
                MsApp.ActiveProject.Resources.Add(strElectricite)
            End If
            On Error GoTo 0
            cobApprobation.Items.Add(strElectricite)
        End If


        'set default values
        txtSection.Text = ""
        txtNoDessin.Text = ""
        txtNomDessin.Text = ""
        ' Clearing cobSpecialite.Text can raise its TextChanged handler, which rebuilds the
        ' successor list.
        cobSpecialite.Text = ""
        cobApprobation.Text = ""
        chkDessin.Checked = False

    End Sub

    Private Sub cobSpecialite_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cobSpecialite.TextChanged

        ' The button caption mirrors the specialty text, and each change rebuilds the list, so
        ' typing rebuilds it on every keystroke.
        cmdSpecialite.Text = cobSpecialite.Text
        Creer_Liste_Successeurs(cobSpecialite.Text)

    End Sub

    ''' <summary>
    ''' Makes the flat list the active picker by hiding and disabling the tree, since cmdOK_Click
    ''' chooses its source by the list's Enabled state. A row is added for each non-summary task
    ''' whose ResourceNames contain NomSpec anywhere as a substring and whose TypeActID field is 0.
    ''' The first row, if any, is focused and selected, so OK links to it unless the user changes
    ''' the selection.
    ''' </summary>
    Public Sub Creer_Liste_Successeurs(ByVal NomSpec As String)

        TrvActivites.Enabled = False
        TrvActivites.Visible = False
        livActivites.Items.Clear()
        'Create a list of possible successor
        For Each Tsk As MSProject.Task In MsApp.ActiveProject.Tasks
            ' Blank rows in the task table come back as Nothing and are skipped.
            If Tsk Is Nothing Then Continue For
            If Tsk.Summary = False And InStr(Tsk.ResourceNames, NomSpec) <> 0 And Tsk.GetField(TypeActID) = 0 Then
                ' The ID goes in the first column and the name in the second. Linking later takes
                ' the task kept in the row's Tag, since adding the drawing moves the IDs.
                livActivites.Items.Add(CStr(Tsk.ID)).SubItems.Add(Tsk.Name)
                livActivites.Items(livActivites.Items.Count - 1).Tag = Tsk
            End If
        Next
        livActivites.Visible = True
        livActivites.Enabled = True
        If livActivites.Items.Count > 0 Then
            livActivites.Items.Item(0).Focused = True
            livActivites.Items.Item(0).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Switches to the tree picker. Disabling the list makes cmdOK_Click read successors from the
    ''' tree instead. The tree is rebuilt from scratch with the project summary task as root, keyed
    ''' by task ID, and each top-level outline child is passed with its new node to CreerNoeud.
    ''' BeginUpdate and EndUpdate hold repainting until the tree is filled.
    ''' </summary>
    Private Sub cmdTous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTous.Click

        livActivites.Visible = False
        livActivites.Enabled = False
        TrvActivites.Visible = True
        TrvActivites.Enabled = True

        TrvActivites.BeginUpdate()
        TrvActivites.Nodes.Clear()
        TrvActivites.Nodes.Add(MsApp.ActiveProject.ProjectSummaryTask.ID.ToString, MsApp.ActiveProject.ProjectSummaryTask.Name)
        For Each Tache As Object In MsApp.ActiveProject.ProjectSummaryTask.OutlineChildren
            CreerNoeud(TrvActivites.Nodes(0).Nodes.Add(Tache.ID, Tache.Name), Tache)
        Next

        TrvActivites.EndUpdate()
        TrvActivites.Nodes(0).Expand()

    End Sub

    Private Sub cmdSpecialite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpecialite.Click

        ' Rebuilds the list even when the text is unchanged, which also brings the list back after
        ' the tree was shown.
        Creer_Liste_Successeurs(cobSpecialite.Text)

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'After Verication, will add dessin to wbs
        Dim Successeurs, SuccesseursNT As New Collection
        Dim i As Integer
        Dim Flag As Boolean


        'Check for required data
        If String.IsNullOrEmpty(txtNomDessin.Text) Then
            MsgBox(msg2frmDessins, vbCritical, strAvertissement)
            Exit Sub
        End If
        If String.IsNullOrEmpty(txtNoDessin.Text) Then
            MsgBox(msg10frmDessins, vbCritical, strAvertissement)
            Exit Sub
        End If
        If String.IsNullOrEmpty(cobSpecialite.Text) Then
            MsgBox(msg3frmDessins, vbCritical, strAvertissement)
            Exit Sub
        End If
        If String.IsNullOrEmpty(cobApprobation.Text) Then
            MsgBox(msg4frmDessins, vbCritical, strAvertissement)
            Exit Sub
        End If
        If Not (chkDessin.Checked = True Or chkEchantillon.Checked = True Or chkFiche.Checked = True) Then
            MsgBox(msg5frmDessins, vbCritical, strAvertissement)
            Exit Sub
        End If
        If String.IsNullOrEmpty(txtDureePrep.Text) Then
            MsgBox(msg6frmDessins, vbCritical, strAvertissement)
            Exit Sub
        End If
        If String.IsNullOrEmpty(txtDureeFab.Text) Then
            MsgBox(msg7frmDessins, vbCritical, strAvertissement)
            Exit Sub
        End If

        'Get quotation item name
        gstrNomSelection = MsApp.ActiveCell.Task.Name

        ' In tree mode TreeActSelected starts at the root node and fills SuccesseursNT, whose
        ' values are then used as indexes into Tasks.
        If Not livActivites.Enabled Then TreeActSelected(TrvActivites.Nodes(0), SuccesseursNT)
        ' The tasks checked in the tree are kept before the drawing is added, since adding it moves
        ' the IDs.
        Dim TachesNT As New Collection
        For Each NoTsk In SuccesseursNT
            TachesNT.Add(MsApp.ActiveProject.Tasks(NoTsk))
        Next
        ' Yes stops here; No goes on and adds the item without a successor from the picker in use.
        If (livActivites.Enabled And livActivites.SelectedItems.Count = 0) Or (Not livActivites.Enabled And SuccesseursNT.Count = 0) Then
            'Flag so no successor selected
            If MsgBox(msg1frmDessins, vbYesNo + vbCritical, strAvertissement) = vbYes Then Exit Sub
        End If
        'Set to default values
        Dim NatureDessin, NatureEchantillon, NatureFiche As String
        ' Each chosen nature is marked "X". The lengths of these strings later give
        ' EtablirCodeDessin its three booleans.
        If chkDessin.Checked = True Then
            NatureDessin = "X"
        Else : NatureDessin = ""
        End If
        If chkEchantillon.Checked = True Then
            NatureEchantillon = "X"
        Else : NatureEchantillon = ""
        End If
        If chkFiche.Checked = True Then
            NatureFiche = "X"
        Else : NatureFiche = ""
        End If
        If String.IsNullOrEmpty(txtDureeFab.Text) Then
            txtDureeFab.Text = "1"
        End If

        'Create the new item in the WBS
        CreerDessins(txtNoDessin.Text, txtSection.Text, txtNomDessin.Text, NatureDessin, NatureEchantillon, NatureFiche, _
                     cobSpecialite.Text, txtDureePrep.Text, cobApprobation.Text, txtDureeFab.Text)
        ' TypeDes is the code read by the date blocks at the end of this method.
        Dim TypeDes As Integer = EtablirCodeDessin(NatureDessin.Length <> 0, NatureEchantillon.Length <> 0, NatureFiche.Length <> 0)

        ' Successeurs holds only one name, the delivery task: strFabLiv, a space, then the drawing
        ' name. Each chosen successor therefore gets one finish-to-start link from that task.
        Successeurs.Add(strFabLiv & " " & txtNomDessin.Text)
        Flag = False
        'if cancel then remove any link
        Dim NomFab As String = ""

        If livActivites.Enabled = True Then
            For i = 0 To livActivites.SelectedItems.Count - 1
                For Each LeSucc As String In Successeurs
                    ' The delivery task is looked up by name. The successor is the task object
                    ' stored in the row's Tag.
                    MsApp.ActiveProject.Tasks(LeSucc).LinkSuccessors( _
                    livActivites.SelectedItems(i).Tag, MSProject.PjTaskLinkType.pjFinishToStart)
                Next
            Next
            Flag = True
        Else
            For Each Tsk In TachesNT
                For Each LeSucc As String In Successeurs
                    MsApp.ActiveProject.Tasks(LeSucc).LinkSuccessors( _
                    Tsk, MSProject.PjTaskLinkType.pjFinishToStart)
                Next
            Next
            Flag = True
        End If

        'Update Project
        MsApp.CalculateProject()

        'Set the Delivery date of drawings to the finishing date of preparation of drawings
        NomFab = prefixFabDessins & txtNomDessin.Text
        Dim LivTsk As MSProject.Task = MsApp.ActiveProject.Tasks(NomFab)

        ' The task needs at least one successor here. ARecevoirARchID receives that first
        ' successor's Finish.
        LivTsk.SetField(ARecevoirARchID, LivTsk.SuccessorTasks(1).Finish)

        ' For type 11, the code checks the three tasks just above by ID, for example 39, 38 and 37
        ' for ID 40. It writes LivRequiseID on the first summary found, using the successor of the
        ' first successor.
        If LivTsk.GetField(TypeActID) = 11 Then
            'Set the required information for the approval milestones
            'a) Set received from customer on parent summary task
            For i = 1 To 3
                If MsApp.ActiveProject.Tasks(LivTsk.ID - i).Summary Then
                    MsApp.ActiveProject.Tasks(LivTsk.ID - i).SetField(LivRequiseID, LivraisonRequise(LivTsk.SuccessorTasks(1).SuccessorTasks(1)))
                    Exit For
                End If
            Next
        End If

        'Set the required informations for the approved drawings
        If LivTsk.GetField(TypeActID) = gcstPreparationDessin Then
            ' For a preparation-type task, the same required-delivery value goes on the task
            ' itself rather than on a summary.
            LivTsk.SetField(LivRequiseID, LivraisonRequise(LivTsk.SuccessorTasks(1).SuccessorTasks(1)))
        End If
        If Flag = False Then
            MsgBox(msg9frmDessins & NomFab)
        End If

        'Set date requiered for the drawings documents

        'Les dessins au plan a preparer
        If TypeDes = 1 Or TypeDes = 4 Or TypeDes = 7 Or TypeDes = 5 Then
            ' Codes 1, 4, 5 and 7 include a drawing, codes 2, 4, 6 and 7 a sample, and codes 3, 5,
            ' 6 and 7 a sheet. For example, code 5 runs the drawing and sheet blocks and skips the
            ' sample block. In each block the required date is the preparation task's Finish moved
            ' forward by the free slack of its successor's successor, using Project's DateAdd on
            ' the project calendar.
            LivTsk = MsApp.ActiveProject.Tasks(prefixPrepDessins & txtNomDessin.Text)
            Dim dat As Date = MsApp.DateAdd(LivTsk.Finish, LivTsk.SuccessorTasks(1).SuccessorTasks(1).FreeSlack)
            LivTsk.SetField(DessinRequisID, dat)
        End If

        'Les echantillons a preparer
        If TypeDes = 2 Or TypeDes = 4 Or TypeDes = 6 Or TypeDes = 7 Then
            ' Same rule as the drawing block, applied to the sample preparation task.
            LivTsk = MsApp.ActiveProject.Tasks(prefixPrepEchantillon & txtNomDessin.Text)
            Dim dat As Date = MsApp.DateAdd(LivTsk.Finish, LivTsk.SuccessorTasks(1).SuccessorTasks(1).FreeSlack)
            LivTsk.SetField(DessinRequisID, dat)
        End If

        'Les fiches techniques a preparer
        If TypeDes = 3 Or TypeDes = 5 Or TypeDes = 6 Or TypeDes = 7 Then
            ' Same rule again, applied to the technical sheet preparation task.
            LivTsk = MsApp.ActiveProject.Tasks(prefixPrepFiche & txtNomDessin.Text)
            Dim dat As Date = MsApp.DateAdd(LivTsk.Finish, LivTsk.SuccessorTasks(1).SuccessorTasks(1).FreeSlack)
            LivTsk.SetField(DessinRequisID, dat)
        End If

        ' Closing here leaves Cancel False, as Load set it.
        Me.Close()

    End Sub

    Private Sub cmdAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnuler.Click

        ' Setting Cancel records the dismissal before the form closes; nothing is added to the
        ' project.
        Cancel = True
        Me.Close()

    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrvActivites.AfterSelect


    End Sub

    Private Sub Frame1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cobSpecialite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cobSpecialite.SelectedIndexChanged

    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub
End Class
