' Fills the time options dialog from a project and writes the user's choices back. On load, it
' sets the localized captions and fills the start and finish boxes with half-hour times. It then
' shows the project's default start and finish times and its hours per day and per week. On OK, it
' passes these four values to MsApp.OptionsCalendar and closes.
Imports Microsoft.Office.Interop
Public Class frmOptionTemps

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub OptionTemps_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Text = captfrmOptionTemps
        Label1.Text = lbl1frmOptionTemps
        Label2.Text = lbl2frmOptionTemps
        Label3.Text = lbl3frmOptionTemps
        Label4.Text = lbl4frmOptionTemps
        Label5.Text = lbl5frmOptionTemps
        Label6.Text = lbl6frmOptionTemps

        'Récupère les options de temps par défaut
        Dim strHeureConvert As String
        Dim Proj As MSProject.Project

        ' With no active project, the shared ProjetOuvre supplies the defaults instead.
        If IsNothing(MsApp.ActiveProject) Then
            Proj = ProjetOuvre
        Else
            Proj = MsApp.ActiveProject
        End If
        Dim iboucle As Integer = 0
        ' The bound is inclusive, so each box gets 48 entries, from 00:00 to 23:30.
        Do While iboucle <= 23
            ' Hours 0 to 9 get a leading zero so every entry has two hour digits, e.g. 9 gives
            ' "09:00" and "09:30".
            If iboucle > 9 Then
                strHeureConvert = iboucle.ToString
            Else : strHeureConvert = "0" & iboucle.ToString
            End If
            cboDebut.Items.Add(strHeureConvert & ":00")
            cboDebut.Items.Add(strHeureConvert & ":30")
            cboFin.Items.Add(strHeureConvert & ":00")
            cboFin.Items.Add(strHeureConvert & ":30")
            iboucle += 1
        Loop
        ExtraireHeure(Proj.DefaultStartTime.ToString)
        ' The finish box also sets SelectedItem, which picks a list entry only when the extracted
        ' text equals one of the half-hour strings.
        cboDebut.Text = ExtraireHeure(Proj.DefaultStartTime.ToString)
        cboFin.Text = ExtraireHeure(Proj.DefaultFinishTime.ToString)
        cboFin.SelectedItem = ExtraireHeure(Proj.DefaultFinishTime.ToString)
        ' A NumericUpDown throws ArgumentOutOfRangeException if the project's value lies outside
        ' the control's Minimum or Maximum.
        spnJours.Value = Proj.HoursPerDay
        SpnSemaine.Value = Proj.HoursPerWeek
    End Sub

    Private Sub cmbOK_Click(sender As System.Object, e As System.EventArgs) Handles cmbOK.Click
        'Sauvegarde les paramètres
        With MsApp
            ' Start, finish, hours per day and hours per week are passed as text in argument
            ' positions three to six, and the other arguments are omitted.
            .OptionsCalendar(, , cboDebut.Text, cboFin.Text, spnJours.Value.ToString, SpnSemaine.Value.ToString, , , , )
        End With

        Me.Close()
    End Sub

    Private Sub spnJours_ValueChanged(sender As System.Object, e As System.EventArgs) Handles spnJours.ValueChanged

    End Sub

    Private Sub Label2_Click(sender As System.Object, e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label7_Click(sender As System.Object, e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub Label6_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Label3_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click

    End Sub
End Class
