' Compares the active project's calendar hours for each working weekday with the project's default
' start, finish, hours-per-day and hours-per-week options. Activation clears and rebuilds the list
' view. Entering the list view rewrites the same cells in place, so it relies on the column layout
' that activation built. The options button opens the working-time dialog and closes the form once
' the daily-hours check passes. Cancel sets the Cancel flag, which activation resets to False.
Imports Microsoft.Office.Interop.MSProject
Public Class frmHeures
    Public projet As Project


    Private Sub frmHeures_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.lblAvertissement.Text = Langues.lblAvertissement1 & General.ProjetActuel.Calendar.Name & Langues.lblAvertissement2
        livHeures.HeaderStyle = ColumnHeaderStyle.Nonclickable
        livHeures.View = System.Windows.Forms.View.Details
        General.Cancel = False

        Dim totHrsJrsSem As Double
        Dim totHrsJrsSem2 As Object
        totHrsJrsSem2 = 0

        livHeures.Items.Clear()
        'code ajouté
        For i = 0 To 3
            ' Four rows in a fixed order: start time, finish time, hours per day and hours per
            ' week. The code below addresses them by these indexes.
            livHeures.Items.Add(Langues.msgfrmheures(i))
        Next

        Dim WrkDayCount As Int16 = 0
        livHeures.Columns.Clear()
        livHeures.Columns.Add("")
        ' Calendar weekdays are indexed 1 to 7 while the day-name array is zero-based, hence i -
        ' 1. Only working days get a column.
        For i = 1 To 7
            With General.ProjetActuel.Calendar.WeekDays(i)
                If .Working Then
                    livHeures.Columns.Add(Langues.strNomJours(i - 1))
                    ' A day's hours are the sum of both shift lengths. If HeureNum gives 8 and 12
                    ' for the first shift and 13 and 17 for the second, the day totals 4 + 4 = 8.
                    totHrsJrsSem = VerifierEcheancier.HeureNum($"{.Shift1.Finish}") - VerifierEcheancier.HeureNum($"{.Shift1.Start}") + VerifierEcheancier.HeureNum($"{.Shift2.Finish}") - VerifierEcheancier.HeureNum($"{.Shift2.Start}")
                    livHeures.Items(0).SubItems.Add(.Shift1.Start)
                    livHeures.Items(1).SubItems.Add(.Shift2.Finish)
                    livHeures.Items(2).SubItems.Add(totHrsJrsSem)
                    totHrsJrsSem2 = totHrsJrsSem2 + totHrsJrsSem
                    livHeures.Items(3).SubItems.Add("")
                    WrkDayCount += 1
                End If
            End With
        Next

        ' Sub-item 0 holds the row label, so index WrkDayCount is the last working-day column.
        ' With five working days, the weekly total lands in sub-item 5.
        livHeures.Items(3).SubItems(WrkDayCount).Text = totHrsJrsSem2 'heures realistes par semaine

        'options du projet 
        livHeures.Columns.Add(Langues.strOptionProjet)
        ' Only the last eight characters of each default time string are kept, which drops any
        ' leading date part.
        livHeures.Items(0).SubItems.Add(Strings.Right(General.ProjetActuel.DefaultStartTime.ToString, 8))
        livHeures.Items(1).SubItems.Add(Strings.Right(General.ProjetActuel.DefaultFinishTime, 8))
        livHeures.Items(2).SubItems.Add(General.ProjetActuel.HoursPerDay)
        livHeures.Items(3).SubItems.Add(General.ProjetActuel.HoursPerWeek)


        livHeures.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

    End Sub

    Private Sub cmbOptions_Click(sender As Object, e As EventArgs) Handles cmbOptions.Click
        'changement d'entrée
        MsApp.ChangeWorkingTimeEx(General.ProjetActuel.Calendar.Name, Reflection.Missing.Value, Reflection.Missing.Value, General.ProjetActuel.Name)

        ' The form stays open until the daily-hours check on the project returns True.
        If VerifierEcheancier.VerifierHeuresJournaliere(General.ProjetActuel) Then
            Me.Close()
        End If
    End Sub

    Private Sub ccmbAnnuler_Click(sender As Object, e As EventArgs) Handles ccmbAnnuler.Click
        Cancel = True
        Me.Close()
    End Sub

    Private Sub livHeures_Enter(sender As System.Object, e As System.EventArgs) Handles livHeures.Enter
        Dim column As Int16 = 0
        Dim totHrsJrsSem As Double
        Dim totHrsJrsSem2 As Object
        totHrsJrsSem2 = 0
        For i = 1 To 7
            With General.ProjetActuel.Calendar.WeekDays(i)
                If .Working Then
                    totHrsJrsSem = VerifierEcheancier.HeureNum($"{.Shift1.Finish}") - VerifierEcheancier.HeureNum($"{.Shift1.Start}") + VerifierEcheancier.HeureNum($"{.Shift2.Finish}") - VerifierEcheancier.HeureNum($"{.Shift2.Start}")
                    ' column counts the working days seen so far, so column + 1 points at the same
                    ' sub-item that activation added for this day.
                    livHeures.Items(0).SubItems(column + 1).Text = .Shift1.Start
                    livHeures.Items(1).SubItems(column + 1).Text = .Shift2.Finish 'changement
                    livHeures.Items(2).SubItems(column + 1).Text = totHrsJrsSem
                    totHrsJrsSem2 = totHrsJrsSem2 + totHrsJrsSem
                    column += 1
                End If
            End With
        Next
        ' After the loop, column + 1 is the project-options column.
        livHeures.Items(0).SubItems(column + 1).Text = Strings.Right(General.ProjetActuel.DefaultStartTime.ToString, 8)
        livHeures.Items(1).SubItems(column + 1).Text = Strings.Right(General.ProjetActuel.DefaultFinishTime, 8)
        livHeures.Items(2).SubItems(column + 1).Text = General.ProjetActuel.HoursPerDay
        livHeures.Items(3).SubItems(column + 1).Text = General.ProjetActuel.HoursPerWeek

    End Sub


    Private Sub frmHeures_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Text = Langues.CaptfrmHeures

    End Sub

    Private Sub LblNvP_Click(sender As Object, e As EventArgs) Handles LblOuverture.Click

    End Sub
End Class
