' Lets the user pick two open Microsoft Project files, a current one and an older one, from the
' projects the shared application object holds. On OK it stores both names in General and sets
' Cancel False; every other way out leaves Cancel True for the caller to check.
Imports MSProject = Microsoft.Office.Interop.MSProject

Public Class frmComparer
    Private Sub frmComparer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        For Each fich As MSProject.Project In General.MsApp.Projects
            cboActuel.Items.Add(fich.Name)
            cboAncien.Items.Add(fich.Name)
        Next
        ' The current project defaults to the active one, while the older one starts blank.
        cboActuel.Text = General.MsApp.ActiveProject.Name
        cboAncien.Text = ""

        Label1.Text = Langues.lbl1frmComparer
        Label2.Text = Langues.lbl2frmComparer
        
        Me.Text = Langues.captfrmComparer
    End Sub

    Private Sub frmComparer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Only OK sets this False; Cancel, Escape and the window's close button leave it True.
        General.Cancel = True
        ' Activated also runs after Load on first display, so clearing first stops names appearing
        ' twice.
        cboActuel.Items.Clear()
        cboAncien.Items.Clear()
        For Each fich As MSProject.Project In General.MsApp.Projects
            cboActuel.Items.Add(fich.Name)
            cboAncien.Items.Add(fich.Name)
        Next
        cboActuel.Text = General.MsApp.ActiveProject.Name
        cboAncien.Text = ""

    End Sub

    Private Sub cmdAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnuler.Click
        General.Cancel = True
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Text is read as shown, so an unchosen older project passes an empty name.
        General.NomAncien = cboAncien.Text
        General.NomActuel = cboActuel.Text
        General.Cancel = False
        Me.Close()
    End Sub
End Class
