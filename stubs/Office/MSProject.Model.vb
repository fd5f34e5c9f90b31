' Stand-in for Microsoft Project's object model (Microsoft.Office.Interop.MSProject): the
' in-memory project - projects, tasks with their outline, links and assignments, resources,
' custom field definitions, the calendar and the plain scheduler behind Start/Finish/slack.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.MSProject

    ' Project's collections: an item by 1-based position or by name, Count, For Each.
    Public MustInherit Class ListBase(Of T As Class)
        Implements IEnumerable
        Friend MustOverride Function Items() As List(Of T)
        Friend MustOverride Function Named(x As T, name As String) As Boolean
        Default Public ReadOnly Property Item(Index As Object) As T
            Get
                Dim l = Items()
                If TypeOf Index Is String Then
                    Dim r = l.Find(Function(x) Named(x, CStr(Index)))
                    If r Is Nothing Then Throw New ArgumentException("""" & CStr(Index) & """ is not in " & GetType(T).Name & "s.")
                    Return r
                End If
                Dim i = CInt(Index)
                If i < 1 OrElse i > l.Count Then Throw New ArgumentException("There is no " & GetType(T).Name & " " & i & ".")
                Return l(i - 1)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Items().Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items().ToList().GetEnumerator()
        End Function
    End Class

    Public Class Projects
        Inherits ListBase(Of Project)
        Friend ReadOnly List As New List(Of Project)
        Friend Overrides Function Items() As List(Of Project)
            Return List
        End Function
        Friend Overrides Function Named(x As Project, name As String) As Boolean
            Return Same(x.Name, name) OrElse Same(x.FullName, name) OrElse (name.IndexOfAny({"\"c, "/"c}) >= 0 AndAlso Same(x.FullName, IO.Path.GetFullPath(name)))
        End Function
    End Class

    ' A custom field's definition in a project (name, formula, value list, indicators...).
    Friend Class CustomFieldDef
        Public Name As String = "", Title As String = "", Formula As String = ""
        Public Attribute As PjCustomFieldAttribute, SummaryCalc As PjSummaryCalc = PjSummaryCalc.pjCalcNone
        Public GraphicalIndicators, Required, AssignmentRollup, ListDefault, RestrictToList, AllowAdditionalItems, AppendNewValues, ShowDataInToolTips As Boolean
        Public DefaultValue As String = "", SortOrder As Integer
        Public ReadOnly ValueList As New List(Of String())          ' {value, description}
        Public ReadOnly Indicators As New List(Of Object())         ' {test, value, indicator, criteria, p6}
        Public IndicatorOptions As String() = {"", "", ""}
    End Class

    Public Class Project
        Friend ReadOnly App As Application
        Friend ReadOnly TaskList As New List(Of Task)
        Friend ReadOnly ResourceList As New List(Of Resource)
        Friend ReadOnly Links As New List(Of TaskDependency)
        Friend ReadOnly AssignmentList As New List(Of Assignment)
        Friend ReadOnly CustomFields As New Dictionary(Of Integer, CustomFieldDef)
        Friend ReadOnly Props As New DocumentProperties
        Friend ReadOnly Tables As New List(Of Table)
        Friend ReadOnly FilterList As New List(Of Filter)
        Friend ReadOnly GroupList As New List(Of Group)
        Friend ReadOnly ViewList As New List(Of View)
        Friend ReadOnly Selected As New List(Of Task)
        Friend ReadOnly WorkingDays As Boolean() = {False, True, True, True, True, True, False}   ' Sunday..Saturday
        Friend NextTaskUid As Integer = 1, NextResourceUid As Integer = 1
        Friend IsReadOnly As Boolean
        Friend WriteResPassword As String = ""         ' the write-reservation password given to Save As, kept in the file
        Private _name As String, _file As String = ""
        Private _start As Date, _startTime As Date = Date.FromOADate(0).AddHours(8), _finishTime As Date = Date.FromOADate(0).AddHours(17)
        Private _hoursPerDay As Double = 8, _hoursPerWeek As Double = 40
        Private _statusDate As Object, _currentDate As Object = Now
        Private ReadOnly _summary As Task
        Private ReadOnly _window As Window

        Friend Sub New(app As Application, name As String)
            Me.App = app : _name = name
            _start = Date.Today + _startTime.TimeOfDay
            _summary = New Task(Me) With {.IsProjectSummary = True}
            _window = New Window(Me)
            ' Project's own views, tables and filters, in the language of its interface.
            Dim fr = app.French
            Dim entry = If(fr, "Entrée", "Entry"), allT = If(fr, "Toutes les tâches", "All Tasks"), allR = If(fr, "Toutes les ressources", "All Resources")
            Tables.Add(New Table(Me, entry, True)) : Tables.Add(New Table(Me, entry, False))
            For Each f In {"ID", "Indicators", "Name", "Duration", "Start", "Finish", "Predecessors", "Resource Names"}
                Tables(0).TableFields.List.Add(New TableField(f))
            Next
            For Each f In {"ID", "Name", "Type", "Material Label", "Group"}
                Tables(1).TableFields.List.Add(New TableField(f, True))
            Next
            FilterList.Add(New Filter(Me, allT, True)) : FilterList.Add(New Filter(Me, allR, False))
            For Each v In {(If(fr, "Diagramme de Gantt", "Gantt Chart"), PjViewScreen.pjGantt, True), (If(fr, "Tableau des tâches", "Task Sheet"), PjViewScreen.pjTaskSheet, True),
                           (If(fr, "Fiche détaillée de tâche", "Task Form"), PjViewScreen.pjTaskForm, True), (If(fr, "Tableau des ressources", "Resource Sheet"), PjViewScreen.pjResourceSheet, False),
                           (If(fr, "Utilisation des ressources", "Resource Usage"), PjViewScreen.pjResourceUsage, False)}
                Dim view As New ViewSingle(Me, v.Item1)
                view.Apply(v.Item2, True, entry, If(v.Item3, allT, allR), Nothing, False)
                ViewList.Add(view)
            Next
            CurrentView = ViewList(0).Name : CurrentTable = entry : CurrentFilter = allT
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property
        Public ReadOnly Property FullName As String
            Get
                Return If(_file = "", _name, _file)
            End Get
        End Property
        Public ReadOnly Property Path As String
            Get
                Return If(_file = "", "", IO.Path.GetDirectoryName(_file))
            End Get
        End Property
        Friend Sub SetStart(d As Date)
            _start = d
        End Sub
        Friend Sub SetFile(file As String)
            _file = file : _name = IO.Path.GetFileName(file)
        End Sub
        Friend ReadOnly Property Window As Window
            Get
                Return _window
            End Get
        End Property

        Public ReadOnly Property Tasks As Tasks
            Get
                Return New Tasks(Me, Nothing)
            End Get
        End Property
        Public ReadOnly Property Resources As Resources
            Get
                Return New Resources(Me, Nothing)
            End Get
        End Property
        Public ReadOnly Property Views As Views
            Get
                Return New Views(Me)
            End Get
        End Property
        Public ReadOnly Property ViewsSingle As ViewsSingle
            Get
                Return New ViewsSingle(Me)
            End Get
        End Property
        Public ReadOnly Property ViewsCombination As ViewsCombination
            Get
                Return New ViewsCombination(Me)
            End Get
        End Property
        Public ReadOnly Property TaskTables As Tables
            Get
                Return New Tables(Me, True)
            End Get
        End Property
        Public ReadOnly Property TaskFilters As Filters
            Get
                Return New Filters(Me, True)
            End Get
        End Property
        Public ReadOnly Property TaskGroups As Groups
            Get
                Return New Groups(Me, True)
            End Get
        End Property
        Public ReadOnly Property ResourceGroups As Groups
            Get
                Return New Groups(Me, False)
            End Get
        End Property
        Public ReadOnly Property Calendar As Calendar
            Get
                Return New Calendar(Me)
            End Get
        End Property
        Public ReadOnly Property CustomDocumentProperties As Object
            Get
                Return Props
            End Get
        End Property
        Public Property CurrentView As String
        Public Property CurrentTable As String = ""
        Public Property CurrentFilter As String = ""
        Public ReadOnly Property ProjectSummaryTask As Task
            Get
                Return _summary
            End Get
        End Property
        Public ReadOnly Property ResourceCount As Integer
            Get
                Return ResourceList.Count
            End Get
        End Property

        Public Property DisplayProjectSummaryTask As Boolean
        Public Property NewTasksCreatedAsManual As Boolean = True

        ' Times of day are Dates on Project's day zero (30 Dec 1899), as the interop hands them.
        Public Property DefaultStartTime As Object
            Get
                Return _startTime
            End Get
            Set(v As Object)
                _startTime = AsTime(v)
            End Set
        End Property
        Public Property DefaultFinishTime As Object
            Get
                Return _finishTime
            End Get
            Set(v As Object)
                _finishTime = AsTime(v)
            End Set
        End Property
        Private Shared Function AsTime(v As Object) As Date
            Dim d = If(TypeOf v Is Date, CDate(v), ParseDate(CStr(v)))
            Return Date.FromOADate(0) + d.TimeOfDay
        End Function
        Public Property HoursPerDay As Object
            Get
                Return _hoursPerDay
            End Get
            Set(v As Object)
                _hoursPerDay = CDbl(v)
            End Set
        End Property
        Public Property HoursPerWeek As Object
            Get
                Return _hoursPerWeek
            End Get
            Set(v As Object)
                _hoursPerWeek = CDbl(v)
            End Set
        End Property
        Public Property StatusDate As Object
            Get
                Return If(_statusDate, CObj(App.NAText))
            End Get
            Set(v As Object)
                _statusDate = Parse("Date", v, Me, App, True)
            End Set
        End Property
        Public Property CurrentDate As Object
            Get
                Return _currentDate
            End Get
            Set(v As Object)
                _currentDate = Parse("Date", v, Me, App, True)
            End Set
        End Property
        Public Property ProjectStart As Object
            Get
                Return _start
            End Get
            Set(v As Object)
                _start = CDate(Parse("Date", v, Me, App, True))
                App.Changed(Me)
            End Set
        End Property
        Public ReadOnly Property ProjectFinish As Object
            Get
                Return If(TaskList.Count = 0, _start, TaskList.Max(Function(t) CDate(t.Finish)))
            End Get
        End Property

        Public Function SaveAs(Optional Name As Object = Nothing, Optional Format As Object = Nothing) As Boolean
            Return App.SaveProject(Me, Name)
        End Function
        Public Sub Activate()
            App.Activate(Me)
        End Sub

        Friend Function Def(id As Integer) As CustomFieldDef
            Dim d As CustomFieldDef = Nothing
            If Not CustomFields.TryGetValue(id, d) Then d = New CustomFieldDef : CustomFields(id) = d
            Return d
        End Function
        ' The selected rows; with none selected, the cursor's row 1, as in a Project window.
        Friend Function SelectedTasks() As List(Of Task)
            Dim rows = SelectedRows()
            If rows.Count = 0 AndAlso TaskList.Count > 0 Then rows.Add(TaskList(0))
            Return rows
        End Function
        Friend Function FindView(name As String) As View
            Return ViewList.Find(Function(v) v.Name.Equals(If(name, ""), StringComparison.OrdinalIgnoreCase))
        End Function
        Friend Function FindResource(name As String) As Resource
            Return ResourceList.Find(Function(r) String.Equals(r.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        '--- working time: Monday-Friday (WeekDays' Working), HoursPerDay hours a day from
        ' DefaultStartTime; when DefaultFinishTime leaves more room, the day is split in two
        ' halves with the break in the middle (8:00-12:00 and 13:00-17:00 for 8 hours).
        Friend Function Windows(d As Date) As (S As Date, E As Date)()
            ' Every working day here gets the project's default start time and hours. Project
            ' would also apply task and resource calendars and calendar exceptions, which are
            ' never consulted here.
            Return If(WorkingDays(d.DayOfWeek), DayWindows(d), {})
        End Function
        Friend Function DayWindows(d As Date) As (S As Date, E As Date)()
            Dim s = d.Date + _startTime.TimeOfDay, f = d.Date + _finishTime.TimeOfDay
            Dim day = _hoursPerDay * 60
            If (f - s).TotalMinutes > day Then Return {(s, s.AddMinutes(day / 2)), (f.AddMinutes(-day / 2), f)}
            Return {(s, s.AddMinutes(day))}
        End Function
        ' The first working moment at or after t.
        Friend Function NormStart(t As Date) As Date
            For k = 0 To 3700
                For Each w In Windows(t)
                    If t < w.E Then Return If(t > w.S, t, w.S)
                Next
                t = t.Date.AddDays(1)
            Next
            Throw New InvalidOperationException("The calendar has no working time.")
        End Function
        ' The last working moment at or before t.
        Friend Function NormFinish(t As Date) As Date
            For k = 0 To 3700
                For Each w In Windows(t).Reverse()
                    If t > w.S Then Return If(t < w.E, t, w.E)
                Next
                t = t.Date.AddMinutes(-1)
            Next
            Throw New InvalidOperationException("The calendar has no working time.")
        End Function
        ' t moved by m working minutes (backwards when m is negative).
        Friend Function AddWork(t As Date, m As Double) As Date
            If m = 0 Then Return t
            If m > 0 Then
                t = NormStart(t)
                Do
                    Dim tt = t
                    Dim w = Windows(t).First(Function(x) x.S <= tt AndAlso tt < x.E)
                    Dim avail = (w.E - t).TotalMinutes
                    If m <= avail Then Return t.AddMinutes(m)
                    m -= avail : t = NormStart(w.E)
                Loop
            End If
            m = -m : t = NormFinish(t)
            Do
                Dim tt = t
                Dim w = Windows(t).First(Function(x) x.S < tt AndAlso tt <= x.E)
                Dim avail = (t - w.S).TotalMinutes
                If m <= avail Then Return t.AddMinutes(-m)
                m -= avail : t = NormFinish(w.S)
            Loop
        End Function
        ' Working minutes from a to b (negative when b is earlier).
        Friend Function WorkBetween(a As Date, b As Date) As Double
            If b < a Then Return -WorkBetween(b, a)
            Dim total = 0.0
            Dim d = a.Date
            While d <= b.Date
                For Each w In Windows(d)
                    Dim lo = If(a > w.S, a, w.S), hi = If(b < w.E, b, w.E)
                    If hi > lo Then total += (hi - lo).TotalMinutes
                Next
                d = d.AddDays(1)
            End While
            Return Math.Round(total, 3)
        End Function

        ' Minutes from a duration: a number (minutes), or text such as "5 days", "3d", "2 jours",
        ' "4h", "30 min", "1w"; a bare number in text is days when bareUnit is 0, minutes when 1.
        Friend Function ParseDuration(v As Object, bareUnit As Integer) As Double
            If v Is Nothing OrElse TypeOf v Is Global.System.Reflection.Missing Then Return 0
            If Not TypeOf v Is String Then Return CDbl(v)
            Dim s = CStr(v).Trim().TrimEnd("?"c).Trim()
            If s = "" Then Return 0
            Dim m = Regex.Match(s, "^([+-]?[\d\s.,]*\d)\s*([^\d\s]*)$")
            If Not m.Success Then Throw New ArgumentException("The duration """ & s & """ is not valid.")
            Dim n As Double
            Dim num = m.Groups(1).Value.Replace(" ", "")
            If Not Double.TryParse(num, NumberStyles.Float, CultureInfo.CurrentCulture, n) Then n = Double.Parse(num.Replace(",", "."), CultureInfo.InvariantCulture)
            Dim u = m.Groups(2).Value.ToLowerInvariant().TrimEnd("."c)
            ' Elapsed units such as ed or ew fall through to the error below here, while Project
            ' accepts them as elapsed durations.
            Select Case u
                Case "" : Return If(bareUnit = 0, n * _hoursPerDay * 60, n)
                Case "m", "min", "mins", "minute", "minutes", "mn" : Return n
                Case "h", "hr", "hrs", "hour", "hours", "heure", "heures" : Return n * 60
                Case "d", "dy", "day", "days", "j", "jr", "jrs", "jour", "jours" : Return n * _hoursPerDay * 60
                Case "w", "wk", "wks", "week", "weeks", "s", "sem", "semaine", "semaines" : Return n * _hoursPerWeek * 60
                ' A month is fixed at 20 working days here. Project takes the number of days in a
                ' month from the project's DaysPerMonth setting, which only defaults to 20.
                Case "mo", "mon", "month", "months", "ms", "mois" : Return n * 20 * _hoursPerDay * 60
            End Select
            Throw New ArgumentException("The duration unit """ & u & """ is not valid.")
        End Function
        ' "5 days" / "5 jours", in days of HoursPerDay hours.
        Friend Function DurationText(minutes As Double, estimated As Boolean) As String
            Dim days = Math.Round(minutes / (_hoursPerDay * 60), 2)
            Dim unit = If(App.French, If(Math.Abs(days) <= 1, "jour", "jours"), If(Math.Abs(days) = 1, "day", "days"))
            Return days.ToString(CultureInfo.CurrentCulture) & " " & unit & If(estimated, "?", "")
        End Function

        '--- scheduling: forward pass (links with lag, constraints, actual dates win; summaries
        ' span their children), then backward pass for late dates, total and free slack.
        Friend Sub Schedule()
            Dim n = TaskList.Count
            If n = 0 Then Return
            Dim idx As New Dictionary(Of Task, Integer)
            For i = 0 To n - 1 : idx(TaskList(i)) = i : Next
            Dim parent(n - 1) As Integer, summary(n - 1) As Boolean, dur(n - 1) As Double
            Dim stack As New List(Of Integer)
            For i = 0 To n - 1
                While stack.Count > 0 AndAlso TaskList(stack(stack.Count - 1)).Level >= TaskList(i).Level
                    stack.RemoveAt(stack.Count - 1)
                End While
                parent(i) = If(stack.Count = 0, -1, stack(stack.Count - 1))
                If parent(i) >= 0 Then summary(parent(i)) = True
                stack.Add(i)
            Next
            ' Links between a summary and its own subtasks are not scheduled (Project refuses them).
            Dim anc = Function(a As Integer, b As Integer) As Boolean
                          b = parent(b)
                          While b >= 0
                              If b = a Then Return True
                              b = parent(b)
                          End While
                          Return False
                      End Function
            Dim valid = Links.Where(Function(l) Not anc(idx(l.From), idx(l.To)) AndAlso Not anc(idx(l.To), idx(l.From))).ToList()
            Dim pred = valid.ToLookup(Function(l) l.To), succ = valid.ToLookup(Function(l) l.From)
            Dim pStart = NormStart(_start)
            Dim es(n - 1), ef(n - 1), ls(n - 1), lf(n - 1) As Date
            For i = 0 To n - 1
                Dim t = TaskList(i)
                es(i) = pStart : ef(i) = pStart
                If Not summary(i) Then
                    dur(i) = t.Minutes(PjField.pjTaskDuration)
                    If t.Has(PjField.pjTaskActualStart) AndAlso t.Has(PjField.pjTaskActualFinish) Then
                        dur(i) = Math.Max(0, WorkBetween(t.DateOf(PjField.pjTaskActualStart), t.DateOf(PjField.pjTaskActualFinish)))
                        t.F(PjField.pjTaskDuration) = dur(i)
                    End If
                End If
            Next
            For pass = 0 To n + 1
                Dim changed = False
                For i = 0 To n - 1
                    If summary(i) Then Continue For
                    ' Manually scheduled tasks go through these passes like automatic ones, so
                    ' links can move them. Only a Start already set (which pins them with Must
                    ' Start On) keeps them in place. Project does not move manually scheduled
                    ' tasks through their links.
                    Dim t = TaskList(i)
                    Dim s = pStart
                    Dim j = i
                    While j >= 0
                        For Each l In pred(TaskList(j))
                            Dim p = idx(l.From)
                            If anc(p, i) Then Continue For
                            Dim b As Date
                            Select Case l.LinkType
                                Case PjTaskLinkType.pjFinishToStart : b = NormStart(AddWork(ef(p), l.LagMinutes))
                                Case PjTaskLinkType.pjStartToStart : b = AddWork(es(p), l.LagMinutes)
                                Case PjTaskLinkType.pjFinishToFinish : b = AddWork(AddWork(ef(p), l.LagMinutes), -dur(i))
                                Case Else : b = AddWork(AddWork(es(p), l.LagMinutes), -dur(i))
                            End Select
                            If b > s Then s = b
                        Next
                        j = parent(j)
                    End While
                    Dim ct = CInt(t.Num(PjField.pjTaskConstraintType))
                    If t.Has(PjField.pjTaskConstraintDate) Then
                        Dim cd = t.DateOf(PjField.pjTaskConstraintDate)
                        ' Only Must Start On, Start No Earlier Than and Finish No Earlier Than
                        ' move a task here. As Late As Possible, Must Finish On, Start No Later
                        ' Than and Finish No Later Than leave the computed start untouched,
                        ' although Project honours all of them.
                        Select Case ct
                            Case 2 : s = cd                                                   ' must start on
                            Case 4 : If cd > s Then s = cd                                    ' start no earlier than
                            Case 6 : If AddWork(cd, -dur(i)) > s Then s = AddWork(cd, -dur(i)) ' finish no earlier than
                        End Select
                    End If
                    s = NormStart(s)
                    Dim delay = t.Minutes(PjField.pjTaskLevelDelay)
                    If delay > 0 Then s = AddWork(s, delay)
                    If t.Has(PjField.pjTaskActualStart) Then s = t.DateOf(PjField.pjTaskActualStart)
                    Dim f = If(t.Has(PjField.pjTaskActualFinish), t.DateOf(PjField.pjTaskActualFinish), AddWork(s, dur(i)))
                    If s <> es(i) OrElse f <> ef(i) Then changed = True
                    es(i) = s : ef(i) = f
                Next
                For i = n - 1 To 0 Step -1
                    If Not summary(i) Then Continue For
                    Dim kids = Enumerable.Range(i + 1, n - i - 1).Where(Function(k) parent(k) = i).ToList()
                    es(i) = kids.Min(Function(k) es(k)) : ef(i) = kids.Max(Function(k) ef(k))
                Next
                If Not changed AndAlso pass > 0 Then Exit For
            Next
            Dim pf = ef.Max()
            For i = 0 To n - 1 : lf(i) = pf : ls(i) = pf : Next
            For pass = 0 To n + 1
                Dim changed = False
                For i = n - 1 To 0 Step -1
                    If summary(i) Then Continue For
                    Dim L = pf
                    Dim j = i
                    While j >= 0
                        For Each lk In succ(TaskList(j))
                            Dim q = idx(lk.To)
                            If anc(q, i) Then Continue For
                            Dim b As Date
                            Select Case lk.LinkType
                                Case PjTaskLinkType.pjFinishToStart : b = NormFinish(AddWork(ls(q), -lk.LagMinutes))
                                Case PjTaskLinkType.pjStartToStart : b = AddWork(AddWork(ls(q), -lk.LagMinutes), dur(i))
                                Case PjTaskLinkType.pjFinishToFinish : b = AddWork(lf(q), -lk.LagMinutes)
                                Case Else : b = AddWork(AddWork(lf(q), -lk.LagMinutes), dur(i))
                            End Select
                            If b < L Then L = b
                        Next
                        j = parent(j)
                    End While
                    Dim s = If(dur(i) = 0, L, AddWork(L, -dur(i)))
                    If L <> lf(i) OrElse s <> ls(i) Then changed = True
                    lf(i) = L : ls(i) = s
                Next
                For i = n - 1 To 0 Step -1
                    If Not summary(i) Then Continue For
                    Dim kids = Enumerable.Range(i + 1, n - i - 1).Where(Function(k) parent(k) = i).ToList()
                    ls(i) = kids.Min(Function(k) ls(k)) : lf(i) = kids.Max(Function(k) lf(k))
                Next
                If Not changed AndAlso pass > 0 Then Exit For
            Next
            Dim total(n - 1), free(n - 1) As Double
            For i = n - 1 To 0 Step -1
                Dim t = TaskList(i)
                If summary(i) Then
                    Dim kids = Enumerable.Range(i + 1, n - i - 1).Where(Function(k) parent(k) = i).ToList()
                    total(i) = kids.Min(Function(k) total(k)) : free(i) = kids.Min(Function(k) free(k))
                    t.F(PjField.pjTaskDuration) = WorkBetween(es(i), ef(i))
                    t.F(PjField.pjTaskEstimated) = kids.Any(Function(k) CBool(If(TaskList(k).Raw(PjField.pjTaskEstimated), False)))
                Else
                    total(i) = WorkBetween(ef(i), lf(i))
                    Dim fs = WorkBetween(ef(i), pf)
                    For Each lk In succ(t)
                        Dim q = idx(lk.To)
                        Dim g As Double
                        Select Case lk.LinkType
                            Case PjTaskLinkType.pjFinishToStart : g = WorkBetween(ef(i), NormFinish(AddWork(es(q), -lk.LagMinutes)))
                            Case PjTaskLinkType.pjStartToStart : g = WorkBetween(es(i), AddWork(es(q), -lk.LagMinutes))
                            Case PjTaskLinkType.pjFinishToFinish : g = WorkBetween(ef(i), AddWork(ef(q), -lk.LagMinutes))
                            Case Else : g = WorkBetween(es(i), AddWork(ef(q), -lk.LagMinutes))
                        End Select
                        fs = Math.Min(fs, g)
                    Next
                    free(i) = Math.Max(0, Math.Min(fs, total(i)))
                End If
                t.F(PjField.pjTaskStart) = es(i) : t.F(PjField.pjTaskFinish) = ef(i)
                t.F(PjField.pjTaskEarlyStart) = es(i) : t.F(PjField.pjTaskEarlyFinish) = ef(i)
                t.F(PjField.pjTaskLateStart) = ls(i) : t.F(PjField.pjTaskLateFinish) = lf(i)
                t.F(PjField.pjTaskTotalSlack) = total(i) : t.F(PjField.pjTaskFreeSlack) = free(i)
            Next
            Dim ps = es.Min()
            For Each kv In {(PjField.pjTaskStart, ps), (PjField.pjTaskFinish, pf), (PjField.pjTaskEarlyStart, ps), (PjField.pjTaskEarlyFinish, pf), (PjField.pjTaskLateStart, ps), (PjField.pjTaskLateFinish, pf)}
                _summary.F(kv.Item1) = kv.Item2
            Next
            _summary.F(PjField.pjTaskDuration) = WorkBetween(ps, pf)
            _summary.F(PjField.pjTaskTotalSlack) = 0.0 : _summary.F(PjField.pjTaskFreeSlack) = 0.0
        End Sub

        ' Sort with renumbering in a resource view: the resources in key order.
        Friend Sub SortResources(keys As List(Of (Integer, Boolean)))
            Dim l = ResourceList.ToList()
            l.Sort(Function(a, b)
                       For Each k In keys
                           Dim c = Comparer.Default.Compare(a.Raw(k.Item1), b.Raw(k.Item1))
                           If c <> 0 Then Return If(k.Item2, c, -c)
                       Next
                       Return a.ID.CompareTo(b.ID)
                   End Function)
            ResourceList.Clear() : ResourceList.AddRange(l)
        End Sub

        ' Sort with renumbering: the tasks under each summary (and at the top) are put in key order.
        Friend Sub SortTasks(keys As List(Of (Integer, Boolean)))
            Dim cmp = Function(a As Task, b As Task) As Integer
                          For Each k In keys
                              Dim c = Comparer.Default.Compare(a.Raw(k.Item1), b.Raw(k.Item1))
                              If c <> 0 Then Return If(k.Item2, c, -c)
                          Next
                          Return a.ID.CompareTo(b.ID)
                      End Function
            Dim result As New List(Of Task)
            Dim addBranch As Action(Of Task) = Nothing
            Dim sortedKids = Function(p As Task) As List(Of Task)
                                 Dim l = If(p Is Nothing, TaskList.Where(Function(t) t.OutlineParentOrNothing() Is Nothing), TaskList.Where(Function(t) t.OutlineParentOrNothing() Is p)).ToList()
                                 l.Sort(Function(x, y) cmp(x, y))
                                 Return l
                             End Function
            addBranch = Sub(t As Task)
                            result.Add(t)
                            For Each k In sortedKids(t) : addBranch(k) : Next
                        End Sub
            For Each t In sortedKids(Nothing) : addBranch(t) : Next
            TaskList.Clear() : TaskList.AddRange(result)
            App.Changed(Me)
        End Sub
    End Class

    Public Class Task
        Friend ReadOnly Pj As Project
        Friend ReadOnly F As New Dictionary(Of Integer, Object)
        Friend Uid As Integer, Level As Integer = 1, IsProjectSummary As Boolean
        Private Shared ReadOnly ReadOnlyFields As Integer() = {PjField.pjTaskID, PjField.pjTaskUniqueID, PjField.pjTaskSummary, PjField.pjTaskEarlyStart, PjField.pjTaskEarlyFinish,
            PjField.pjTaskLateStart, PjField.pjTaskLateFinish, PjField.pjTaskTotalSlack, PjField.pjTaskFreeSlack, PjField.pjTaskIndicators}

        Friend Sub New(pj As Project)
            Me.Pj = pj
        End Sub

        Friend Function Has(fld As Integer) As Boolean
            Return F.ContainsKey(fld) AndAlso F(fld) IsNot Nothing
        End Function
        Friend Function DateOf(fld As Integer) As Date
            Return CDate(F(fld))
        End Function
        Friend Function Num(fld As Integer) As Double
            Return If(Has(fld), CDbl(F(fld)), 0.0)
        End Function
        Friend Function Minutes(fld As Integer) As Double
            Return Num(fld)
        End Function

        Public ReadOnly Property ID As Integer
            Get
                Return If(IsProjectSummary, 0, Pj.TaskList.IndexOf(Me) + 1)
            End Get
        End Property
        Public ReadOnly Property UniqueID As Integer
            Get
                Return Uid
            End Get
        End Property
        Public ReadOnly Property Summary As Object
            Get
                Return IsSummary
            End Get
        End Property
        Friend ReadOnly Property IsSummary As Boolean
            Get
                If IsProjectSummary Then Return True
                Dim i = Pj.TaskList.IndexOf(Me)
                Return i >= 0 AndAlso i + 1 < Pj.TaskList.Count AndAlso Pj.TaskList(i + 1).Level > Level
            End Get
        End Property

        ' Typed value of a field: Date, Double, Boolean or String (Nothing when not set).
        Friend Function Raw(fld As Integer) As Object
            Select Case fld
                Case PjField.pjTaskID : Return CDbl(ID)
                Case PjField.pjTaskUniqueID : Return CDbl(Uid)
                Case PjField.pjTaskOutlineLevel : Return CDbl(If(IsProjectSummary, 0, Level))
                Case PjField.pjTaskSummary : Return IsSummary
                Case PjField.pjTaskPredecessors, PjField.pjTaskSuccessors, PjField.pjTaskUniquePredecessors, PjField.pjTaskUniqueSuccessors : Return LinksText(fld)
                Case PjField.pjTaskResourceNames : Return String.Join(Pj.App.ListSeparator, AssignedResources().Select(Function(r) r.Name))
                ' The task calendar is stored and shown, but the scheduler never consults it,
                ' while Project schedules a task with its own calendar when one is set.
                Case PjField.pjTaskCalendar : Return If(Has(fld), F(fld), If(Pj.App.French, "Aucun", "None"))
                Case PjField.pjTaskName : Return If(IsProjectSummary AndAlso Not Has(fld), IO.Path.GetFileNameWithoutExtension(Pj.Name), If(Has(fld), F(fld), ""))
                Case PjField.pjTaskCost
                    If IsSummary AndAlso Not IsProjectSummary Then Return Children().Sum(Function(c) CDbl(If(c.Raw(fld), 0.0)))
            End Select
            Return If(F.ContainsKey(fld), F(fld), Nothing)
        End Function

        Public Function GetField(FieldID As PjField) As String
            Dim k = Kind(FieldID)
            Dim v = Raw(FieldID)
            If FieldID = PjField.pjTaskDuration Then Return Pj.DurationText(CDbl(If(v, 0.0)), CBool(If(Raw(PjField.pjTaskEstimated), False)))
            Return Format(k, v, Pj, Pj.App)
        End Function
        Public Sub SetField(FieldID As PjField, Value As String)
            Change(FieldID, Value, True)
        End Sub

        ' Every change: ProjectBeforeTaskChange (Cancel honoured), the change, then recalculation.
        Friend Sub Change(fld As Integer, v As Object, fromText As Boolean)
            If ReadOnlyFields.Contains(fld) Then Throw New ArgumentException("The field " & EnglishName(fld) & " is read-only.")
            If Not Pj.App.BeforeTaskChange(Me, fld, v) Then Return
            Apply(fld, v, fromText)
            Pj.App.Changed(Pj)
        End Sub

        Friend Sub Apply(fld As Integer, v As Object, fromText As Boolean)
            Dim app = Pj.App
            Select Case fld
                Case PjField.pjTaskName, PjField.pjTaskNotes
                    F(fld) = If(Given(v), CStr(v), "")
                Case PjField.pjTaskOutlineLevel
                    SetLevel(CInt(v))
                Case PjField.pjTaskPredecessors, PjField.pjTaskSuccessors, PjField.pjTaskUniquePredecessors, PjField.pjTaskUniqueSuccessors
                    SetLinksText(fld, If(Given(v), CStr(v), ""))
                Case PjField.pjTaskResourceNames
                    SetResourceNames(If(Given(v), CStr(v), ""))
                Case PjField.pjTaskDuration
                    F(fld) = Math.Max(0, Pj.ParseDuration(v, 0))
                    If TypeOf v Is String Then F(PjField.pjTaskEstimated) = CStr(v).Trim().EndsWith("?")
                Case PjField.pjTaskStart
                    Dim d = Parse("Date", v, Pj, app, fromText)
                    If d Is Nothing Then Throw New ArgumentException("Start cannot be NA.")
                    F(PjField.pjTaskConstraintType) = If(CBool(If(Raw(PjField.pjTaskManual), False)), 2.0, 4.0)
                    F(PjField.pjTaskConstraintDate) = d
                    F(fld) = d
                Case PjField.pjTaskFinish
                    Dim d = Parse("Date", v, Pj, app, fromText)
                    If d Is Nothing Then Throw New ArgumentException("Finish cannot be NA.")
                    F(PjField.pjTaskDuration) = Math.Max(0, Pj.WorkBetween(CDate(Start), CDate(d)))
                    F(fld) = d
                Case PjField.pjTaskActualStart, PjField.pjTaskActualFinish
                    Dim d = Parse("Date", v, Pj, app, fromText)
                    If d Is Nothing Then
                        F.Remove(fld)
                        If fld = PjField.pjTaskActualStart Then F.Remove(PjField.pjTaskActualFinish) : F(PjField.pjTaskPercentComplete) = 0.0
                        If fld = PjField.pjTaskActualFinish AndAlso Num(PjField.pjTaskPercentComplete) >= 100 Then F(PjField.pjTaskPercentComplete) = 0.0
                    Else
                        F(fld) = d
                        If fld = PjField.pjTaskActualFinish Then
                            If Not Has(PjField.pjTaskActualStart) Then F(PjField.pjTaskActualStart) = Start
                            F(PjField.pjTaskPercentComplete) = 100.0
                        End If
                    End If
                Case PjField.pjTaskPercentComplete
                    Dim p = CDbl(Parse("Number", v, Pj, app, fromText))
                    F(fld) = p
                    If p > 0 AndAlso Not Has(PjField.pjTaskActualStart) Then F(PjField.pjTaskActualStart) = Start
                    If p >= 100 AndAlso Not Has(PjField.pjTaskActualFinish) Then F(PjField.pjTaskActualFinish) = Finish
                    If p = 0 Then F.Remove(PjField.pjTaskActualStart) : F.Remove(PjField.pjTaskActualFinish)
                Case Else
                    Dim val = Parse(Kind(fld), v, Pj, app, fromText)
                    If val Is Nothing Then F.Remove(fld) Else F(fld) = val
            End Select
        End Sub

        Public Property Name As String
            Get
                Return CStr(Raw(PjField.pjTaskName))
            End Get
            Set(v As String)
                Change(PjField.pjTaskName, v, False)
            End Set
        End Property
        Public Property Notes As String
            Get
                Return If(CStr(Raw(PjField.pjTaskNotes)), "")
            End Get
            Set(v As String)
                Change(PjField.pjTaskNotes, v, False)
            End Set
        End Property
        Public Property OutlineLevel As Short
            Get
                Return CShort(If(IsProjectSummary, 0, Level))
            End Get
            Set(v As Short)
                Change(PjField.pjTaskOutlineLevel, v, False)
            End Set
        End Property
        Public Property Predecessors As String
            Get
                Return LinksText(PjField.pjTaskPredecessors)
            End Get
            Set(v As String)
                Change(PjField.pjTaskPredecessors, v, True)
            End Set
        End Property
        Public Property Successors As String
            Get
                Return LinksText(PjField.pjTaskSuccessors)
            End Get
            Set(v As String)
                Change(PjField.pjTaskSuccessors, v, True)
            End Set
        End Property
        Public Property UniqueIDPredecessors As String
            Get
                Return LinksText(PjField.pjTaskUniquePredecessors)
            End Get
            Set(v As String)
                Change(PjField.pjTaskUniquePredecessors, v, True)
            End Set
        End Property
        Public Property UniqueIDSuccessors As String
            Get
                Return LinksText(PjField.pjTaskUniqueSuccessors)
            End Get
            Set(v As String)
                Change(PjField.pjTaskUniqueSuccessors, v, True)
            End Set
        End Property
        Public Property ResourceNames As String
            Get
                Return CStr(Raw(PjField.pjTaskResourceNames))
            End Get
            Set(v As String)
                Change(PjField.pjTaskResourceNames, v, True)
            End Set
        End Property

        ' Dates are Dates; an actual date not yet entered is "NA" ("NC" in French), as in Project.
        Private Function DateOrNA(fld As Integer) As Object
            Return If(Has(fld), F(fld), CObj(Pj.App.NAText))
        End Function
        Public Property Start As Object
            Get
                Return If(Has(PjField.pjTaskStart), F(PjField.pjTaskStart), Pj.NormStart(CDate(Pj.ProjectStart)))
            End Get
            Set(v As Object)
                Change(PjField.pjTaskStart, v, False)
            End Set
        End Property
        Public Property Finish As Object
            Get
                Return If(Has(PjField.pjTaskFinish), F(PjField.pjTaskFinish), Pj.AddWork(CDate(Start), Num(PjField.pjTaskDuration)))
            End Get
            Set(v As Object)
                Change(PjField.pjTaskFinish, v, False)
            End Set
        End Property
        Public Property ActualStart As Object
            Get
                Return DateOrNA(PjField.pjTaskActualStart)
            End Get
            Set(v As Object)
                Change(PjField.pjTaskActualStart, v, False)
            End Set
        End Property
        Public Property ActualFinish As Object
            Get
                Return DateOrNA(PjField.pjTaskActualFinish)
            End Get
            Set(v As Object)
                Change(PjField.pjTaskActualFinish, v, False)
            End Set
        End Property
        ' Durations and slack are minutes of working time.
        Public Property Duration As Object
            Get
                Return Num(PjField.pjTaskDuration)
            End Get
            Set(v As Object)
                Change(PjField.pjTaskDuration, v, False)
            End Set
        End Property
        Public ReadOnly Property EarlyFinish As Object
            Get
                Return Finish
            End Get
        End Property
        Public ReadOnly Property FreeSlack As Object
            Get
                Return Num(PjField.pjTaskFreeSlack)
            End Get
        End Property
        Public ReadOnly Property TotalSlack As Object
            Get
                Return Num(PjField.pjTaskTotalSlack)
            End Get
        End Property
        Public Property Calendar As String
            Get
                Return CStr(Raw(PjField.pjTaskCalendar))
            End Get
            Set(v As String)
                Change(PjField.pjTaskCalendar, v, False)
            End Set
        End Property
        Public Property ConstraintType As Object
            Get
                Return CInt(Num(PjField.pjTaskConstraintType))
            End Get
            Set(v As Object)
                Change(PjField.pjTaskConstraintType, CDbl(v), False)
            End Set
        End Property
        Public Property Cost As Object
            Get
                Return CDbl(If(Raw(PjField.pjTaskCost), 0.0))
            End Get
            Set(v As Object)
                Change(PjField.pjTaskCost, v, True)
            End Set
        End Property
        Public Property Estimated As Object
            Get
                Return CBool(If(Raw(PjField.pjTaskEstimated), False))
            End Get
            Set(v As Object)
                Change(PjField.pjTaskEstimated, CBool(v), False)
            End Set
        End Property
        Public Property LevelingDelay As Object
            Get
                Return Num(PjField.pjTaskLevelDelay)
            End Get
            Set(v As Object)
                Change(PjField.pjTaskLevelDelay, v, False)
            End Set
        End Property
        Public Property Manual As Object
            Get
                Return CBool(If(Raw(PjField.pjTaskManual), False))
            End Get
            Set(v As Object)
                Change(PjField.pjTaskManual, CBool(v), False)
            End Set
        End Property
        Public Property Number12 As Double
            Get
                Return Num(PjField.pjTaskNumber12)
            End Get
            Set(v As Double)
                Change(PjField.pjTaskNumber12, v, False)
            End Set
        End Property
        Public Property Type As Object
            Get
                Return CInt(If(Has(PjField.pjTaskType), F(PjField.pjTaskType), CDbl(PjTaskFixedType.pjFixedUnits)))
            End Get
            Set(v As Object)
                Change(PjField.pjTaskType, CDbl(v), False)
            End Set
        End Property

        '--- outline
        Private Sub SetLevel(n As Integer)
            If n < 1 Then Throw New ArgumentException("The outline level must be 1 or more.")
            Dim i = Pj.TaskList.IndexOf(Me)
            Dim delta = n - Level
            Dim k = i + 1
            While k < Pj.TaskList.Count AndAlso Pj.TaskList(k).Level > Level
                Pj.TaskList(k).Level += delta
                k += 1
            End While
            Level = n
        End Sub
        Friend Function OutlineParentOrNothing() As Task
            Dim i = Pj.TaskList.IndexOf(Me)
            For k = i - 1 To 0 Step -1
                If Pj.TaskList(k).Level < Level Then Return Pj.TaskList(k)
            Next
            Return Nothing
        End Function
        Friend Function Descendants() As List(Of Task)
            Dim r As New List(Of Task)
            If IsProjectSummary Then Return Pj.TaskList.ToList()
            Dim i = Pj.TaskList.IndexOf(Me) + 1
            While i < Pj.TaskList.Count AndAlso Pj.TaskList(i).Level > Level
                r.Add(Pj.TaskList(i)) : i += 1
            End While
            Return r
        End Function
        Friend Function Children() As List(Of Task)
            Return Descendants().Where(Function(t) t.OutlineParentOrNothing() Is If(IsProjectSummary, Nothing, Me)).ToList()
        End Function
        Public ReadOnly Property OutlineParent As Task
            Get
                If IsProjectSummary Then Return Nothing
                Return If(OutlineParentOrNothing(), Pj.ProjectSummaryTask)
            End Get
        End Property
        Public ReadOnly Property OutlineChildren As Tasks
            Get
                Return New Tasks(Pj, Children())
            End Get
        End Property

        '--- links
        Public ReadOnly Property PredecessorTasks As Tasks
            Get
                Return New Tasks(Pj, Pj.Links.Where(Function(l) l.To Is Me).Select(Function(l) l.From).ToList())
            End Get
        End Property
        Public ReadOnly Property SuccessorTasks As Tasks
            Get
                Return New Tasks(Pj, Pj.Links.Where(Function(l) l.From Is Me).Select(Function(l) l.To).ToList())
            End Get
        End Property
        Public ReadOnly Property TaskDependencies As TaskDependencies
            Get
                Return New TaskDependencies(Pj.Links.Where(Function(l) l.From Is Me OrElse l.To Is Me).ToList())
            End Get
        End Property
        Private Shared ReadOnly LinkCodes As String() = {"FF", "FS", "SF", "SS"}
        Private Function LinksText(fld As Integer) As String
            Dim pred = fld = PjField.pjTaskPredecessors OrElse fld = PjField.pjTaskUniquePredecessors
            Dim uniq = fld = PjField.pjTaskUniquePredecessors OrElse fld = PjField.pjTaskUniqueSuccessors
            Dim items = Pj.Links.Where(Function(l) If(pred, l.To, l.From) Is Me).Select(
                Function(l)
                    Dim other = If(pred, l.From, l.To)
                    Dim s = CStr(If(uniq, other.Uid, other.ID))
                    If l.LinkType <> PjTaskLinkType.pjFinishToStart OrElse l.LagMinutes <> 0 Then s &= LinkCodes(l.LinkType)
                    If l.LagMinutes <> 0 Then s &= If(l.LagMinutes > 0, "+", "-") & Pj.DurationText(Math.Abs(l.LagMinutes), False)
                    Return s
                End Function)
            Return String.Join(Pj.App.ListSeparator, items)
        End Function
        ' "3;5FS+2 days" (IDs, or UniqueIDs): replaces this task's predecessors (or successors).
        Private Sub SetLinksText(fld As Integer, text As String)
            Dim pred = fld = PjField.pjTaskPredecessors OrElse fld = PjField.pjTaskUniquePredecessors
            Dim uniq = fld = PjField.pjTaskUniquePredecessors OrElse fld = PjField.pjTaskUniqueSuccessors
            Dim wanted As New List(Of TaskDependency)
            For Each part In text.Split({","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim m = Regex.Match(part.Trim(), "^(\d+)\s*(FS|SS|FF|SF|FD|DD|DF)?\s*([+-].*)?$", RegexOptions.IgnoreCase)
                If Not m.Success Then Throw New ArgumentException("The link """ & part & """ is not valid.")
                Dim num = CInt(m.Groups(1).Value)
                Dim other = If(uniq, Pj.TaskList.Find(Function(t) t.Uid = num), If(num >= 1 AndAlso num <= Pj.TaskList.Count, Pj.TaskList(num - 1), Nothing))
                If other Is Nothing Then Throw New ArgumentException("There is no task " & num & ".")
                Dim code = m.Groups(2).Value.ToUpperInvariant().Replace("FD", "FS").Replace("DD", "SS").Replace("DF", "SF")
                Dim type = If(code = "", PjTaskLinkType.pjFinishToStart, CType(Array.IndexOf(LinkCodes, code), PjTaskLinkType))
                ' A percentage lag such as 3FS+50% ends in an invalid-unit error from
                ' ParseDuration here, while Project accepts it as a share of the predecessor's
                ' duration.
                Dim lag = If(m.Groups(3).Success, Pj.ParseDuration(m.Groups(3).Value.Replace("+", ""), 0), 0.0)
                wanted.Add(If(pred, New TaskDependency(other, Me, type, lag), New TaskDependency(Me, other, type, lag)))
            Next
            Pj.Links.RemoveAll(Function(l) If(pred, l.To, l.From) Is Me)
            For Each l In wanted
                AddLink(l.From, l.To, l.LinkType, l.LagMinutes)
            Next
        End Sub
        Private Sub AddLink(from As Task, [to] As Task, type As PjTaskLinkType, lag As Double)
            If from Is [to] OrElse Reaches([to], from) Then Throw New InvalidOperationException("Linking task " & from.ID & " to task " & [to].ID & " would make a circular relationship.")
            If from.Descendants().Contains([to]) OrElse [to].Descendants().Contains(from) Then Throw New InvalidOperationException("A summary task cannot be linked to its own subtasks.")
            Dim old = Pj.Links.Find(Function(l) l.From Is from AndAlso l.To Is [to])
            If old IsNot Nothing Then Pj.Links.Remove(old)
            Pj.Links.Add(New TaskDependency(from, [to], type, lag))
        End Sub
        Private Function Reaches(a As Task, b As Task) As Boolean
            Dim seen As New HashSet(Of Task), todo As New Stack(Of Task)
            todo.Push(a)
            While todo.Count > 0
                Dim t = todo.Pop()
                If t Is b Then Return True
                If seen.Add(t) Then
                    For Each l In Pj.Links
                        If l.From Is t Then todo.Push(l.To)
                    Next
                End If
            End While
            Return False
        End Function
        Private Function TaskArgs(tasks As Object) As List(Of Task)
            If TypeOf tasks Is Task Then Return New List(Of Task) From {CType(tasks, Task)}
            Return CType(tasks, IEnumerable).Cast(Of Task)().ToList()
        End Function
        Public Sub LinkPredecessors(Tasks As Object, Optional Link As PjTaskLinkType = PjTaskLinkType.pjFinishToStart, Optional Lag As Object = Nothing)
            LinkWith(TaskArgs(Tasks), True, Link, Lag)
        End Sub
        Public Sub LinkSuccessors(Tasks As Object, Optional Link As PjTaskLinkType = PjTaskLinkType.pjFinishToStart, Optional Lag As Object = Nothing)
            LinkWith(TaskArgs(Tasks), False, Link, Lag)
        End Sub
        Private Sub LinkWith(others As List(Of Task), pred As Boolean, type As PjTaskLinkType, lag As Object)
            Dim fld = If(pred, PjField.pjTaskPredecessors, PjField.pjTaskSuccessors)
            Dim sep = Pj.App.ListSeparator
            Dim newText = String.Join(sep, {LinksText(fld)}.Concat(others.Select(Function(t) CStr(t.ID))).Where(Function(s) s <> ""))
            If Not Pj.App.BeforeTaskChange(Me, fld, newText) Then Return
            Dim m = Pj.ParseDuration(lag, 0)
            For Each o In others
                If pred Then AddLink(o, Me, type, m) Else AddLink(Me, o, type, m)
            Next
            Pj.App.Changed(Pj)
        End Sub

        '--- resources
        Friend Function AssignedResources() As List(Of Resource)
            Return Pj.AssignmentList.Where(Function(a) a.Task Is Me).Select(Function(a) a.Resource).ToList()
        End Function
        Public ReadOnly Property Resources As Resources
            Get
                Return New Resources(Pj, AssignedResources())
            End Get
        End Property
        Public ReadOnly Property Assignments As Assignments
            Get
                Return New Assignments(Pj, Me, Nothing)
            End Get
        End Property
        ' "A;B" (or "A[50%]"): the task's assignments become these resources, added when missing.
        Private Sub SetResourceNames(text As String)
            Dim names = text.Split({","c, ";"c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) Regex.Replace(s, "\[.*\]", "").Trim()).Where(Function(s) s <> "").ToList()
            Pj.AssignmentList.RemoveAll(Function(a) a.Task Is Me)
            For Each nm In names
                Dim r = Pj.FindResource(nm)
                If r Is Nothing Then r = Pj.Resources.Add(nm)
                ' Any bracketed units were stripped above, so "A[50%]" assigns A at units 1 here.
                ' Project would assign it at 50%.
                If r IsNot Nothing Then Pj.AssignmentList.Add(New Assignment(Me, r, 1))
            Next
        End Sub
        Public ReadOnly Property SplitParts As SplitParts
            Get
                Return New SplitParts()
            End Get
        End Property

        '--- critical-path relations to the selected task (Project's Task Path), set only for the
        ' relations whose highlighting is on
        Private Function Related(pred As Boolean, driving As Boolean, highlight As String) As Boolean
            If Not Pj.App.Highlighted(highlight) Then Return False
            Dim sel = Pj.SelectedTasks().FirstOrDefault()
            If sel Is Nothing OrElse sel Is Me Then Return False
            Dim seen As New HashSet(Of Task), todo As New Stack(Of Task)
            todo.Push(sel)
            While todo.Count > 0
                Dim t = todo.Pop()
                If Not seen.Add(t) Then Continue While
                For Each l In Pj.Links
                    Dim nxt = If(pred, If(l.To Is t, l.From, Nothing), If(l.From Is t, l.To, Nothing))
                    If nxt Is Nothing Then Continue For
                    If driving AndAlso Not l.Drives() Then Continue For
                    If nxt Is Me Then Return True
                    todo.Push(nxt)
                Next
            End While
            Return False
        End Function
        Public ReadOnly Property PathPredecessor As Object
            Get
                Return Related(True, False, "HighlightPredecessors")
            End Get
        End Property
        Public ReadOnly Property PathDrivingPredecessor As Object
            Get
                Return Related(True, True, "HighlightDrivingPredecessors")
            End Get
        End Property
        Public ReadOnly Property PathSuccessor As Object
            Get
                Return Related(False, False, "HighlightSuccessors")
            End Get
        End Property
        Public ReadOnly Property PathDrivenSuccessor As Object
            Get
                Return Related(False, True, "HighlightDrivenSuccessors")
            End Get
        End Property

        ' Delete (with its subtasks): ProjectBeforeTaskDelete may cancel it.
        Public Sub Delete()
            If IsProjectSummary Then Throw New InvalidOperationException("The project summary task cannot be deleted.")
            If Not Pj.TaskList.Contains(Me) Then Return
            If Not Pj.App.BeforeTaskDelete(Me) Then Return
            Dim gone = New HashSet(Of Task)(Descendants()) From {Me}
            Pj.TaskList.RemoveAll(Function(t) gone.Contains(t))
            Pj.Links.RemoveAll(Function(l) gone.Contains(l.From) OrElse gone.Contains(l.To))
            Pj.AssignmentList.RemoveAll(Function(a) gone.Contains(a.Task))
            Pj.Selected.RemoveAll(Function(t) gone.Contains(t))
            Pj.App.Changed(Pj)
        End Sub
    End Class

    ' A fixed list of tasks (children, links, selection) or, with no list, the project's tasks.
    Public Class Tasks
        Inherits ListBase(Of Task)
        Private ReadOnly Pj As Project
        Private ReadOnly Fixed As List(Of Task)
        Friend Sub New(pj As Project, fixed As List(Of Task))
            Me.Pj = pj : Me.Fixed = fixed
        End Sub
        Friend Overrides Function Items() As List(Of Task)
            ' Project's own Tasks collection yields Nothing for blank rows. This list never holds
            ' a blank row, so a loop here never meets Nothing.
            Return If(Fixed, Pj.TaskList)
        End Function
        Friend Overrides Function Named(x As Task, name As String) As Boolean
            Return Same(x.Name, name)
        End Function
        ' A new task (before the task with ID Before, else last), at the level of the task it
        ' pushes down (else of the last task); ProjectBeforeTaskNew may cancel it.
        Public Function Add(Optional Name As Object = Nothing, Optional Before As Object = Nothing) As Task
            If Fixed IsNot Nothing Then Throw New NotSupportedException("Tasks can only be added to a project's Tasks.")
            If Not Pj.App.BeforeTaskNew(Pj) Then Return Nothing
            Dim pos = If(Given(Before), Math.Max(0, Math.Min(CInt(Before) - 1, Pj.TaskList.Count)), Pj.TaskList.Count)
            Dim t As New Task(Pj) With {.Uid = Pj.NextTaskUid}
            Pj.NextTaskUid += 1
            t.Level = If(pos < Pj.TaskList.Count, Pj.TaskList(pos).Level, If(Pj.TaskList.Count = 0, 1, Pj.TaskList(Pj.TaskList.Count - 1).Level))
            t.F(PjField.pjTaskName) = If(Given(Name), CStr(Name), "")
            t.F(PjField.pjTaskDuration) = CDbl(Pj.HoursPerDay) * 60
            t.F(PjField.pjTaskEstimated) = True
            t.F(PjField.pjTaskManual) = Pj.NewTasksCreatedAsManual
            For Each kv In Pj.CustomFields.Where(Function(x) x.Key < ResourceBase AndAlso x.Value.ListDefault AndAlso x.Value.DefaultValue <> "")
                t.Apply(kv.Key, kv.Value.DefaultValue, True)
            Next
            Pj.TaskList.Insert(pos, t)
            ' A name typed into the empty row is the new task's first edit, announced (and
            ' refusable) before ProjectTaskNew.
            If Given(Name) AndAlso Not Pj.App.BeforeTaskChange(t, PjField.pjTaskName, CStr(Name)) Then t.F(PjField.pjTaskName) = ""
            Pj.App.TaskNew(Pj, t.ID)
            Pj.App.Changed(Pj)
            Return t
        End Function
    End Class

    Public Class Resource
        Friend ReadOnly Pj As Project
        Friend ReadOnly F As New Dictionary(Of Integer, Object)
        Friend Uid As Integer
        Friend Sub New(pj As Project)
            Me.Pj = pj
        End Sub
        Public ReadOnly Property ID As Integer
            Get
                Return Pj.ResourceList.IndexOf(Me) + 1
            End Get
        End Property
        Friend Function Raw(fld As Integer) As Object
            Select Case fld
                Case PjField.pjResourceID : Return CDbl(ID)
                Case PjField.pjResourceUniqueID : Return CDbl(Uid)
            End Select
            Return If(F.ContainsKey(fld), F(fld), Nothing)
        End Function
        Public Function GetField(FieldID As PjField) As String
            Return Format(Kind(FieldID), Raw(FieldID), Pj, Pj.App)
        End Function
        Public Sub SetField(FieldID As PjField, Value As String)
            Change(FieldID, Value, True)
        End Sub
        ' Every change: ProjectBeforeResourceChange (Cancel honoured), then the change.
        Friend Sub Change(fld As Integer, v As Object, fromText As Boolean)
            If fld = PjField.pjResourceID OrElse fld = PjField.pjResourceUniqueID Then Throw New ArgumentException("The field is read-only.")
            If Not Pj.App.BeforeResourceChange(Me, fld, v) Then Return
            Dim val = Parse(Kind(fld), v, Pj, Pj.App, fromText)
            If val Is Nothing Then F.Remove(fld) Else F(fld) = val
            Pj.App.Changed(Pj)
        End Sub
        Public Property Name As String
            Get
                Return If(CStr(Raw(PjField.pjResourceName)), "")
            End Get
            Set(v As String)
                Change(PjField.pjResourceName, v, False)
            End Set
        End Property
        Public Property Group As String
            Get
                Return If(CStr(Raw(PjField.pjResourceGroup)), "")
            End Get
            Set(v As String)
                Change(PjField.pjResourceGroup, v, False)
            End Set
        End Property
        Public Property Notes As String
            Get
                Return If(CStr(Raw(PjField.pjResourceNotes)), "")
            End Get
            Set(v As String)
                Change(PjField.pjResourceNotes, v, False)
            End Set
        End Property
        Public Property Type As PjResourceTypes
            Get
                Return CType(CInt(If(Raw(PjField.pjResourceType), 0.0)), PjResourceTypes)
            End Get
            Set(v As PjResourceTypes)
                Change(PjField.pjResourceType, CDbl(v), False)
            End Set
        End Property
        Public ReadOnly Property Assignments As Assignments
            Get
                Return New Assignments(Pj, Nothing, Me)
            End Get
        End Property
    End Class

    Public Class Resources
        Inherits ListBase(Of Resource)
        Private ReadOnly Pj As Project
        Private ReadOnly Fixed As List(Of Resource)
        Friend Sub New(pj As Project, fixed As List(Of Resource))
            Me.Pj = pj : Me.Fixed = fixed
        End Sub
        Friend Overrides Function Items() As List(Of Resource)
            Return If(Fixed, Pj.ResourceList)
        End Function
        Friend Overrides Function Named(x As Resource, name As String) As Boolean
            Return Same(x.Name, name)
        End Function
        ' A new resource; ProjectBeforeResourceNew may cancel it.
        Public Function Add(Optional Name As Object = Nothing, Optional Before As Object = Nothing) As Resource
            If Fixed IsNot Nothing Then Throw New NotSupportedException("Resources can only be added to a project's Resources.")
            If Not Pj.App.BeforeResourceNew(Pj) Then Return Nothing
            Dim r As New Resource(Pj) With {.Uid = Pj.NextResourceUid}
            Pj.NextResourceUid += 1
            r.F(PjField.pjResourceName) = If(Given(Name), CStr(Name), "")
            Dim pos = If(Given(Before), Math.Max(0, Math.Min(CInt(Before) - 1, Pj.ResourceList.Count)), Pj.ResourceList.Count)
            Pj.ResourceList.Insert(pos, r)
            Return r
        End Function
    End Class

    Public Class Assignment
        Friend ReadOnly Task As Task, Resource As Resource, Units As Double
        Friend Sub New(t As Task, r As Resource, units As Double)
            Task = t : Resource = r : Me.Units = units
        End Sub
    End Class

    Public Class Assignments
        Implements IEnumerable
        Private ReadOnly Pj As Project, OwnerTask As Task, OwnerResource As Resource
        Friend Sub New(pj As Project, t As Task, r As Resource)
            Me.Pj = pj : OwnerTask = t : OwnerResource = r
        End Sub
        Private Function List() As List(Of Assignment)
            Return Pj.AssignmentList.Where(Function(a) (OwnerTask Is Nothing OrElse a.Task Is OwnerTask) AndAlso (OwnerResource Is Nothing OrElse a.Resource Is OwnerResource)).ToList()
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return List().Count
            End Get
        End Property
        ' Assigns resource ResourceID to task TaskID (by default the owning task or resource).
        Public Function Add(Optional TaskID As Object = Nothing, Optional ResourceID As Object = Nothing, Optional Units As Object = Nothing) As Assignment
            Dim t = If(Given(TaskID), Pj.TaskList(CInt(TaskID) - 1), OwnerTask)
            Dim r = If(Given(ResourceID), Pj.ResourceList(CInt(ResourceID) - 1), OwnerResource)
            If t Is Nothing OrElse r Is Nothing Then Throw New ArgumentException("An assignment needs a task and a resource.")
            If Pj.AssignmentList.Exists(Function(x) x.Task Is t AndAlso x.Resource Is r) Then Throw New InvalidOperationException("The resource " & r.Name & " is already assigned to task " & t.ID & ".")
            Dim names = String.Join(Pj.App.ListSeparator, t.AssignedResources().Select(Function(x) x.Name).Concat({r.Name}))
            If Not Pj.App.BeforeTaskChange(t, PjField.pjTaskResourceNames, names) Then Return Nothing
            Dim a As New Assignment(t, r, If(Given(Units), CDbl(Units), 1.0))
            Pj.AssignmentList.Add(a)
            Pj.App.Changed(Pj)
            Return a
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List().GetEnumerator()
        End Function
    End Class

    Public Class TaskDependency
        Friend ReadOnly FromTask As Task, ToTask As Task, LinkType As PjTaskLinkType, LagMinutes As Double
        Friend Sub New(from As Task, [to] As Task, type As PjTaskLinkType, lag As Double)
            FromTask = from : ToTask = [to] : LinkType = type : LagMinutes = lag
        End Sub
        Public ReadOnly Property From As Task
            Get
                Return FromTask
            End Get
        End Property
        Public ReadOnly Property [To] As Task
            Get
                Return ToTask
            End Get
        End Property
        Public ReadOnly Property Type As PjTaskLinkType
            Get
                Return LinkType
            End Get
        End Property
        Public ReadOnly Property Lag As Object
            Get
                Return LagMinutes
            End Get
        End Property
        ' True when this link sets the successor's start (no slack between the two).
        Friend Function Drives() As Boolean
            Dim pj = FromTask.Pj
            Select Case LinkType
                Case PjTaskLinkType.pjFinishToStart : Return pj.NormStart(pj.AddWork(CDate(FromTask.Finish), LagMinutes)) = CDate(ToTask.Start)
                Case PjTaskLinkType.pjStartToStart : Return pj.AddWork(CDate(FromTask.Start), LagMinutes) = CDate(ToTask.Start)
                Case Else : Return pj.AddWork(CDate(If(LinkType = PjTaskLinkType.pjFinishToFinish, FromTask.Finish, FromTask.Start)), LagMinutes) = CDate(ToTask.Finish)
            End Select
        End Function
    End Class

    Public Class TaskDependencies
        Inherits ListBase(Of TaskDependency)
        Private ReadOnly List As List(Of TaskDependency)
        Friend Sub New(list As List(Of TaskDependency))
            Me.List = list
        End Sub
        Friend Overrides Function Items() As List(Of TaskDependency)
            Return List
        End Function
        Friend Overrides Function Named(x As TaskDependency, name As String) As Boolean
            Return False
        End Function
    End Class

    Public Class SplitParts
        Public ReadOnly Property Count As Integer
            Get
                ' A task always has exactly one part here, while in Project a split task reports
                ' one SplitPart for each piece.
                Return 1   ' tasks are never split here
            End Get
        End Property
    End Class

    Public Class Selection
        Private ReadOnly Pj As Project
        Friend Sub New(pj As Project)
            Me.Pj = pj
        End Sub
        Public ReadOnly Property Tasks As Tasks
            Get
                Return New Tasks(Pj, Pj.SelectedTasks().OrderBy(Function(t) t.ID).ToList())
            End Get
        End Property
    End Class

    Public Class Cell
        Private ReadOnly _task As Task
        Friend Sub New(t As Task)
            _task = t
        End Sub
        Public ReadOnly Property Task As Task
            Get
                Return _task
            End Get
        End Property
    End Class

    Public Class Window
        Friend ReadOnly Project As Project
        Friend Sub New(pj As Project)
            Project = pj
        End Sub
        Public ReadOnly Property Caption As String
            Get
                Return Project.Name
            End Get
        End Property
    End Class

    Public Class EventInfo
        Public Property Cancel As Boolean
    End Class

    Public Class List
        Implements IEnumerable
        Private ReadOnly Items As List(Of Object)
        Friend Sub New(items As IEnumerable(Of Object))
            Me.Items = items.ToList()
        End Sub
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                Return Items(CInt(Index) - 1)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    '--- the project calendar: working weekdays and their two shifts ("HH:mm").
    Public Class Calendar
        Private ReadOnly Pj As Project
        Friend Sub New(pj As Project)
            Me.Pj = pj
        End Sub
        Public ReadOnly Property Name As String
            Get
                ' The name is fixed here, while Project returns the name of the project's base
                ' calendar, which can be any calendar.
                Return "Standard"
            End Get
        End Property
        Public ReadOnly Property WeekDays As WeekDays
            Get
                Return New WeekDays(Pj)
            End Get
        End Property
    End Class

    ' 1 = Sunday ... 7 = Saturday (PjWeekday).
    Public Class WeekDays
        Inherits ListBase(Of WeekDay)
        Private ReadOnly Pj As Project
        Friend Sub New(pj As Project)
            Me.Pj = pj
        End Sub
        Friend Overrides Function Items() As List(Of WeekDay)
            Return Enumerable.Range(0, 7).Select(Function(i) New WeekDay(Pj, i)).ToList()
        End Function
        Friend Overrides Function Named(x As WeekDay, name As String) As Boolean
            Return False
        End Function
    End Class

    Public Class WeekDay
        Private ReadOnly Pj As Project, Day As Integer
        Friend Sub New(pj As Project, day As Integer)
            Me.Pj = pj : Me.Day = day
        End Sub
        Public Property Working As Boolean
            Get
                Return Pj.WorkingDays(Day)
            End Get
            Set(v As Boolean)
                Pj.WorkingDays(Day) = v
                Pj.App.Changed(Pj)
            End Set
        End Property
        Public ReadOnly Property Shift1 As Shift
            Get
                Return New Shift(Pj, 0)
            End Get
        End Property
        ''' <summary>
        ''' Project's WeekDay also offers Shift3 to Shift5, which are absent here.
        ''' </summary>
        Public ReadOnly Property Shift2 As Shift
            Get
                Return New Shift(Pj, 1)
            End Get
        End Property
    End Class

    Public Class Shift
        Private ReadOnly Pj As Project, Half As Integer
        Friend Sub New(pj As Project, half As Integer)
            Me.Pj = pj : Me.Half = half
        End Sub
        ' The day's two working periods (one period is shown as two halves).
        Private Function At(k As Integer) As String
            Dim w = Pj.DayWindows(Date.Today)
            Dim t = If(w.Length = 2, If(k = 0, w(0).S, If(k = 2, w(1).E, If(Half = 0, w(0).E, w(1).S))), w(0).S.AddMinutes(CDbl(Pj.HoursPerDay) * 30 * k))
            Return t.ToString("HH:mm", CultureInfo.InvariantCulture)
        End Function
        Public Property Start As Object
            Get
                Return At(Half)
            End Get
            Set(v As Object)
                ' Setting a shift time always throws here, while in Project Shift Start and Finish
                ' can be assigned to change working hours.
                Throw New NotImplementedException("Shift times follow the project's DefaultStartTime and HoursPerDay.")
            End Set
        End Property
        Public Property Finish As Object
            Get
                Return At(Half + 1)
            End Get
            Set(v As Object)
                Throw New NotImplementedException("Shift times follow the project's DefaultStartTime and HoursPerDay.")
            End Set
        End Property
    End Class

End Namespace
