' Stand-in for Microsoft Project's object model (Microsoft.Office.Interop.MSProject): the project
' file. A .mpp here is plain XML holding the whole project (tasks, resources, links, assignments,
' field values, custom field definitions, document properties, tables, filters, groups, views);
' also the inserted-project copy (ConsolidateProjects) and the listing a view exports to.
Imports System.Globalization
Imports System.Reflection
Imports System.Xml.Linq
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.MSProject

    Friend Module ProjectFile
        Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        '--- values: kind letter + invariant text
        Private Function Enc(o As Object) As XAttribute()
            Dim t As String, s As String
            Select Case True
                Case o Is Nothing : Return {New XAttribute("t", "0")}
                Case TypeOf o Is Date : t = "d" : s = CDate(o).ToString("o", Inv)
                Case TypeOf o Is Boolean : t = "b" : s = If(CBool(o), "1", "0")
                Case TypeOf o Is Double : t = "n" : s = CDbl(o).ToString("R", Inv)
                Case TypeOf o Is Integer OrElse TypeOf o Is [Enum] : t = "i" : s = CInt(o).ToString(Inv)
                Case Else : t = "s" : s = CStr(o)
            End Select
            Return {New XAttribute("t", t), New XAttribute("v", s)}
        End Function
        Private Function Dec(e As XElement) As Object
            Dim s = CStr(e.Attribute("v"))
            Select Case CStr(e.Attribute("t"))
                Case "d" : Return Date.Parse(s, Inv, DateTimeStyles.RoundtripKind)
                Case "b" : Return s = "1"
                Case "n" : Return Double.Parse(s, Inv)
                Case "i" : Return Integer.Parse(s, Inv)
                Case "s" : Return s
            End Select
            Return Nothing
        End Function
        Private Function Fields(f As Dictionary(Of Integer, Object)) As IEnumerable(Of XElement)
            Return f.Where(Function(kv) kv.Value IsNot Nothing).Select(Function(kv) New XElement("F", New XAttribute("id", kv.Key), Enc(kv.Value)))
        End Function
        Private Sub ReadFields(e As XElement, f As Dictionary(Of Integer, Object))
            For Each x In e.Elements("F")
                f(CInt(x.Attribute("id"))) = Dec(x)
            Next
        End Sub
        ' Simple (text, number, flag, enum) fields of an object, as attributes, and back.
        Private Function Simple(o As Object) As IEnumerable(Of XElement)
            Return o.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).
                Where(Function(fi) Not fi.IsInitOnly AndAlso (fi.FieldType.IsPrimitive OrElse fi.FieldType.IsEnum OrElse fi.FieldType Is GetType(String))).
                Select(Function(fi) New XElement("P", New XAttribute("n", fi.Name), Enc(If(fi.FieldType.IsEnum, CInt(fi.GetValue(o)), fi.GetValue(o)))))
        End Function
        Private Sub ReadSimple(e As XElement, o As Object)
            For Each p In e.Elements("P")
                Dim fi = o.GetType().GetField(CStr(p.Attribute("n")), BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                If fi IsNot Nothing Then fi.SetValue(o, If(fi.FieldType.IsEnum, [Enum].ToObject(fi.FieldType, Dec(p)), Convert.ChangeType(Dec(p), fi.FieldType, Inv)))
            Next
        End Sub

        Friend Sub Save(pj As Project, file As String)
            Dim root As New XElement("MSProjectFile",
                New XElement("Project", Simple(pj), New XAttribute("workingDays", String.Concat(pj.WorkingDays.Select(Function(b) If(b, "1", "0")))),
                    New XElement("Start", Enc(pj.ProjectStart)), New XElement("StartTime", Enc(pj.DefaultStartTime)), New XElement("FinishTime", Enc(pj.DefaultFinishTime)),
                    New XElement("HoursPerDay", Enc(pj.HoursPerDay)), New XElement("HoursPerWeek", Enc(pj.HoursPerWeek)), New XElement("CurrentDate", Enc(pj.CurrentDate)),
                    New XElement("StatusDate", Enc(If(TypeOf pj.StatusDate Is Date, pj.StatusDate, Nothing))),
                    New XElement("CurrentView", Enc(pj.CurrentView)), New XElement("Display", Enc(pj.DisplayProjectSummaryTask)), New XElement("Manual", Enc(pj.NewTasksCreatedAsManual))),
                New XElement("Summary", Fields(pj.ProjectSummaryTask.F)),
                New XElement("Tasks", pj.TaskList.Select(Function(t) New XElement("Task", New XAttribute("uid", t.Uid), New XAttribute("level", t.Level), Fields(t.F)))),
                New XElement("Resources", pj.ResourceList.Select(Function(r) New XElement("Resource", New XAttribute("uid", r.Uid), Fields(r.F)))),
                New XElement("Links", pj.Links.Select(Function(l) New XElement("Link", New XAttribute("from", l.From.Uid), New XAttribute("to", l.To.Uid),
                    New XAttribute("type", CInt(l.LinkType)), New XAttribute("lag", l.LagMinutes.ToString("R", Inv))))),
                New XElement("Assignments", pj.AssignmentList.Select(Function(a) New XElement("Assignment", New XAttribute("task", a.Task.Uid),
                    New XAttribute("resource", a.Resource.Uid), New XAttribute("units", a.Units.ToString("R", Inv))))),
                New XElement("CustomFields", pj.CustomFields.Select(Function(kv) New XElement("Field", New XAttribute("id", kv.Key), Simple(kv.Value),
                    kv.Value.ValueList.Select(Function(v) New XElement("Value", New XAttribute("v", v(0)), New XAttribute("d", v(1)))),
                    New XElement("IndicatorOptions", kv.Value.IndicatorOptions.Select(Function(o) New XElement("O", o))),
                    kv.Value.Indicators.Select(Function(i) New XElement("Indicator", New XAttribute("test", i(0)), New XAttribute("v", i(1)), New XAttribute("type", i(2)),
                        New XAttribute("criteria", i(3)), New XAttribute("p6", i(4))))))),
                New XElement("DocumentProperties", pj.Props.List.Select(Function(p) New XElement("Property", New XAttribute("name", p.Name), New XAttribute("type", CInt(p.Type)), Enc(p.Value)))),
                New XElement("Tables", pj.Tables.Select(Function(t) New XElement("Table", New XAttribute("name", t.Name), New XAttribute("task", t.IsTask),
                    t.Settings.Select(Function(kv) New XElement("Setting", New XAttribute("n", kv.Key), Enc(kv.Value))),
                    t.TableFields.List.Select(Function(c) New XElement("Column", Simple(c), New XAttribute("wrap", c.AutoWrap)))))),
                New XElement("Filters", pj.FilterList.Select(Function(f) New XElement("Filter", New XAttribute("name", f.Name), New XAttribute("task", f.IsTask), Simple(f),
                    f.Criteria.Select(Function(c) New XElement("Criterion", Simple(c)))))),
                New XElement("Groups", pj.GroupList.Select(Function(g) New XElement("Group", New XAttribute("name", g.Name), New XAttribute("task", g.IsTask),
                    New XAttribute("showSummary", g.ShowSummary), New XAttribute("assignments", g.GroupAssignments),
                    g.GroupCriteria.List.Select(Function(c) New XElement("Criterion", New XAttribute("field", c.FieldName), New XAttribute("ascending", c.Ascending),
                        New XAttribute("assignment", c.Assignment), c.Format.Select(Function(o) New XElement("Format", Enc(o)))))))),
                New XElement("Views", pj.ViewList.Select(Function(v) New XElement("View", New XAttribute("name", v.Name), New XAttribute("single", TypeOf v Is ViewSingle), Simple(v)))),
                New XElement("Options", pj.App.Options.Select(Function(kv) New XElement("Option", New XAttribute("name", kv.Key), kv.Value.Select(Function(o) New XElement("V", Enc(o)))))))
            Dim dir = IO.Path.GetDirectoryName(file)
            If dir <> "" Then IO.Directory.CreateDirectory(dir)
            root.Save(file)
        End Sub

        Friend Sub Load(pj As Project, file As String, Optional withOptions As Boolean = True)
            Dim root = XElement.Load(file)
            ' Only XML with the root MSProjectFile loads here. A .mpp saved by Project itself is a
            ' binary file, so it fails with this exception instead of opening.
            If root.Name <> "MSProjectFile" Then Throw New IO.InvalidDataException("""" & file & """ is not a project file.")
            Dim p = root.Element("Project")
            ReadSimple(p, pj)
            Dim wd = CStr(p.Attribute("workingDays"))
            For i = 0 To 6 : pj.WorkingDays(i) = wd(i) = "1"c : Next
            pj.SetStart(CDate(Dec(p.Element("Start"))))
            pj.DefaultStartTime = Dec(p.Element("StartTime")) : pj.DefaultFinishTime = Dec(p.Element("FinishTime"))
            pj.HoursPerDay = Dec(p.Element("HoursPerDay")) : pj.HoursPerWeek = Dec(p.Element("HoursPerWeek"))
            pj.CurrentDate = Dec(p.Element("CurrentDate")) : pj.StatusDate = If(Dec(p.Element("StatusDate")), CObj(pj.App.NAText))
            pj.CurrentView = CStr(Dec(p.Element("CurrentView")))
            pj.DisplayProjectSummaryTask = CBool(Dec(p.Element("Display"))) : pj.NewTasksCreatedAsManual = CBool(Dec(p.Element("Manual")))
            ReadFields(root.Element("Summary"), pj.ProjectSummaryTask.F)
            Dim tasks As New Dictionary(Of Integer, Task), res As New Dictionary(Of Integer, Resource)
            For Each e In root.Element("Tasks").Elements()
                Dim t As New Task(pj) With {.Uid = CInt(e.Attribute("uid")), .Level = CInt(e.Attribute("level"))}
                ReadFields(e, t.F)
                pj.TaskList.Add(t) : tasks(t.Uid) = t
            Next
            For Each e In root.Element("Resources").Elements()
                Dim r As New Resource(pj) With {.Uid = CInt(e.Attribute("uid"))}
                ReadFields(e, r.F)
                pj.ResourceList.Add(r) : res(r.Uid) = r
            Next
            For Each e In root.Element("Links").Elements()
                pj.Links.Add(New TaskDependency(tasks(CInt(e.Attribute("from"))), tasks(CInt(e.Attribute("to"))), CType(CInt(e.Attribute("type")), PjTaskLinkType), Double.Parse(CStr(e.Attribute("lag")), Inv)))
            Next
            For Each e In root.Element("Assignments").Elements()
                pj.AssignmentList.Add(New Assignment(tasks(CInt(e.Attribute("task"))), res(CInt(e.Attribute("resource"))), Double.Parse(CStr(e.Attribute("units")), Inv)))
            Next
            For Each e In root.Element("CustomFields").Elements()
                Dim d = pj.Def(CInt(e.Attribute("id")))
                ReadSimple(e, d)
                For Each v In e.Elements("Value") : d.ValueList.Add({CStr(v.Attribute("v")), CStr(v.Attribute("d"))}) : Next
                d.IndicatorOptions = e.Element("IndicatorOptions").Elements().Select(Function(o) o.Value).ToArray()
                For Each i In e.Elements("Indicator")
                    d.Indicators.Add({CInt(i.Attribute("test")), CStr(i.Attribute("v")), CInt(i.Attribute("type")), CInt(i.Attribute("criteria")), CStr(i.Attribute("p6"))})
                Next
            Next
            For Each e In root.Element("DocumentProperties").Elements()
                pj.Props.Add(CStr(e.Attribute("name")), False, CInt(e.Attribute("type")), Dec(e))
            Next
            pj.Tables.Clear() : pj.FilterList.Clear() : pj.GroupList.Clear() : pj.ViewList.Clear()
            For Each e In root.Element("Tables").Elements()
                Dim t As New Table(pj, CStr(e.Attribute("name")), CBool(e.Attribute("task")))
                For Each s In e.Elements("Setting") : t.Settings(CStr(s.Attribute("n"))) = Dec(s) : Next
                For Each c In e.Elements("Column")
                    Dim col As New TableField("") With {.AutoWrap = CBool(c.Attribute("wrap"))}
                    ReadSimple(c, col)
                    t.TableFields.List.Add(col)
                Next
                pj.Tables.Add(t)
            Next
            For Each e In root.Element("Filters").Elements()
                Dim f As New Filter(pj, CStr(e.Attribute("name")), CBool(e.Attribute("task")))
                ReadSimple(e, f)
                For Each c In e.Elements("Criterion")
                    Dim fc As New FilterCriterion
                    ReadSimple(c, fc)
                    f.Criteria.Add(fc)
                Next
                pj.FilterList.Add(f)
            Next
            For Each e In root.Element("Groups").Elements()
                Dim g As New Group(pj, CStr(e.Attribute("name")), CBool(e.Attribute("task"))) With {.ShowSummary = CBool(e.Attribute("showSummary")), .GroupAssignments = CBool(e.Attribute("assignments"))}
                For Each c In e.Elements("Criterion")
                    g.GroupCriteria.List.Add(New GroupCriterion With {.FieldName = CStr(c.Attribute("field")), .Ascending = CBool(c.Attribute("ascending")),
                        .Assignment = CBool(c.Attribute("assignment")), .Format = c.Elements("Format").Select(Function(x) Dec(x)).ToArray()})
                Next
                pj.GroupList.Add(g)
            Next
            For Each e In root.Element("Views").Elements()
                Dim v = If(CBool(e.Attribute("single")), New ViewSingle(pj, CStr(e.Attribute("name"))), New View(pj, CStr(e.Attribute("name"))))
                ReadSimple(e, v)
                pj.ViewList.Add(v)
            Next
            For Each e In If(withOptions, root.Element("Options").Elements(), Enumerable.Empty(Of XElement)())
                pj.App.Options(CStr(e.Attribute("name"))) = e.Elements().Select(Function(x) Dec(x)).ToArray()
            Next
            pj.Schedule()
        End Sub

        ' ConsolidateProjects into the same window: the file's tasks, under a summary task named
        ' after it, are copied in before row `at`, with their links and (by name) resources.
        Friend Function Insert(pj As Project, file As String, at As Integer) As Task
            ' Project's ConsolidateProjects inserts each file as a subproject that by default
            ' stays linked to its source file. Here the file's tasks, links and assignments are
            ' copied into this project once, and later edits to the file never reach them.
            Dim src As New Project(pj.App, IO.Path.GetFileName(file))
            Load(src, file, False)
            Dim pos = Math.Max(0, Math.Min(at - 1, pj.TaskList.Count))
            ' At the level of the task above, one deeper below a summary (Project's smart insert).
            Dim baseLevel = If(pos = 0, 1, pj.TaskList(pos - 1).Level + If(pj.TaskList(pos - 1).IsSummary, 1, 0))
            Dim head As New Task(pj) With {.Uid = pj.NextTaskUid, .Level = baseLevel}
            pj.NextTaskUid += 1
            head.F(PjField.pjTaskName) = IO.Path.GetFileNameWithoutExtension(file)
            Dim copies As New Dictionary(Of Task, Task)
            Dim added As New List(Of Task) From {head}
            For Each t In src.TaskList
                Dim c As New Task(pj) With {.Uid = pj.NextTaskUid, .Level = t.Level + baseLevel}
                pj.NextTaskUid += 1
                For Each kv In t.F : c.F(kv.Key) = kv.Value : Next
                copies(t) = c : added.Add(c)
            Next
            pj.TaskList.InsertRange(pos, added)
            For Each l In src.Links
                pj.Links.Add(New TaskDependency(copies(l.From), copies(l.To), l.LinkType, l.LagMinutes))
            Next
            For Each a In src.AssignmentList
                Dim r = pj.FindResource(a.Resource.Name)
                If r Is Nothing Then
                    r = New Resource(pj) With {.Uid = pj.NextResourceUid}
                    pj.NextResourceUid += 1
                    For Each kv In a.Resource.F : r.F(kv.Key) = kv.Value : Next
                    pj.ResourceList.Add(r)
                End If
                pj.AssignmentList.Add(New Assignment(copies(a.Task), r, a.Units))
            Next
            Return head
        End Function

        ' Export of the current view: a plain text listing of what it shows - view, table and
        ' filter names, the page header and footer set for the view, the table's column titles,
        ' then one tab-separated line per row that passes the filter.
        Friend Sub ExportView(pj As Project, file As String)
            Dim resourceView = pj.ShowsResources()
            Dim cols = pj.ShownColumns()
            If cols.Count = 0 Then cols = {"ID", "Name"}.Select(Function(n) New KeyValuePair(Of Integer, String)(FromName(n, resourceView, pj), n)).ToList()
            Dim ids = cols.Select(Function(c) c.Key).ToList()
            Dim lines As New List(Of String) From {
                "View: " & pj.CurrentView, "Table: " & pj.CurrentTable, "Filter: " & pj.CurrentFilter}
            For Each part In {"Header", "Footer"}
                For Each kv In pj.App.Options.Where(Function(o) o.Key.StartsWith("FilePageSetup" & part & ":" & pj.CurrentView & ":", StringComparison.OrdinalIgnoreCase))
                    lines.Add(part & " " & CType(CInt(kv.Key.Substring(kv.Key.LastIndexOf(":"c) + 1)), PjAlignment).ToString().Substring(2) & ": " & Replace(CStr(kv.Value(0)), vbCrLf, " / "))
                Next
            Next
            lines.Add(String.Join(vbTab, cols.Select(Function(c) c.Value)))
            If resourceView Then
                lines.AddRange(pj.ShownResources().Select(Function(r) String.Join(vbTab, ids.Select(Function(i) r.GetField(i)))))
            Else
                lines.AddRange(pj.ShownTasks().Select(Function(t) String.Join(vbTab, ids.Select(Function(i) t.GetField(i)))))
            End If
            IO.File.WriteAllLines(file, lines)
        End Sub

        ' A task (a resource) passes a filter when its criteria, read in order with their And/Or,
        ' hold; a row with Parenthesis opens a group, joined to what comes before by that row's
        ' And/Or; summary tasks pass only when the filter shows them. Criteria asking the user (a value
        ' in quotes ending with "?") are not asked and hold.
        Friend Function FilterPasses(pj As Project, f As Filter, row As Object) As Boolean
            If f.Criteria.Count = 0 Then Return True
            Dim t = TryCast(row, Task)
            If t IsNot Nothing AndAlso t.IsSummary AndAlso Not f.ShowSummaryTasks Then Return False
            Dim result = True, group = True
            Dim first = True, groupOr = False
            For Each c In f.Criteria
                Dim ok As Boolean
                If c.Value.TrimEnd().EndsWith("?") Then
                    ok = True
                Else
                    Dim id = FromName(c.Field, t Is Nothing, pj)
                    ok = Criteria.Passes(pj, If(t IsNot Nothing, t.GetField(id), DirectCast(row, Resource).GetField(id)), Kind(id), c.Test, c.Value, False)
                End If
                Dim orOp = c.Operation.Equals("Or", StringComparison.OrdinalIgnoreCase) OrElse c.Operation.Equals("Ou", StringComparison.OrdinalIgnoreCase)
                If c.Parenthesis AndAlso Not first Then
                    result = If(groupOr, result OrElse group, result AndAlso group)
                    group = ok : groupOr = orOp
                Else
                    group = If(first, ok, If(orOp, group OrElse ok, group AndAlso ok))
                End If
                first = False
            Next
            Return If(groupOr, result OrElse group, result AndAlso group)
        End Function
    End Module

End Namespace
