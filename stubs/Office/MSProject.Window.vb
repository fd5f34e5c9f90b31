' Stand-in for Microsoft Project's object model: what the host's window reads and does, as
' Project's own window would (the rows and columns the current view shows, the selected rows,
' the window losing focus).
Namespace Microsoft.Office.Interop.MSProject
    Partial Public Class Project
        ''' <summary>The current table's columns: field number and title.</summary>
        Public Function ShownColumns() As List(Of KeyValuePair(Of Integer, String))
            Dim table = Tables.Find(Function(t) t.IsTask AndAlso t.Name.Equals(CurrentTable, StringComparison.OrdinalIgnoreCase))
            If table Is Nothing Then Return New List(Of KeyValuePair(Of Integer, String))
            Return table.TableFields.List.Select(Function(c) New KeyValuePair(Of Integer, String)(FromName(c.FieldName, False, Me), If(c.Title <> "", c.Title, c.FieldName))).ToList()
        End Function

        ''' <summary>The tasks the current filter keeps, in ID order.</summary>
        Public Function ShownTasks() As List(Of Task)
            Dim filter = FilterList.Find(Function(f) f.IsTask AndAlso f.Name.Equals(CurrentFilter, StringComparison.OrdinalIgnoreCase))
            Return TaskList.Where(Function(t) filter Is Nothing OrElse FilterPasses(Me, filter, t)).ToList()
        End Function

        ''' <summary>The rows the user selected; the first is the active cell's row.</summary>
        Public Sub SelectTasks(rows As IEnumerable(Of Task))
            Selected.Clear()
            Selected.AddRange(rows)
        End Sub
    End Class

    Partial Public Class Application
        ''' <summary>The project window lost the focus to another program.</summary>
        Public Sub DeactivateWindow()
            If ActiveProject IsNot Nothing Then Guard("WindowDeactivate", Sub() RaiseEvent WindowDeactivate(ActiveProject.Window))
        End Sub
    End Class
End Namespace
