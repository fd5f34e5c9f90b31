Imports System.Reflection

''' <summary>
''' Answers from the test the dialogs that a job opens, as a user would: each answer in turn gets
''' the next modal window that appears (message boxes included) and fills or clicks it.
''' </summary>
Friend NotInheritable Class Dialogues
    Implements IDisposable

    Private ReadOnly reponses As New Queue(Of Action(Of Form))
    Private ReadOnly vus As New HashSet(Of Form)
    Private WithEvents Minuterie As New Timer With {.Interval = 40}
    ''' <summary>The text of every message box met, and the caption of every window left unanswered.</summary>
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(ParamArray answers As Action(Of Form)())
        For Each a In answers
            reponses.Enqueue(a)
        Next
        Minuterie.Start()
    End Sub

    Private Sub Minuterie_Tick(sender As Object, e As EventArgs) Handles Minuterie.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible AndAlso vus.Add(f) Then
                Dim texte = TexteMessage(f)
                If texte IsNot Nothing Then Messages.Add(texte)
                If reponses.Count > 0 Then
                    reponses.Dequeue()(f)
                Else
                    Messages.Add("(non répondu) " & f.Text)
                    f.Close()
                End If
                Exit For
            End If
        Next
    End Sub

    Private Shared Function TexteMessage(f As Form) As String
        Dim champ = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(champ Is Nothing, Nothing, CStr(champ.GetValue(f)))
    End Function

    ''' <summary>Clicks the button whose text (without its access key) is one of these.</summary>
    Public Shared Function Bouton(ParamArray textes As String()) As Action(Of Form)
        Return Sub(f) Cliquer(f, textes)
    End Function

    Public Shared Sub Cliquer(f As Control, ParamArray textes As String())
        Dim b = Tous(f).OfType(Of Button)().First(Function(c) textes.Contains(c.Text.Replace("&", "")))
        b.PerformClick()
    End Sub

    ''' <summary>Types a file name into an Open or Save As dialog and accepts it.</summary>
    Public Shared Function Fichier(chemin As String) As Action(Of Form)
        Return Sub(f)
                   For Each c In Tous(f).OfType(Of ComboBox)().Where(Function(x) x.DropDownStyle <> ComboBoxStyle.DropDownList)
                       c.Text = chemin
                   Next
                   Cliquer(f, "Save", "Open")
               End Sub
    End Function

    ''' <summary>Fills a dialog of the add-in, then lets the caller click what it needs.</summary>
    Public Shared Function Formulaire(Of T As Form)(remplir As Action(Of T)) As Action(Of Form)
        Return Sub(f) remplir(DirectCast(f, T))
    End Function

    Private Shared Function Tous(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Tous(x)))
    End Function

    Public ReadOnly Property TousRepondus As Boolean
        Get
            Return reponses.Count = 0
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Minuterie.Stop()
        Minuterie.Dispose()
    End Sub
End Class
