' Stand-in for Microsoft Project's object model (Microsoft.Office.Interop.MSProject): a project's
' named views, tables (columns), filters (criteria) and groups, and the filter tests Find uses.
Imports System.Globalization

Namespace Microsoft.Office.Interop.MSProject

    Public Class View
        Friend ReadOnly Pj As Project
        Friend Screen As Integer, ShowInMenu As Boolean = True, HighlightFilter As Boolean, IsCombination As Boolean
        Friend Table As String = "", Filter As String = "", Group As String = "", TopView As String = "", BottomView As String = ""
        Friend Sub New(pj As Project, name As String)
            Me.Pj = pj : Me.Name = name
        End Sub
        Public Property Name As String
        Friend Sub Apply(screen As Object, showInMenu As Object, table As Object, filter As Object, group As Object, highlight As Object)
            If Given(screen) Then Me.Screen = CInt(screen)
            If Given(showInMenu) Then Me.ShowInMenu = CBool(showInMenu)
            If Given(table) Then Me.Table = CStr(table)
            If Given(filter) Then Me.Filter = CStr(filter)
            If Given(group) Then Me.Group = CStr(group)
            If Given(highlight) Then HighlightFilter = CBool(highlight)
        End Sub
        Friend Function CopyAs(newName As String) As View
            Dim v = If(TypeOf Me Is ViewSingle, New ViewSingle(Pj, newName), New View(Pj, newName))
            v.Screen = Screen : v.ShowInMenu = ShowInMenu : v.HighlightFilter = HighlightFilter : v.IsCombination = IsCombination
            v.Table = Table : v.Filter = Filter : v.Group = Group : v.TopView = TopView : v.BottomView = BottomView
            Return v
        End Function
        ' The view shown cannot be deleted, as in Project.
        Public Sub Delete()
            If Name.Equals(Pj.CurrentView, StringComparison.OrdinalIgnoreCase) Then Throw New InvalidOperationException("The view " & Name & " is displayed and cannot be deleted.")
            Pj.ViewList.Remove(Me)
        End Sub
    End Class

    Public Class ViewSingle
        Inherits View
        Friend Sub New(pj As Project, name As String)
            MyBase.New(pj, name)
        End Sub
    End Class

    Public Class Views
        Inherits ListBase(Of View)
        Protected ReadOnly Pj As Project
        Friend Sub New(pj As Project)
            Me.Pj = pj
        End Sub
        Friend Overrides Function Items() As List(Of View)
            Return Pj.ViewList
        End Function
        Friend Overrides Function Named(x As View, name As String) As Boolean
            Return Same(x.Name, name)
        End Function
        Friend Function Find(index As Object) As View
            Return If(TypeOf index Is View, CType(index, View), Item(index))
        End Function
        Public Function Copy(Source As Object, NewName As String) As View
            If Pj.FindView(NewName) IsNot Nothing Then Throw New ArgumentException("The view " & NewName & " already exists.")
            Dim v = Find(Source).CopyAs(NewName)
            Pj.ViewList.Add(v)
            Return v
        End Function
    End Class

    Public Class ViewsSingle
        Inherits Views
        Friend Sub New(pj As Project)
            MyBase.New(pj)
        End Sub
        Friend Overrides Function Items() As List(Of View)
            Return Pj.ViewList.Where(Function(v) TypeOf v Is ViewSingle).ToList()
        End Function
        Default Public Shadows ReadOnly Property Item(Index As Object) As ViewSingle
            Get
                Return CType(MyBase.Item(Index), ViewSingle)
            End Get
        End Property
        Public Function Add(Name As String, Screen As PjViewScreen, Optional ShowInMenu As Object = Nothing, Optional Table As Object = Nothing, Optional Filter As Object = Nothing,
                            Optional Group As Object = Nothing, Optional HighlightFilter As Object = Nothing) As ViewSingle
            If Pj.FindView(Name) IsNot Nothing Then Throw New ArgumentException("The view " & Name & " already exists.")
            Dim v As New ViewSingle(Pj, Name)
            v.Apply(Screen, ShowInMenu, Table, Filter, Group, HighlightFilter)
            Pj.ViewList.Add(v)
            Return v
        End Function
        Public Shadows Function Copy(Source As Object, NewName As String) As ViewSingle
            Return CType(MyBase.Copy(Source, NewName), ViewSingle)
        End Function
    End Class

    Public Class ViewsCombination
        Private ReadOnly Pj As Project
        Friend Sub New(pj As Project)
            Me.Pj = pj
        End Sub
        Public Function Add(Name As String, TopView As Object, BottomView As Object, Optional ShowInMenu As Object = Nothing) As View
            If Pj.FindView(Name) IsNot Nothing Then Throw New ArgumentException("The view " & Name & " already exists.")
            Dim views As New Views(Pj)
            Dim v As New View(Pj, Name) With {.IsCombination = True, .TopView = views.Find(TopView).Name, .BottomView = views.Find(BottomView).Name}
            If Given(ShowInMenu) Then v.ShowInMenu = CBool(ShowInMenu)
            Pj.ViewList.Add(v)
            Return v
        End Function
    End Class

    '--- tables
    Public Class TableField
        Friend FieldName As String, _title As String = "", Width As Integer = 10, Align As Integer = 2, AlignTitle As Integer = 1, IsResource As Boolean
        Friend Sub New(field As String, Optional isResource As Boolean = False)
            FieldName = field : Me.IsResource = isResource
        End Sub
        Public ReadOnly Property Field As PjField
            Get
                Return CType(FromName(FieldName, IsResource, Nothing), PjField)
            End Get
        End Property
        Public Property AutoWrap As Boolean
        Public ReadOnly Property Title As String
            Get
                Return _title
            End Get
        End Property
    End Class

    Public Class TableFields
        Inherits ListBase(Of TableField)
        Friend ReadOnly List As New List(Of TableField)
        Friend Overrides Function Items() As List(Of TableField)
            Return List
        End Function
        Friend Overrides Function Named(x As TableField, name As String) As Boolean
            Return Same(x.FieldName, name)
        End Function
    End Class

    Public Class Table
        Friend ReadOnly Pj As Project, IsTask As Boolean
        Friend ReadOnly Settings As New Dictionary(Of String, Object)
        Private _name As String
        Private ReadOnly _fields As New TableFields
        Friend Sub New(pj As Project, name As String, isTask As Boolean)
            Me.Pj = pj : _name = name : Me.IsTask = isTask
        End Sub
        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property
        Friend Sub SetName(n As String)
            _name = n
        End Sub
        Public ReadOnly Property TableFields As TableFields
            Get
                Return _fields
            End Get
        End Property
    End Class

    Public Class Tables
        Inherits ListBase(Of Table)
        Private ReadOnly Pj As Project, IsTask As Boolean
        Friend Sub New(pj As Project, isTask As Boolean)
            Me.Pj = pj : Me.IsTask = isTask
        End Sub
        Friend Overrides Function Items() As List(Of Table)
            Return Pj.Tables.Where(Function(x) x.IsTask = IsTask).ToList()
        End Function
        Friend Overrides Function Named(x As Table, name As String) As Boolean
            Return Same(x.Name, name)
        End Function
    End Class

    '--- filters
    Friend Class FilterCriterion
        Public Field As String = "", Test As String = "", Value As String = "", Operation As String = "", Parenthesis As Boolean
    End Class

    Public Class Filter
        Friend ReadOnly Pj As Project, IsTask As Boolean
        Friend ShowInMenu As Boolean = True, ShowSummaryTasks As Boolean
        Friend ReadOnly Criteria As New List(Of FilterCriterion)
        Friend Sub New(pj As Project, name As String, isTask As Boolean)
            Me.Pj = pj : Me.Name = name : Me.IsTask = isTask
        End Sub
        Public Property Name As String
    End Class

    Public Class Filters
        Inherits ListBase(Of Filter)
        Private ReadOnly Pj As Project, IsTask As Boolean
        Friend Sub New(pj As Project, isTask As Boolean)
            Me.Pj = pj : Me.IsTask = isTask
        End Sub
        Friend Overrides Function Items() As List(Of Filter)
            Return Pj.FilterList.Where(Function(x) x.IsTask = IsTask).ToList()
        End Function
        Friend Overrides Function Named(x As Filter, name As String) As Boolean
            Return Same(x.Name, name)
        End Function
    End Class

    ' Project's filter tests, by their English or French names (or symbols).
    Friend Module Criteria
        ''' <summary>
        ''' Project also offers the tests is within, is not within and contains exactly. They are
        ''' not in this table, so Passes throws ArgumentException for them where Project would
        ''' filter.
        ''' </summary>
        Private ReadOnly Tests As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"equals", "="}, {"égal à", "="}, {"=", "="}, {"does not equal", "<>"}, {"différent de", "<>"}, {"<>", "<>"},
            {"is greater than", ">"}, {"supérieur à", ">"}, {">", ">"}, {"is greater than or equal to", ">="}, {"supérieur ou égal à", ">="}, {">=", ">="},
            {"is less than", "<"}, {"inférieur à", "<"}, {"<", "<"}, {"is less than or equal to", "<="}, {"inférieur ou égal à", "<="}, {"<=", "<="},
            {"contains", "~"}, {"contient", "~"}, {"does not contain", "!~"}, {"ne contient pas", "!~"}}

        Friend Function Passes(pj As Project, text As String, kind As String, test As String, value As String, matchCase As Boolean) As Boolean
            Dim op As String = Nothing
            If Not Tests.TryGetValue(If(test, "").Trim(), op) Then Throw New ArgumentException("The test """ & test & """ is not valid.")
            text = If(text, "") : value = If(value, "").Trim()
            Dim cmpText = If(matchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            If op = "~" Then Return text.IndexOf(value, cmpText) >= 0
            If op = "!~" Then Return text.IndexOf(value, cmpText) < 0
            Dim c As Integer
            Try
                Select Case kind
                    Case "Date"
                        If pj.App.IsNA(text) OrElse pj.App.IsNA(value) Then
                            c = If(pj.App.IsNA(text) = pj.App.IsNA(value), 0, If(pj.App.IsNA(text), 1, -1))
                        Else
                            c = ParseDate(text).CompareTo(ParseDate(value))
                        End If
                    Case "Number", "Cost"
                        c = CDbl(Parse("Number", text, pj, pj.App, True)).CompareTo(CDbl(Parse("Number", value, pj, pj.App, True)))
                    Case "Duration"
                        c = pj.ParseDuration(text, 0).CompareTo(pj.ParseDuration(value, 0))
                    Case Else
                        c = String.Compare(text, value, cmpText)
                End Select
            Catch ex As ArgumentException
                c = String.Compare(text, value, cmpText)
            End Try
            Select Case op
                Case "=" : Return c = 0
                Case "<>" : Return c <> 0
                Case ">" : Return c > 0
                Case ">=" : Return c >= 0
                Case "<" : Return c < 0
            End Select
            Return c <= 0
        End Function
    End Module

    '--- groups
    Public Class GroupCriterion
        Friend FieldName As String = "", Format As Object() = {}
        Public Property Ascending As Boolean = True
        Public Property Assignment As Boolean
    End Class

    Public Class GroupCriteria
        Inherits ListBase(Of GroupCriterion)
        Friend ReadOnly List As New List(Of GroupCriterion)
        Friend Overrides Function Items() As List(Of GroupCriterion)
            Return List
        End Function
        Friend Overrides Function Named(x As GroupCriterion, name As String) As Boolean
            Return Same(x.FieldName, name)
        End Function
        Public Function Add(FieldName As String, Optional Ascending As Object = Nothing, Optional FontName As Object = Nothing, Optional FontSize As Object = Nothing,
                            Optional FontBold As Object = Nothing, Optional FontItalic As Object = Nothing, Optional FontUnderLine As Object = Nothing,
                            Optional FontColor As Object = Nothing, Optional CellColor As Object = Nothing, Optional Pattern As Object = Nothing, Optional GroupOn As Object = Nothing,
                            Optional StartAt As Object = Nothing, Optional GroupInterval As Object = Nothing, Optional Assignment As Object = Nothing) As GroupCriterion
            Dim c As New GroupCriterion With {.FieldName = FieldName}
            If Given(Ascending) Then c.Ascending = CBool(Ascending)
            If Given(Assignment) Then c.Assignment = CBool(Assignment)
            c.Format = {FontName, FontSize, FontBold, FontItalic, FontUnderLine, FontColor, CellColor, Pattern, GroupOn, StartAt, GroupInterval}.Select(Function(o) If(Given(o), o, Nothing)).ToArray()
            List.Add(c)
            Return c
        End Function
    End Class

    Public Class Group
        Friend ReadOnly Pj As Project, IsTask As Boolean
        Private ReadOnly _criteria As New GroupCriteria
        Friend Sub New(pj As Project, name As String, isTask As Boolean)
            Me.Pj = pj : Me.Name = name : Me.IsTask = isTask
        End Sub
        Public Property Name As String
        Public Property ShowSummary As Boolean = True
        Public Property GroupAssignments As Boolean
        Public ReadOnly Property GroupCriteria As GroupCriteria
            Get
                Return _criteria
            End Get
        End Property
        Public Sub Delete()
            Pj.GroupList.Remove(Me)
        End Sub
    End Class

    Public Class Groups
        Inherits ListBase(Of Group)
        Private ReadOnly Pj As Project, IsTask As Boolean
        Friend Sub New(pj As Project, isTask As Boolean)
            Me.Pj = pj : Me.IsTask = isTask
        End Sub
        Friend Overrides Function Items() As List(Of Group)
            Return Pj.GroupList.Where(Function(x) x.IsTask = IsTask).ToList()
        End Function
        Friend Overrides Function Named(x As Group, name As String) As Boolean
            Return Same(x.Name, name)
        End Function
        Public Function Add(Name As String, FieldName As String) As Group
            If Items().Exists(Function(x) Same(x.Name, Name)) Then Throw New ArgumentException("The group " & Name & " already exists.")
            Dim g As New Group(Pj, Name, IsTask)
            g.GroupCriteria.Add(FieldName)
            Pj.GroupList.Add(g)
            Return g
        End Function
    End Class

End Namespace
