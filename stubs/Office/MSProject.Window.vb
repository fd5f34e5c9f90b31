' Stand-in for Microsoft Project's object model: what the host's window reads and does, as
' Project's own window would (the views its menu lists, the rows and columns the current view
' shows, the selected rows, the window losing focus).
Namespace Microsoft.Office.Interop.MSProject
    Partial Public Class Project
        ''' <summary>The views listed in Project's View menu.</summary>
        Public Function ViewsInMenu() As List(Of String)
            Return ViewList.Where(Function(v) v.ShowInMenu).Select(Function(v) v.Name).ToList()
        End Function

        ''' <summary>Whether the current view is a resource view (sheet, usage, form or graph).</summary>
        Public Function ShowsResources() As Boolean
            Dim v = FindView(CurrentView)
            Return v IsNot Nothing AndAlso {PjViewScreen.pjResourceSheet, PjViewScreen.pjResourceUsage, PjViewScreen.pjResourceForm, PjViewScreen.pjResourceGraph}.Contains(CType(v.Screen, PjViewScreen))
        End Function

        ''' <summary>The current table's columns: field number and title (with none, the field's name, a custom field's own).</summary>
        Public Function ShownColumns() As List(Of KeyValuePair(Of Integer, String))
            Dim res = ShowsResources()
            Dim table = Tables.Find(Function(t) t.IsTask = Not res AndAlso t.Name.Equals(CurrentTable, StringComparison.OrdinalIgnoreCase))
            If table Is Nothing Then Return New List(Of KeyValuePair(Of Integer, String))
            Return table.TableFields.List.Select(Function(c)
                                                     Dim id = FromName(c.FieldName, res, Me)
                                                     Dim d As CustomFieldDef = Nothing
                                                     Dim nom = If(CustomFields.TryGetValue(id, d) AndAlso d.Name <> "", d.Name, c.FieldName)
                                                     Return New KeyValuePair(Of Integer, String)(id, If(c.Title <> "", c.Title, nom))
                                                 End Function).ToList()
        End Function

        ''' <summary>The tasks the current filter keeps, in ID order.</summary>
        Public Function ShownTasks() As List(Of Task)
            Dim filter = FilterList.Find(Function(f) f.IsTask AndAlso f.Name.Equals(CurrentFilter, StringComparison.OrdinalIgnoreCase))
            Return TaskList.Where(Function(t) filter Is Nothing OrElse FilterPasses(Me, filter, t)).ToList()
        End Function

        ''' <summary>The resources the current filter keeps, in ID order.</summary>
        Public Function ShownResources() As List(Of Resource)
            Dim filter = FilterList.Find(Function(f) Not f.IsTask AndAlso f.Name.Equals(CurrentFilter, StringComparison.OrdinalIgnoreCase))
            Return ResourceList.Where(Function(r) filter Is Nothing OrElse FilterPasses(Me, filter, r)).ToList()
        End Function

        ''' <summary>The rows the user selected; the first is the active cell's row.</summary>
        Public Sub SelectTasks(rows As IEnumerable(Of Task))
            Selected.Clear()
            Selected.AddRange(rows)
        End Sub

        ''' <summary>The rows the project has selected (by the user or the add-in); none when nothing is.</summary>
        Public Function SelectedRows() As List(Of Task)
            Selected.RemoveAll(Function(t) Not TaskList.Contains(t))
            Return Selected.ToList()
        End Function
    End Class

    Partial Public Class Application
        ''' <summary>The project window lost the focus to another program.</summary>
        Public Sub DeactivateWindow()
            If ActiveProject IsNot Nothing Then Guard("WindowDeactivate", Sub() RaiseEvent WindowDeactivate(ActiveProject.Window))
        End Sub
    End Class
End Namespace
