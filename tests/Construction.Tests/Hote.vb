Imports System.Globalization
Imports System.Threading

''' <summary>The host program as a user starts it: its window and the ribbon tab's buttons.</summary>
Public Class FenetreDeLHote

    ''' <summary>
    ''' Walks the control tree depth-first, yielding each child and then its descendants, so buttons
    ''' nested in panels are found; the root control itself is never yielded.
    ''' </summary>
    Private Shared Function Tous(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Tous(x)))
    End Function

    <Fact>
    Public Sub LaFenetreMontreLOngletEtAProposRepond()
        ' Both cultures are set to fr-CA so that the French captions and message text asserted
        ' below match.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("fr-CA")
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("fr-CA")
        Using fenetre = ConstructionHost.Hote.Ouvrir({})
            fenetre.Show()
            Dim boutons = Tous(fenetre).OfType(Of Button)().ToList()
            ' Trucs et conseils is a button that the add-in never switches.
            Assert.Equal({"Réinitialiser", "Paramètres", "Aide"},
                         boutons.Where(Function(b) b.Enabled AndAlso b.Text <> "Trucs et conseils").Select(Function(b) b.Text))

            ' The About item is in the Aide button's context menu, which is shown first, as a user
            ' would open it.
            Dim menuAide = boutons.Single(Function(b) b.Text = "Aide").ContextMenuStrip
            menuAide.Show()
            Using d As New Dialogues(Dialogues.Bouton("OK"))
                menuAide.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Au sujet de").PerformClick()
                ' The About box is answered OK, and its text is compared exactly, including the CR
                ' LF between its two lines.
                Assert.Equal({"AddIn Debug version" & vbCrLf & "Projet créé sans Addin"}, d.Messages)
            End Using
        End Using
    End Sub
End Class
