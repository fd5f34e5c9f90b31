' Stand-in for Microsoft Project's object model (Microsoft.Office.Interop.MSProject): the
' Application - open projects, the active project, selection, options, custom-field definitions,
' views/tables/filters applied, file commands and the events Project raises.
Imports System.Globalization
Imports System.Windows.Forms

Namespace Microsoft.Office.Interop.MSProject

    Public Class Application
        Public Event NewProject(pj As Project)
        Public Event ProjectAfterSave()
        Public Event ProjectBeforeResourceChange(res As Resource, Field As PjField, NewVal As Object, ByRef Cancel As Boolean)
        Public Event ProjectBeforeSave(pj As Project, SaveAsUi As Boolean, ByRef Cancel As Boolean)
        Public Event ProjectBeforeTaskChange(tsk As Task, Field As PjField, NewVal As Object, ByRef Cancel As Boolean)
        Public Event ProjectBeforeTaskNew(pj As Project, ByRef Cancel As Boolean)
        Public Event ProjectTaskNew(pj As Project, ID As Integer)
        Public Event WindowViewChange(Window As Window, prevView As View, newView As View, success As Boolean)
        Public Event ProjectBeforeTaskDelete(tsk As Task, ByRef Cancel As Boolean)
        Public Event ProjectCalculate(pj As Project)
        Public Event WindowDeactivate(deactivatedWindow As Window)
        Public Event WindowBeforeViewChange(Window As Window, prevView As View, newView As View, projectHasViewWindow As Boolean, Info As EventInfo)
        Public Event ProjectBeforeResourceNew(pj As Project, ByRef Cancel As Boolean)

        Private ReadOnly _projects As New Projects()
        Private _active As Project
        Private _calculation As PjCalculation = PjCalculation.pjAutomatic
        Private _newCount As Integer
        Private _inCalcEvent As Boolean
        ' What each Options* (and display-only) command was last given, by position.
        Friend ReadOnly Options As New Dictionary(Of String, Object())

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property Projects As Projects
            Get
                Return _projects
            End Get
        End Property
        Public ReadOnly Property ActiveProject As Project
            Get
                Return _active
            End Get
        End Property
        Public ReadOnly Property ActiveSelection As Selection
            Get
                Return If(_active Is Nothing, Nothing, New Selection(_active))
            End Get
        End Property
        Public ReadOnly Property ActiveCell As Cell
            Get
                If _active Is Nothing OrElse _active.TaskList.Count = 0 Then Return Nothing
                Return New Cell(_active.SelectedTasks()(0))
            End Get
        End Property

        Public Property Visible As Boolean
        Public Property ScreenUpdating As Boolean = True
        Public Property StatusBar As Object = False
        Public Property DefaultDateFormat As PjDateFormat = PjDateFormat.pjDate_mm_dd_yy_hh_mmAM
        Public Property Calculation As PjCalculation
            Get
                Return _calculation
            End Get
            Set(v As PjCalculation)
                _calculation = v
                If v = PjCalculation.pjAutomatic Then CalculateAll()
            End Set
        End Property

        Public ReadOnly Property ListSeparator As String
            Get
                Return CultureInfo.CurrentCulture.TextInfo.ListSeparator
            End Get
        End Property

        ' Project only knows its English (1033) and French (1036) user interfaces here.
        Public ReadOnly Property LocaleID As Integer
            Get
                Dim c = CultureInfo.CurrentUICulture
                If c.Equals(CultureInfo.InvariantCulture) Then c = CultureInfo.CurrentCulture
                Return If(c.TwoLetterISOLanguageName = "fr", 1036, 1033)
            End Get
        End Property
        Friend ReadOnly Property French As Boolean
            Get
                Return LocaleID = 1036
            End Get
        End Property
        Friend ReadOnly Property NAText As String
            Get
                Return If(French, "NC", "NA")
            End Get
        End Property
        Friend Function IsNA(s As String) As Boolean
            Return s = "NA" OrElse s = "NC"
        End Function
        Friend ReadOnly Property YesText As String
            Get
                Return If(French, "Oui", "Yes")
            End Get
        End Property
        Friend ReadOnly Property NoText As String
            Get
                Return If(French, "Non", "No")
            End Get
        End Property

        '--- events, raised where Project raises them; a handler's exception does not stop the host
        Private Sub Guard(what As String, a As Action)
            Try
                a()
            Catch ex As Exception
                Console.Error.WriteLine("[MSProject stand-in] " & what & " handler failed: " & ex.ToString())
            End Try
        End Sub
        Friend Function BeforeTaskChange(t As Task, f As Integer, v As Object) As Boolean
            Dim c As Boolean
            Guard("ProjectBeforeTaskChange", Sub() RaiseEvent ProjectBeforeTaskChange(t, CType(f, PjField), v, c))
            Return Not c
        End Function
        Friend Function BeforeResourceChange(r As Resource, f As Integer, v As Object) As Boolean
            Dim c As Boolean
            Guard("ProjectBeforeResourceChange", Sub() RaiseEvent ProjectBeforeResourceChange(r, CType(f, PjField), v, c))
            Return Not c
        End Function
        Friend Function BeforeTaskNew(pj As Project) As Boolean
            Dim c As Boolean
            Guard("ProjectBeforeTaskNew", Sub() RaiseEvent ProjectBeforeTaskNew(pj, c))
            Return Not c
        End Function
        Friend Sub TaskNew(pj As Project, id As Integer)
            Guard("ProjectTaskNew", Sub() RaiseEvent ProjectTaskNew(pj, id))
        End Sub
        Friend Function BeforeTaskDelete(t As Task) As Boolean
            Dim c As Boolean
            Guard("ProjectBeforeTaskDelete", Sub() RaiseEvent ProjectBeforeTaskDelete(t, c))
            Return Not c
        End Function
        Friend Function BeforeResourceNew(pj As Project) As Boolean
            Dim c As Boolean
            Guard("ProjectBeforeResourceNew", Sub() RaiseEvent ProjectBeforeResourceNew(pj, c))
            Return Not c
        End Function
        ' After a change: reschedule when calculation is automatic, then ProjectCalculate (not nested).
        Friend Sub Changed(pj As Project)
            If _calculation = PjCalculation.pjAutomatic Then Recalc(pj)
        End Sub
        Private Sub Recalc(pj As Project)
            pj.Schedule()
            If _inCalcEvent Then Return
            _inCalcEvent = True
            Try
                Guard("ProjectCalculate", Sub() RaiseEvent ProjectCalculate(pj))
            Finally
                _inCalcEvent = False
            End Try
        End Sub

        '--- projects and files
        Friend Sub Activate(pj As Project)
            If pj Is _active Then Return
            Dim old = _active
            _active = pj
            If old IsNot Nothing AndAlso _projects.List.Contains(old) Then Guard("WindowDeactivate", Sub() RaiseEvent WindowDeactivate(old.Window))
        End Sub

        ' File > New: a blank project, made active, announced by NewProject.
        Public Function NewProjectFile() As Project
            _newCount += 1
            Dim pj As New Project(Me, "Project" & _newCount)
            _projects.List.Add(pj)
            Activate(pj)
            Guard("NewProject", Sub() RaiseEvent NewProject(pj))
            Return pj
        End Function

        Public Function FileOpenEx(Optional Name As Object = Nothing, Optional [ReadOnly] As Object = Nothing) As Boolean
            Dim file As String
            If Given(Name) Then
                file = IO.Path.GetFullPath(CStr(Name))
            Else
                Using d As New OpenFileDialog With {.Filter = "Project (*.mpp)|*.mpp|*.*|*.*"}
                    If d.ShowDialog() <> DialogResult.OK Then Return False
                    file = d.FileName
                End Using
            End If
            Dim open = _projects.List.Find(Function(p) String.Equals(p.FullName, file, StringComparison.OrdinalIgnoreCase))
            If open IsNot Nothing Then Activate(open) : Return True
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("The file """ & file & """ does not exist.", file)
            Dim pj As New Project(Me, IO.Path.GetFileName(file))
            ProjectFile.Load(pj, file)
            pj.SetFile(file)
            pj.IsReadOnly = Given([ReadOnly]) AndAlso CBool([ReadOnly])
            _projects.List.Add(pj)
            Activate(pj)
            Guard("NewProject", Sub() RaiseEvent NewProject(pj))
            Return True
        End Function

        Public Function FileSave() As Boolean
            If _active Is Nothing Then Return False
            If _active.Path = "" Then Return SaveProject(_active, Nothing)
            Dim c As Boolean
            Guard("ProjectBeforeSave", Sub() RaiseEvent ProjectBeforeSave(_active, False, c))
            If c Then Return False
            ProjectFile.Save(_active, _active.FullName)
            Guard("ProjectAfterSave", Sub() RaiseEvent ProjectAfterSave())
            Return True
        End Function

        ''' <summary>
        ''' Only Name and WriteResPassword are used in this stub; Format, FormatID, Map, Password,
        ''' Backup, ReadOnly and the Clear* arguments are ignored, and every save goes through
        ''' ProjectFile.Save. Project uses these arguments to choose the file format and to strip or
        ''' protect data.
        ''' </summary>
        Public Function FileSaveAs(Optional Name As Object = Nothing, Optional Format As Object = Nothing, Optional Backup As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                                   Optional TaskInformation As Object = Nothing, Optional Filtered As Object = Nothing, Optional Table As Object = Nothing, Optional UserID As Object = Nothing,
                                   Optional DatabasePassWord As Object = Nothing, Optional FormatID As Object = Nothing, Optional Map As Object = Nothing, Optional Password As Object = Nothing,
                                   Optional WriteResPassword As Object = Nothing, Optional ClearBaseline As Object = Nothing, Optional ClearActuals As Object = Nothing,
                                   Optional ClearResourceRates As Object = Nothing, Optional ClearFixedCosts As Object = Nothing) As Boolean
            If _active Is Nothing Then Return False
            If Given(WriteResPassword) Then _active.WriteResPassword = CStr(WriteResPassword)
            Return SaveProject(_active, Name)
        End Function

        ' Save As: BeforeSave (with the old name), the dialog when no name is given, the file, AfterSave.
        Friend Function SaveProject(pj As Project, name As Object) As Boolean
            Dim c As Boolean
            Guard("ProjectBeforeSave", Sub() RaiseEvent ProjectBeforeSave(pj, True, c))
            If c Then Return False
            Dim file As String
            If Given(name) AndAlso CStr(name) <> "" Then
                file = CStr(name)
                If IO.Path.GetExtension(file) = "" Then file &= ".mpp"
                file = IO.Path.GetFullPath(file)
            Else
                Using d As New SaveFileDialog With {.Filter = "Project (*.mpp)|*.mpp", .DefaultExt = "mpp", .FileName = IO.Path.GetFileNameWithoutExtension(pj.Name)}
                    If d.ShowDialog() <> DialogResult.OK Then Return False
                    file = d.FileName
                End Using
            End If
            ProjectFile.Save(pj, file)
            pj.SetFile(file)
            Guard("ProjectAfterSave", Sub() RaiseEvent ProjectAfterSave())
            Return True
        End Function

        ''' <summary>
        ''' NoAuto and CheckIn are ignored in this stub. Any Save value other than pjPromptSave or
        ''' pjSave closes the project without saving.
        ''' </summary>
        Public Function FileCloseEx(Optional Save As PjSaveType = PjSaveType.pjPromptSave, Optional NoAuto As Object = Nothing, Optional CheckIn As Object = Nothing) As Boolean
            Dim pj = _active
            If pj Is Nothing Then Return False
            If Save = PjSaveType.pjPromptSave Then
                Select Case MessageBox.Show("Do you want to save your changes to " & pj.Name & "?", "Microsoft Project", MessageBoxButtons.YesNoCancel)
                    Case DialogResult.Cancel : Return False
                    Case DialogResult.Yes : Save = PjSaveType.pjSave
                End Select
            End If
            If Save = PjSaveType.pjSave AndAlso Not FileSave() Then Return False
            _projects.List.Remove(pj)
            Activate(_projects.List.LastOrDefault())
            Return True
        End Function

        Public Function WindowActivate(Optional WindowName As Object = Nothing) As Boolean
            Dim pj = _projects.List.Find(Function(p) String.Equals(p.Name, CStr(WindowName), StringComparison.OrdinalIgnoreCase))
            If pj Is Nothing Then Throw New ArgumentException("There is no window named " & CStr(WindowName))
            Activate(pj)
            Return True
        End Function

        '--- calculation and dates
        Public Function CalculateProject() As Boolean
            If _active IsNot Nothing Then Recalc(_active)
            Return True
        End Function
        Public Function CalculateAll() As Boolean
            For Each pj In _projects.List.ToList()
                Recalc(pj)
            Next
            Return True
        End Function

        Private Function Cal() As Project
            If _active Is Nothing Then Throw New InvalidOperationException("No project is open.")
            Return _active
        End Function
        ''' <summary>
        ''' The Calendar argument is ignored in this stub, here and in DateSubtract and
        ''' DateDifference, and the active project's working time is always used. Project measures
        ''' against the calendar that is passed.
        ''' </summary>
        Public Function DateAdd(StartDate As Object, Duration As Object, Optional Calendar As Object = Nothing) As Object
            Return Cal().AddWork(CDate(StartDate), Cal().ParseDuration(Duration, 0))
        End Function
        Public Function DateSubtract(EndDate As Object, Duration As Object, Optional Calendar As Object = Nothing) As Object
            Return Cal().AddWork(CDate(EndDate), -Cal().ParseDuration(Duration, 0))
        End Function
        Public Function DateDifference(StartDate As Object, FinishDate As Object, Optional Calendar As Object = Nothing) As Object
            Return Cal().WorkBetween(CDate(StartDate), CDate(FinishDate))
        End Function
        Public Function DateFormat([Date] As Object, Optional Format As Object = Nothing) As String
            Dim d = If(TypeOf [Date] Is Date, CDate([Date]), ParseDate(CStr([Date])))
            Return DateText(d, If(Given(Format), CType(CInt(Format), PjDateFormat), DefaultDateFormat))
        End Function
        ' Dates as Project shows them: date only, or date and time, in the user's culture.
        Friend Function DateText(d As Date, f As PjDateFormat) As String
            Dim c = CultureInfo.CurrentCulture.DateTimeFormat
            Select Case f
                Case PjDateFormat.pjDate_mm_dd_yy, PjDateFormat.pjDate_mm_dd_yyyy : Return d.ToString(c.ShortDatePattern, c)
                Case PjDateFormat.pjDate_mmmm_dd_yyyy : Return d.ToString(c.LongDatePattern, c)
                Case PjDateFormat.pjDate_mmmm_dd_yyyy_hh_mmAM : Return d.ToString(c.LongDatePattern & " " & c.ShortTimePattern, c)
            End Select
            Return d.ToString(c.ShortDatePattern & " " & c.ShortTimePattern, c)
        End Function

        '--- fields and custom fields (of the active project)
        Public Function FieldConstantToFieldName(Field As PjField) As String
            Return EnglishName(Field)
        End Function
        Public Function FieldNameToFieldConstant(FieldName As String, Optional FieldType As PjFieldType = PjFieldType.pjTask) As Integer
            Return FromName(FieldName, FieldType = PjFieldType.pjResource, _active)
        End Function
        Private Function Def(id As PjCustomField) As CustomFieldDef
            If Not IsCustom(id) Then Throw New ArgumentException("The field " & CInt(id) & " is not a custom field.")
            Return Cal().Def(id)
        End Function
        Public Function CustomFieldGetName(FieldID As PjCustomField) As String
            If Not IsCustom(FieldID) Then Throw New ArgumentException("The field " & CInt(FieldID) & " is not a custom field.")
            Dim d As CustomFieldDef = Nothing
            Return If(Cal().CustomFields.TryGetValue(FieldID, d), d.Name, "")
        End Function
        Public Function CustomFieldRename(FieldID As PjCustomField, NewName As String, Optional Title As Object = Nothing) As Boolean
            Def(FieldID).Name = If(NewName, "")
            If Given(Title) Then Def(FieldID).Title = CStr(Title)
            Return True
        End Function
        Public Function CustomFieldDelete(FieldID As PjCustomField) As Boolean
            Def(FieldID)
            Cal().CustomFields.Remove(FieldID)
            Return True
        End Function
        Public Function CustomFieldSetFormula(FieldID As PjCustomField, Formula As String) As Boolean
            Def(FieldID).Formula = Formula
            Return True
        End Function
        Public Function CustomFieldPropertiesEx(FieldID As PjCustomField, Optional Attribute As Object = Nothing, Optional SummaryCalc As Object = Nothing, Optional GraphicalIndicators As Object = Nothing,
                                                Optional Required As Object = Nothing, Optional CalculateAssignmentRollup As Object = Nothing) As Boolean
            Dim d = Def(FieldID)
            If Given(Attribute) Then d.Attribute = CType(CInt(Attribute), PjCustomFieldAttribute)
            If Given(SummaryCalc) Then d.SummaryCalc = CType(CInt(SummaryCalc), PjSummaryCalc)
            If Given(GraphicalIndicators) Then d.GraphicalIndicators = CBool(GraphicalIndicators)
            If Given(Required) Then d.Required = CBool(Required)
            If Given(CalculateAssignmentRollup) Then d.AssignmentRollup = CBool(CalculateAssignmentRollup)
            Return True
        End Function
        Public Function CustomFieldValueList(FieldID As PjCustomField, Optional ListDefault As Object = Nothing, Optional DefaultValue As Object = Nothing, Optional RestrictToList As Object = Nothing,
                                             Optional AllowAdditionalItems As Object = Nothing, Optional AppendNewValues As Object = Nothing, Optional SortOrder As Object = Nothing) As Boolean
            Dim d = Def(FieldID)
            If Given(ListDefault) Then d.ListDefault = CBool(ListDefault)
            If Given(DefaultValue) Then d.DefaultValue = CStr(DefaultValue)
            If Given(RestrictToList) Then d.RestrictToList = CBool(RestrictToList)
            If Given(AllowAdditionalItems) Then d.AllowAdditionalItems = CBool(AllowAdditionalItems)
            If Given(AppendNewValues) Then d.AppendNewValues = CBool(AppendNewValues)
            If Given(SortOrder) Then d.SortOrder = CInt(SortOrder)
            Return True
        End Function
        Public Function CustomFieldValueListAdd(FieldID As PjCustomField, Value As Object, Optional Description As Object = Nothing) As Boolean
            Def(FieldID).ValueList.Add({CStr(Value), If(Given(Description), CStr(Description), "")})
            Return True
        End Function
        Public Function CustomFieldValueListGetItem(FieldID As PjCustomField, Item As PjValueListItem, Index As Integer) As String
            Dim l = Def(FieldID).ValueList
            If Index < 1 OrElse Index > l.Count Then Throw New ArgumentException("The value list has no item " & Index & ".")
            Return l(Index - 1)(If(Item = PjValueListItem.pjValueListDescription, 1, 0))
        End Function
        Public Function CustomFieldIndicators(FieldID As PjCustomField, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing) As Boolean
            Def(FieldID).IndicatorOptions = {p2, p3, p4}.Select(Function(o) If(Given(o), CStr(o), "")).ToArray()
            Return True
        End Function
        Public Function CustomFieldIndicatorAdd(FieldID As PjCustomField, Optional Test As Object = Nothing, Optional Value As Object = Nothing, Optional IndicatorType As Object = Nothing,
                                                Optional IndicatorCriteria As Object = Nothing, Optional ShowForNonSummaryRows As Object = Nothing) As Boolean
            Def(FieldID).Indicators.Add({CInt(Test), CStr(Value), CInt(IndicatorType), If(Given(IndicatorCriteria), CInt(IndicatorCriteria), 0), If(Given(ShowForNonSummaryRows), CStr(ShowForNonSummaryRows), "")})
            Return True
        End Function

        '--- tables, filters, groups, views
        Public Function TableEditEx(Name As String, TaskTable As Boolean, Optional Create As Object = Nothing, Optional OverwriteExisting As Object = Nothing, Optional NewName As Object = Nothing,
                                    Optional FieldName As Object = Nothing, Optional NewFieldName As Object = Nothing, Optional Title As Object = Nothing, Optional Width As Object = Nothing,
                                    Optional Align As Object = Nothing, Optional ShowInMenu As Object = Nothing, Optional LockFirstColumn As Object = Nothing, Optional DateFormat As Object = Nothing,
                                    Optional RowHeight As Object = Nothing, Optional ColumnPosition As Object = Nothing, Optional AlignTitle As Object = Nothing,
                                    Optional HeaderAutoRowHeightAdjustment As Object = Nothing, Optional HeaderTextWrap As Object = Nothing, Optional WrapText As Object = Nothing,
                                    Optional ShowAddNewColumn As Object = Nothing) As Boolean
            Dim pj = Cal()
            Dim t = pj.Tables.Find(Function(x) x.IsTask = TaskTable AndAlso x.Name.Equals(Name, StringComparison.OrdinalIgnoreCase))
            If Given(Create) AndAlso CBool(Create) Then
                If t IsNot Nothing Then
                    If Given(OverwriteExisting) AndAlso Not CBool(OverwriteExisting) Then Throw New ArgumentException("The table " & Name & " already exists.")
                    pj.Tables.Remove(t)
                End If
                t = New Table(pj, Name, TaskTable)
                pj.Tables.Add(t)
            ElseIf t Is Nothing Then
                Throw New ArgumentException("The table " & Name & " does not exist.")
            End If
            If Given(NewName) AndAlso CStr(NewName) <> "" Then t.SetName(CStr(NewName))
            For Each kv In {("ShowInMenu", ShowInMenu), ("LockFirstColumn", LockFirstColumn), ("DateFormat", DateFormat), ("RowHeight", RowHeight),
                            ("HeaderAutoRowHeightAdjustment", HeaderAutoRowHeightAdjustment), ("HeaderTextWrap", HeaderTextWrap), ("ShowAddNewColumn", ShowAddNewColumn)}
                If Given(kv.Item2) Then t.Settings(kv.Item1) = kv.Item2
            Next
            ' A new column when NewFieldName is given (at ColumnPosition, else last); otherwise the
            ' column FieldName is changed (on Create, FieldName is the first column).
            Dim col As TableField = Nothing
            Dim fields = t.TableFields.List
            If Given(NewFieldName) AndAlso CStr(NewFieldName) <> "" Then
                col = New TableField(CStr(NewFieldName), Not TaskTable)
                Dim pos = If(Given(ColumnPosition), CInt(ColumnPosition), fields.Count)
                fields.Insert(Math.Max(0, Math.Min(pos, fields.Count)), col)
            ElseIf Given(FieldName) AndAlso CStr(FieldName) <> "" Then
                col = fields.Find(Function(x) x.FieldName.Equals(CStr(FieldName), StringComparison.OrdinalIgnoreCase))
                If col Is Nothing Then
                    col = New TableField(CStr(FieldName), Not TaskTable)
                    fields.Add(col)
                End If
            End If
            If col IsNot Nothing Then
                FromName(col.FieldName, Not TaskTable, pj)
                If Given(Title) Then col._title = CStr(Title)
                If Given(Width) Then col.Width = CInt(Width)
                If Given(Align) Then col.Align = CInt(Align)
                If Given(AlignTitle) Then col.AlignTitle = CInt(AlignTitle)
                If Given(WrapText) Then col.AutoWrap = CBool(WrapText)
            End If
            Return True
        End Function

        Public Function FilterEdit(Name As String, TaskFilter As Boolean, Optional Create As Object = Nothing, Optional OverwriteExisting As Object = Nothing, Optional Parenthesis As Object = Nothing,
                                   Optional NewName As Object = Nothing, Optional FieldName As Object = Nothing, Optional NewFieldName As Object = Nothing, Optional Test As Object = Nothing,
                                   Optional Value As Object = Nothing, Optional Operation As Object = Nothing, Optional ShowInMenu As Object = Nothing, Optional ShowSummaryTasks As Object = Nothing) As Boolean
            Dim pj = Cal()
            Dim f = pj.FilterList.Find(Function(x) x.IsTask = TaskFilter AndAlso x.Name.Equals(Name, StringComparison.OrdinalIgnoreCase))
            If Given(Create) AndAlso CBool(Create) Then
                If f IsNot Nothing Then
                    If Given(OverwriteExisting) AndAlso Not CBool(OverwriteExisting) Then Throw New ArgumentException("The filter " & Name & " already exists.")
                    pj.FilterList.Remove(f)
                End If
                f = New Filter(pj, Name, TaskFilter)
                pj.FilterList.Add(f)
            ElseIf f Is Nothing Then
                Throw New ArgumentException("The filter " & Name & " does not exist.")
            End If
            If Given(NewName) AndAlso CStr(NewName) <> "" Then f.Name = CStr(NewName)
            If Given(ShowInMenu) Then f.ShowInMenu = CBool(ShowInMenu)
            If Given(ShowSummaryTasks) Then f.ShowSummaryTasks = CBool(ShowSummaryTasks)
            ' New criterion row with NewFieldName; otherwise FieldName names the row to set (a new
            ' filter's first row).
            Dim c As FilterCriterion = Nothing
            If Given(NewFieldName) AndAlso CStr(NewFieldName) <> "" Then
                c = New FilterCriterion With {.Field = CStr(NewFieldName)}
                f.Criteria.Add(c)
            ElseIf Given(FieldName) AndAlso CStr(FieldName) <> "" Then
                c = f.Criteria.Find(Function(x) x.Field.Equals(CStr(FieldName), StringComparison.OrdinalIgnoreCase))
                If c Is Nothing Then
                    c = New FilterCriterion With {.Field = CStr(FieldName)}
                    f.Criteria.Add(c)
                End If
            End If
            If c IsNot Nothing Then
                If Given(Test) Then c.Test = CStr(Test)
                If Given(Value) Then c.Value = CStr(Value)
                If Given(Operation) Then c.Operation = CStr(Operation)
                If Given(Parenthesis) Then c.Parenthesis = CBool(Parenthesis)
            End If
            Return True
        End Function

        Public Function TableApply(Optional Name As Object = Nothing) As Boolean
            Dim pj = Cal()
            If Not pj.Tables.Exists(Function(x) x.Name.Equals(CStr(Name), StringComparison.OrdinalIgnoreCase)) Then Throw New ArgumentException("The table " & CStr(Name) & " does not exist.")
            pj.CurrentTable = CStr(Name)
            Return True
        End Function
        Public Function FilterApply(Optional Name As Object = Nothing, Optional Highlight As Object = Nothing) As Boolean
            Dim pj = Cal()
            If Not pj.FilterList.Exists(Function(x) x.Name.Equals(CStr(Name), StringComparison.OrdinalIgnoreCase)) Then Throw New ArgumentException("The filter " & CStr(Name) & " does not exist.")
            pj.CurrentFilter = CStr(Name)
            Return True
        End Function

        Public Function ViewEditSingle(Optional Name As Object = Nothing, Optional Create As Object = Nothing, Optional NewName As Object = Nothing, Optional Screen As Object = Nothing,
                                       Optional ShowInMenu As Object = Nothing, Optional HighlightFilter As Object = Nothing, Optional Table As Object = Nothing,
                                       Optional Filter As Object = Nothing, Optional Group As Object = Nothing) As Boolean
            Dim pj = Cal()
            Dim v = pj.FindView(CStr(Name))
            If Given(Create) AndAlso CBool(Create) Then
                If v IsNot Nothing Then pj.ViewList.Remove(v)
                v = New ViewSingle(pj, CStr(Name))
                pj.ViewList.Add(v)
            ElseIf v Is Nothing Then
                Throw New ArgumentException("The view " & CStr(Name) & " does not exist.")
            End If
            v.Apply(Screen, ShowInMenu, Table, Filter, Group, HighlightFilter)
            If Given(NewName) AndAlso CStr(NewName) <> "" Then v.Name = CStr(NewName)
            Return True
        End Function

        ' Shows a view: WindowBeforeViewChange (its Info.Cancel keeps the old view), then the view,
        ' its table and filter become current and WindowViewChange follows.
        Public Function ViewApply(Optional Name As Object = Nothing, Optional SinglePane As Object = Nothing) As Boolean
            Dim pj = Cal()
            Dim nv = pj.FindView(CStr(Name))
            If nv Is Nothing Then Throw New ArgumentException("The view " & CStr(Name) & " does not exist.")
            Dim pv = pj.FindView(pj.CurrentView)
            Dim info As New EventInfo
            Guard("WindowBeforeViewChange", Sub() RaiseEvent WindowBeforeViewChange(pj.Window, pv, nv, True, info))
            If info.Cancel Then Return False
            pj.CurrentView = nv.Name
            If nv.Table <> "" Then pj.CurrentTable = nv.Table
            If nv.Filter <> "" Then pj.CurrentFilter = nv.Filter
            Guard("WindowViewChange", Sub() RaiseEvent WindowViewChange(pj.Window, pv, nv, True))
            Return True
        End Function

        '--- selection and editing of the active project's rows (rows are tasks in ID order)
        Private Sub SelectRows(first As Integer, count As Integer, Optional extend As Boolean = False)
            Dim pj = Cal()
            If Not extend Then pj.Selected.Clear()
            For i = Math.Max(1, first) To Math.Min(pj.TaskList.Count, first + Math.Max(count, 1) - 1)
                If Not pj.Selected.Contains(pj.TaskList(i - 1)) Then pj.Selected.Add(pj.TaskList(i - 1))
            Next
        End Sub
        Private Function CurrentRow() As Integer
            Dim pj = Cal()
            Return If(pj.TaskList.Count = 0, 1, pj.SelectedTasks()(0).ID)
        End Function
        Public Function SelectAll() As Boolean
            SelectRows(1, Cal().TaskList.Count)
            Return True
        End Function
        ''' <summary>
        ''' Extend is ignored in this stub, here and in SelectEnd, so the selection is always
        ''' replaced by the single row. In Project, Extend widens the current selection.
        ''' </summary>
        Public Function SelectBeginning(Optional Extend As Object = Nothing) As Boolean
            SelectRows(1, 1)
            Return True
        End Function
        Public Function SelectEnd(Optional Extend As Object = Nothing) As Boolean
            SelectRows(Cal().TaskList.Count, 1)
            Return True
        End Function
        ''' <summary>
        ''' Column is ignored in this stub, and only the row offset from the current row moves the
        ''' selection. Project also moves by Column, so a call that changes only the column changes
        ''' nothing here.
        ''' </summary>
        Public Function SelectCell(Optional Row As Object = Nothing, Optional Column As Object = Nothing) As Boolean
            SelectRows(If(Given(Row), CurrentRow() + CInt(Row), CurrentRow()), 1)
            Return True
        End Function
        Public Function SelectTaskColumn(Optional Column As Object = Nothing) As Boolean
            SelectRows(1, Cal().TaskList.Count)
            Return True
        End Function
        ''' <summary>
        ''' Column and Width are ignored in this stub, so only rows are selected. Project selects
        ''' the given field and range of columns.
        ''' </summary>
        Public Function SelectTaskField(Row As Object, Column As Object, Optional RowRelative As Object = Nothing, Optional Width As Object = Nothing,
                                        Optional Height As Object = Nothing, Optional Extend As Object = Nothing) As Boolean
            Dim r = CInt(Row)
            If Not Given(RowRelative) OrElse CBool(RowRelative) Then r += CurrentRow()
            SelectRows(r, If(Given(Height), CInt(Height), 1), Given(Extend) AndAlso CBool(Extend))
            Return True
        End Function
        ''' <summary>
        ''' Date is ignored in this stub, and only ID moves the selection. In Project, Date scrolls
        ''' the timescale.
        ''' </summary>
        Public Function EditGoTo(Optional ID As Object = Nothing, Optional [Date] As Object = Nothing) As Boolean
            If Given(ID) Then SelectRows(CInt(ID), 1)
            Return True
        End Function

        ' Finds the next row (after the current one when Next is True) whose field passes the test.
        Public Function Find(Optional Field As Object = Nothing, Optional Test As Object = Nothing, Optional Value As Object = Nothing, Optional [Next] As Object = Nothing,
                             Optional MatchCase As Object = Nothing) As Boolean
            Dim pj = Cal()
            Dim f = FromName(CStr(Field), False, pj)
            Dim start = If(Given([Next]) AndAlso Not CBool([Next]), 1, CurrentRow() + 1)
            If start > pj.TaskList.Count Then start = 1
            Dim order = Enumerable.Range(start, pj.TaskList.Count - start + 1).Concat(Enumerable.Range(1, start - 1))
            For Each i In order
                If Criteria.Passes(pj, pj.TaskList(i - 1).GetField(f), Kind(f), CStr(Test), CStr(Value), Given(MatchCase) AndAlso CBool(MatchCase)) Then
                    SelectRows(i, 1)
                    Return True
                End If
            Next
            Return False
        End Function

        ' Replaces Value by Replacement in the field of the rows that pass the test (the selected
        ' rows when more than one is selected, else all rows from the current one, or all rows
        ' with ReplaceAll).
        Public Function ReplaceEx(Optional Field As Object = Nothing, Optional Test As Object = Nothing, Optional Value As Object = Nothing, Optional Replacement As Object = Nothing,
                                  Optional ReplaceAll As Object = Nothing, Optional [Next] As Object = Nothing, Optional MatchCase As Object = Nothing, Optional FloatingTable As Object = Nothing,
                                  Optional p9 As Object = Nothing, Optional p10 As Object = Nothing) As Boolean
            Dim pj = Cal()
            Dim f = FromName(CStr(Field), False, pj)
            Dim all = Given(ReplaceAll) AndAlso CBool(ReplaceAll)
            Dim rows = If(pj.SelectedTasks().Count > 1, pj.SelectedTasks(), pj.TaskList.Skip(If(all, 0, CurrentRow() - 1)).ToList())
            Dim mc = Given(MatchCase) AndAlso CBool(MatchCase)
            Dim found = False
            For Each t In rows
                Dim s = t.GetField(f)
                If Criteria.Passes(pj, s, Kind(f), CStr(Test), CStr(Value), mc) Then
                    t.SetField(f, Microsoft.VisualBasic.Strings.Replace(s, CStr(Value), CStr(Replacement), Compare:=If(mc, CompareMethod.Binary, CompareMethod.Text)))
                    found = True
                    If Not all Then Exit For
                End If
            Next
            Return found
        End Function

        ''' <summary>
        ''' Create and ProjectName are ignored in this stub, so no task is created on an empty row
        ''' and the active project is always used.
        ''' </summary>
        Public Function SetTaskField(Field As String, Value As String, Optional AllSelectedTasks As Object = Nothing, Optional Create As Object = Nothing,
                                     Optional TaskID As Object = Nothing, Optional ProjectName As Object = Nothing) As Boolean
            Dim pj = Cal()
            Dim f = FromName(Field, False, pj)
            Dim targets As IEnumerable(Of Task)
            If Given(TaskID) Then
                targets = {pj.TaskList(CInt(TaskID) - 1)}
            ElseIf Given(AllSelectedTasks) AndAlso CBool(AllSelectedTasks) Then
                targets = pj.SelectedTasks()
            Else
                targets = pj.SelectedTasks().Take(1).ToList()
            End If
            For Each t In targets
                t.SetField(f, Value)
            Next
            Return True
        End Function

        Public Function OutlineIndent() As Boolean
            For Each t In Cal().SelectedTasks()
                t.OutlineLevel = CShort(t.OutlineLevel + 1)
            Next
            Return True
        End Function
        Public Function OutlineOutdent() As Boolean
            For Each t In Cal().SelectedTasks()
                If t.OutlineLevel > 1 Then t.OutlineLevel = CShort(t.OutlineLevel - 1)
            Next
            Return True
        End Function

        ' Sort: with Renumber, the tasks (the resources in a resource view) are put in the order
        ' of the keys (tasks within each summary when Outline is True or omitted) and renumbered;
        ' otherwise only the view's order is noted.
        Public Function Sort(Optional Key1 As Object = Nothing, Optional Key1Ascending As Object = Nothing, Optional Key2 As Object = Nothing, Optional Key2Ascending As Object = Nothing,
                             Optional Key3 As Object = Nothing, Optional Key3Ascending As Object = Nothing, Optional Renumber As Object = Nothing, Optional Outline As Object = Nothing) As Boolean
            Dim pj = Cal()
            Dim res = pj.ShowsResources()
            Dim keys As New List(Of (Integer, Boolean))
            For Each k In {(Key1, Key1Ascending), (Key2, Key2Ascending), (Key3, Key3Ascending)}
                If Given(k.Item1) AndAlso CStr(k.Item1) <> "" Then keys.Add((FromName(CStr(k.Item1), res, pj), Not Given(k.Item2) OrElse CBool(k.Item2)))
            Next
            Remember("Sort", Key1, Key1Ascending, Key2, Key2Ascending, Key3, Key3Ascending, Renumber, Outline)
            If Given(Renumber) AndAlso CBool(Renumber) Then
                If res Then pj.SortResources(keys) Else pj.SortTasks(keys)
            End If
            Return True
        End Function

        '--- options: stored as given, and applied where the model uses them
        Private Sub Remember(name As String, ParamArray args As Object())
            Dim old As Object() = Nothing
            If Not Options.TryGetValue(name, old) Then old = New Object(args.Length - 1) {}
            If old.Length < args.Length Then ReDim Preserve old(args.Length - 1)
            For i = 0 To args.Length - 1
                If Given(args(i)) Then old(i) = args(i)
            Next
            Options(name) = old
        End Sub
        Public Function OptionsCalculation(Optional p1 As Object = Nothing, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing, Optional p5 As Object = Nothing,
                                           Optional p6 As Object = Nothing, Optional p7 As Object = Nothing, Optional p8 As Object = Nothing, Optional p9 As Object = Nothing) As Boolean
            Remember("OptionsCalculation", p1, p2, p3, p4, p5, p6, p7, p8, p9)
            If Given(p1) Then Calculation = If(CBool(p1), PjCalculation.pjAutomatic, PjCalculation.pjManual)
            Return True
        End Function
        ' (StartWeekOn, StartYearIn, StartTime, FinishTime, HoursPerDay, HoursPerWeek, ...): the
        ' times and hours go to the active project.
        Public Function OptionsCalendar(Optional p1 As Object = Nothing, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing, Optional p5 As Object = Nothing,
                                        Optional p6 As Object = Nothing, Optional p7 As Object = Nothing, Optional p8 As Object = Nothing, Optional p9 As Object = Nothing, Optional p10 As Object = Nothing) As Boolean
            Remember("OptionsCalendar", p1, p2, p3, p4, p5, p6, p7, p8, p9, p10)
            Dim pj = _active
            If pj IsNot Nothing Then
                If Given(p3) AndAlso CStr(p3) <> "" Then pj.DefaultStartTime = p3
                If Given(p4) AndAlso CStr(p4) <> "" Then pj.DefaultFinishTime = p4
                If Given(p5) AndAlso CStr(p5) <> "" Then pj.HoursPerDay = p5
                If Given(p6) AndAlso CStr(p6) <> "" Then pj.HoursPerWeek = p6
                Changed(pj)
            End If
            Return True
        End Function
        ''' <summary>
        ''' The arguments are only recorded in Options in this stub and change no behaviour. The
        ''' same holds for OptionsSave, OptionsSchedule and OptionsViewEx, which in Project change
        ''' how it saves, schedules and displays.
        ''' </summary>
        Public Function OptionsGeneralEx(Optional p1 As Object = Nothing, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing, Optional p5 As Object = Nothing,
                                         Optional p6 As Object = Nothing, Optional p7 As Object = Nothing, Optional p8 As Object = Nothing, Optional p9 As Object = Nothing, Optional p10 As Object = Nothing,
                                         Optional p11 As Object = Nothing, Optional p12 As Object = Nothing) As Boolean
            Remember("OptionsGeneralEx", p1, p2, p3, p4, p5, p6, p7, p8, p9, p10, p11, p12)
            Return True
        End Function
        Public Function OptionsSave(Optional p1 As Object = Nothing, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing, Optional p5 As Object = Nothing,
                                    Optional p6 As Object = Nothing) As Boolean
            Remember("OptionsSave", p1, p2, p3, p4, p5, p6)
            Return True
        End Function
        Public Function OptionsSchedule(Optional p1 As Object = Nothing, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing, Optional p5 As Object = Nothing,
                                        Optional p6 As Object = Nothing, Optional p7 As Object = Nothing, Optional p8 As Object = Nothing, Optional p9 As Object = Nothing, Optional p10 As Object = Nothing) As Boolean
            Remember("OptionsSchedule", p1, p2, p3, p4, p5, p6, p7, p8, p9, p10)
            Return True
        End Function
        Public Function OptionsViewEx(Optional p1 As Object = Nothing, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing) As Boolean
            Remember("OptionsViewEx", p1, p2, p3)
            Return True
        End Function
        ''' <summary>
        ''' The value is only recorded in this stub, and alerts are not suppressed; FileCloseEx
        ''' still shows its prompt dialog.
        ''' </summary>
        Public Function Alerts(Optional Show As Object = Nothing) As Boolean
            Remember("Alerts", Show)
            Return True
        End Function

        ' Commands that only change what the window shows: noted, nothing to compute.
        Public Function ChangeWorkingTimeEx(Optional p1 As Object = Nothing, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing) As Boolean
            ' In this stub the call is only recorded, despite the heading above. In Project,
            ' ChangeWorkingTimeEx edits a calendar's working time, which changes how tasks are
            ' scheduled.
            Remember("ChangeWorkingTimeEx", p1, p2, p3, p4)
            Return True
        End Function
        Public Function DetailStylesAdd(Optional Item As Object = Nothing) As Boolean
            Remember("DetailStylesAdd", Item)
            Return True
        End Function
        Public Function DetailStylesRemoveAll() As Boolean
            Options.Remove("DetailStylesAdd")
            Return True
        End Function
        Public Function FilePageSetupFooter(Optional Name As Object = Nothing, Optional Alignment As Object = Nothing, Optional Text As Object = Nothing) As Boolean
            Remember("FilePageSetupFooter:" & CStr(Name) & ":" & CStr(Alignment), Text)
            Return True
        End Function
        Public Function FilePageSetupHeader(Optional Name As Object = Nothing, Optional Alignment As Object = Nothing, Optional Text As Object = Nothing) As Boolean
            Remember("FilePageSetupHeader:" & CStr(Name) & ":" & CStr(Alignment), Text)
            Return True
        End Function
        Public Function FilePageSetupMargins(Optional Name As Object = Nothing, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing,
                                             Optional p5 As Object = Nothing, Optional Borders As Object = Nothing) As Boolean
            Remember("FilePageSetupMargins:" & CStr(Name), p2, p3, p4, p5, Borders)
            Return True
        End Function
        Public Function FilePageSetupPage(Optional Name As Object = Nothing, Optional Portrait As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing,
                                          Optional p5 As Object = Nothing, Optional PaperSize As Object = Nothing) As Boolean
            Remember("FilePageSetupPage:" & CStr(Name), Portrait, p3, p4, p5, PaperSize)
            Return True
        End Function
        Public Function GanttBarLinks(Optional Display As Object = Nothing) As Boolean
            Remember("GanttBarLinks", Display)
            Return True
        End Function
        Public Function HighlightDrivenSuccessors(Optional p1 As Object = Nothing) As Boolean
            Remember("HighlightDrivenSuccessors", p1)
            Return True
        End Function
        Public Function HighlightDrivingPredecessors(Optional p1 As Object = Nothing) As Boolean
            Remember("HighlightDrivingPredecessors", p1)
            Return True
        End Function
        Public Function HighlightPredecessors(Optional p1 As Object = Nothing) As Boolean
            Remember("HighlightPredecessors", p1)
            Return True
        End Function
        Public Function HighlightSuccessors(Optional p1 As Object = Nothing) As Boolean
            Remember("HighlightSuccessors", p1)
            Return True
        End Function
        Friend Function Highlighted(name As String) As Boolean
            Dim o As Object() = Nothing
            Return Options.TryGetValue(name, o) AndAlso Given(o(0)) AndAlso CBool(o(0))
        End Function
        Public Function RemoveHighlight() As Boolean
            For Each k In {"HighlightDrivenSuccessors", "HighlightDrivingPredecessors", "HighlightPredecessors", "HighlightSuccessors"}
                Options.Remove(k)
            Next
            Return True
        End Function
        Public Function OutlineShowAllTasks() As Boolean
            Remember("OutlineShowTasks", PJTaskOutlineShowLevel.pjTaskOutlineShowLevelMax)
            Return True
        End Function
        Public Function OutlineShowTasks(Optional OutlineNumber As Object = Nothing, Optional ExpandInsertedProjects As Object = Nothing) As Boolean
            Remember("OutlineShowTasks", OutlineNumber, ExpandInsertedProjects)
            Return True
        End Function
        Public Function TimescaleEdit(Optional p1 As Object = Nothing, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing, Optional p5 As Object = Nothing,
                                      Optional p6 As Object = Nothing, Optional p7 As Object = Nothing, Optional p8 As Object = Nothing, Optional p9 As Object = Nothing, Optional p10 As Object = Nothing,
                                      Optional p11 As Object = Nothing, Optional p12 As Object = Nothing, Optional p13 As Object = Nothing, Optional p14 As Object = Nothing, Optional p15 As Object = Nothing,
                                      Optional p16 As Object = Nothing, Optional p17 As Object = Nothing, Optional p18 As Object = Nothing, Optional p19 As Object = Nothing, Optional p20 As Object = Nothing,
                                      Optional p21 As Object = Nothing) As Boolean
            Remember("TimescaleEdit", p1, p2, p3, p4, p5, p6, p7, p8, p9, p10, p11, p12, p13, p14, p15, p16, p17, p18, p19, p20, p21)
            Return True
        End Function
        Public Function WrapText() As Boolean
            Remember("WrapText", True)
            Return True
        End Function
        Public Function ZoomTimescale(Optional Duration As Object = Nothing, Optional Entire As Object = Nothing, Optional Selection As Object = Nothing) As Boolean
            Remember("ZoomTimescale", Duration, Entire, Selection)
            Return True
        End Function

        ''' <summary>
        ''' FileType is ignored in this stub, and the view is always exported through
        ''' ProjectFile.ExportView.
        ''' </summary>
        Public Function DocumentExport(Optional FileName As Object = Nothing, Optional FileType As Object = Nothing) As Boolean
            ProjectFile.ExportView(Cal(), CStr(FileName))
            Return True
        End Function

        ''' <summary>
        ''' Filenames is treated as one path in this stub, and NewWindow and AttachToSources are
        ''' ignored, so the file is always inserted into the active project at the first selected
        ''' task. Project also accepts several file names and can put the consolidated project in a
        ''' new window.
        ''' </summary>
        Public Function ConsolidateProjects(Optional Filenames As Object = Nothing, Optional NewWindow As Object = Nothing, Optional AttachToSources As Object = Nothing) As Boolean
            Dim pj = Cal()
            Dim at = If(pj.TaskList.Count = 0, 1, pj.SelectedTasks()(0).ID)
            Dim inserted = ProjectFile.Insert(pj, IO.Path.GetFullPath(CStr(Filenames)), at)
            SelectRows(inserted.ID, 1)
            Changed(pj)
            Return True
        End Function
    End Class

End Namespace
