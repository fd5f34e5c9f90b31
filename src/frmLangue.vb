''' <summary>
''' Offers the two entries of LanguesPossibles in a combo box, preselecting one from the Office
''' application's locale, and on OK stores the pick in the shared ChoixLangue as a locale code
''' before closing.
''' </summary>
Public Class FrmLangue

    Private Sub FrmLangue_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = CaptfrmLangue
        Dim I As Integer
        For I = 0 To 1
            CboLangue.Items.Add(LanguesPossibles(I))
        Next
        ' An English or French locale (primary language 9 or 12) preselects its item; any other
        ' locale starts with nothing selected.
        Select Case MsApp.Application.LocaleID() And &H3FF
            Case 9
                CboLangue.SelectedItem = "English"
            Case 12
                CboLangue.SelectedItem = "Français"
        End Select
        CmdOK.Text = strOK
    End Sub

    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles CmdOK.Click
        ' The first listed item gives 1036 and the second 1033; with nothing selected, ChoixLangue
        ' keeps its earlier value and the form still closes.
        Select Case CboLangue.SelectedItem
            Case LanguesPossibles(0)
                ChoixLangue = 1036
            Case LanguesPossibles(1)
                ChoixLangue = 1033
        End Select
        Me.Close()
    End Sub

    Private Sub CboLangue_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboLangue.SelectedIndexChanged

    End Sub
End Class
