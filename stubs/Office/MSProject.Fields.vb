' Stand-in for Microsoft Project's object model (Microsoft.Office.Interop.MSProject): the field
' catalogue shared by tasks and resources - each field number's kind, its English name, and the
' conversions between stored values and the text GetField/SetField exchange.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.MSProject

    Friend Module Fld
        Friend Const ResourceBase As Integer = 205520896

        Friend Function Same(a As String, b As String) As Boolean
            Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
        End Function

        Friend Function Given(o As Object) As Boolean
            Return o IsNot Nothing AndAlso Not TypeOf o Is Global.System.Reflection.Missing
        End Function

        ' Custom fields by number -> family and number ("Text7"), read from PjCustomField's names.
        Private ReadOnly Custom As Dictionary(Of Integer, String) = ([Enum].GetNames(GetType(PjCustomField))).ToDictionary(
            Function(n) CInt([Enum].Parse(GetType(PjCustomField), n)), Function(n) n.Replace("pjCustomTask", "").Replace("pjCustomResource", ""))

        ' English field names of tasks (0) and resources (1) -> field number.
        Private ReadOnly ByName As Dictionary(Of String, Integer)() = BuildNames()

        ' French names the add-in's French strings use, mapped to the English ones.
        Private ReadOnly French As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"Nom", "Name"}, {"Début", "Start"}, {"Fin", "Finish"}, {"Durée", "Duration"}, {"Début réel", "Actual Start"},
            {"Fin réelle", "Actual Finish"}, {"Noms ressources", "Resource Names"}, {"Prédécesseurs", "Predecessors"},
            {"Successeurs", "Successors"}, {"Numéro unique", "Unique ID"}, {"N°", "ID"}, {"Récapitulative", "Summary"},
            {"Coût", "Cost"}, {"Marge totale", "Total Slack"}, {"Marge libre", "Free Slack"}, {"Groupe", "Group"},
            {"% achevé", "% Complete"}, {"Niveau hiérarchique", "Outline Level"}, {"Remarques", "Notes"},
            {"Indicateurs", "Indicators"}, {"Coût réel", "Actual Cost"}, {"Coût fixe", "Fixed Cost"}}
        Private ReadOnly FrenchFamily As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"Texte", "Text"}, {"Nombre", "Number"}, {"Indicateur", "Flag"}, {"Coût", "Cost"}, {"Durée", "Duration"},
            {"Début", "Start"}, {"Fin", "Finish"}}

        Private Function BuildNames() As Dictionary(Of String, Integer)()
            Dim r = {New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase), New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)}
            For Each v As Integer In [Enum].GetValues(GetType(PjField))
                r(If(v >= ResourceBase, 1, 0))(EnglishName(v)) = v
            Next
            Return r
        End Function

        Friend Function IsCustom(f As Integer) As Boolean
            Return Custom.ContainsKey(f)
        End Function

        ' Project's English name of a field: "Text7", "Name", "Actual Finish", "% Complete".
        Friend Function EnglishName(f As Integer) As String
            Dim n = [Enum].GetName(GetType(PjField), f)
            If n Is Nothing Then Throw New ArgumentException("The field " & f & " is not a valid field.")
            n = If(n.StartsWith("pjTask"), n.Substring(6), n.Substring(10))
            If Custom.ContainsKey(f) Then Return n
            n = Regex.Replace(n, "(?<=[a-z])(?=[A-Z])", " ")
            Return n.Replace("Percent Complete", "% Complete").Replace("Level Delay", "Leveling Delay").Replace("Unique Predecessors", "Unique ID Predecessors").Replace("Unique Successors", "Unique ID Successors")
        End Function

        ' Field number from a name (English, French, or a custom field's own name in pj).
        Friend Function FromName(name As String, resource As Boolean, pj As Project) As Integer
            Dim s = If(name, "").Trim()
            Dim v As Integer
            If French.ContainsKey(s) Then s = French(s)
            Dim m = Regex.Match(s, "^(\D+?)\s*(\d+)$")
            If m.Success AndAlso FrenchFamily.ContainsKey(m.Groups(1).Value) Then s = FrenchFamily(m.Groups(1).Value) & m.Groups(2).Value
            If ByName(If(resource, 1, 0)).TryGetValue(s, v) Then Return v
            If pj IsNot Nothing Then
                For Each kv In pj.CustomFields
                    If (kv.Key >= ResourceBase) = resource AndAlso String.Equals(kv.Value.Name, name, StringComparison.OrdinalIgnoreCase) Then Return kv.Key
                Next
            End If
            Throw New ArgumentException("The field """ & name & """ does not exist.")
        End Function

        ' Kind of value a field holds: Text, Number, Flag, Date, Cost, Duration or Type (a resource's).
        Friend Function Kind(f As Integer) As String
            Dim n As String = Nothing
            If Custom.TryGetValue(f, n) Then
                n = n.TrimEnd("0123456789".ToCharArray())
                Return If(n = "Start" OrElse n = "Finish", "Date", n)
            End If
            Select Case CType(f, PjField)
                Case PjField.pjTaskStart, PjField.pjTaskFinish, PjField.pjTaskEarlyStart, PjField.pjTaskEarlyFinish, PjField.pjTaskLateStart,
                     PjField.pjTaskLateFinish, PjField.pjTaskActualStart, PjField.pjTaskActualFinish, PjField.pjTaskBaselineStart,
                     PjField.pjTaskBaselineFinish, PjField.pjTaskConstraintDate, PjField.pjTaskScheduledStart, PjField.pjTaskScheduledFinish
                    Return "Date"
                Case PjField.pjTaskDuration, PjField.pjTaskActualDuration, PjField.pjTaskBaselineDuration, PjField.pjTaskTotalSlack,
                     PjField.pjTaskFreeSlack, PjField.pjTaskLevelDelay, PjField.pjTaskScheduledDuration, PjField.pjTaskWork
                    Return "Duration"
                Case PjField.pjTaskCost, PjField.pjTaskBaselineCost, PjField.pjTaskActualCost, PjField.pjTaskFixedCost, PjField.pjTaskCostVariance,
                     PjField.pjTaskRemainingCost, PjField.pjTaskBCWP, PjField.pjTaskBudgetCost, PjField.pjResourceCost
                    Return "Cost"
                Case PjField.pjTaskID, PjField.pjTaskUniqueID, PjField.pjTaskOutlineLevel, PjField.pjTaskPercentComplete, PjField.pjTaskType,
                     PjField.pjTaskConstraintType, PjField.pjResourceID, PjField.pjResourceUniqueID
                    Return "Number"
                Case PjField.pjResourceType
                    Return "Type"
                Case PjField.pjTaskSummary, PjField.pjTaskEstimated, PjField.pjTaskManual
                    Return "Flag"
            End Select
            ' Any field missing from the lists above (custom fields aside) is read and written as
            ' plain text here, while Project gives each field its own type.
            Return "Text"
        End Function

        ' A resource's type as Project shows it (PjResourceTypes order), in English and in French.
        Private ReadOnly TypeNames As String()() = {New String() {"Work", "Material", "Cost"}, New String() {"Travail", "Consommable", "Coût"}}

        Friend Function Culture() As CultureInfo
            Return CultureInfo.CurrentCulture
        End Function

        ' Text of a stored value, as Project shows it.
        Friend Function Format(kind As String, v As Object, pj As Project, app As Application) As String
            Select Case kind
                Case "Date"
                    If v Is Nothing Then Return app.NAText
                    Return app.DateText(CDate(v), app.DefaultDateFormat)
                Case "Number" : Return CDbl(If(v, 0.0)).ToString(Culture())
                ' Costs use the current culture's currency format here, while Project formats them
                ' with the project's own CurrencySymbol and CurrencyDigits settings.
                Case "Cost" : Return CDbl(If(v, 0.0)).ToString("C", Culture())
                Case "Flag" : Return If(CBool(If(v, False)), app.YesText, app.NoText)
                ' Durations are always shown in days here, while Project keeps the unit a duration
                ' was entered in, so a duration typed as 4h reads back in hours there.
                Case "Duration" : Return pj.DurationText(CDbl(If(v, 0.0)), False)
                Case "Type" : Return TypeNames(If(app.French, 1, 0))(CInt(If(v, 0.0)))
            End Select
            Return If(v Is Nothing, "", CStr(v))
        End Function

        ' Value to store from what the caller gave: text (SetField) or a typed value (properties).
        ' Durations are minutes; a plain number typed as text is days, as Project reads it.
        Friend Function Parse(kind As String, v As Object, pj As Project, app As Application, fromText As Boolean) As Object
            If v Is Nothing OrElse TypeOf v Is Global.System.Reflection.Missing Then Return Nothing
            Dim s = If(TypeOf v Is String, CStr(v).Trim(), Nothing)
            Select Case kind
                Case "Date"
                    If s Is Nothing Then Return CDate(v)
                    If s = "" OrElse app.IsNA(s) Then Return Nothing
                    Return ParseDate(s)
                Case "Number", "Cost"
                    If s Is Nothing Then Return CDbl(v)
                    If s = "" Then Return 0.0
                    Dim d As Double
                    If Double.TryParse(s, NumberStyles.Any, Culture(), d) OrElse Double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d
                    Throw New ArgumentException("The value """ & s & """ is not a valid number.")
                Case "Flag"
                    If s Is Nothing Then Return CBool(v)
                    Select Case s.ToLowerInvariant()
                        Case "yes", "oui", "true", "vrai", "1", "-1" : Return True
                        Case "no", "non", "false", "faux", "0", "" : Return False
                    End Select
                    Throw New ArgumentException("The value """ & s & """ is not Yes or No.")
                Case "Duration"
                    If s Is Nothing Then Return CDbl(v)
                    Return pj.ParseDuration(s, If(fromText, 0, 1))
                Case "Type"
                    If s Is Nothing Then Return CDbl(v)
                    Dim i = Array.FindIndex(TypeNames(0).Concat(TypeNames(1)).ToArray(), Function(n) Same(n, s))
                    If i < 0 Then Throw New ArgumentException("The value """ & s & """ is not a resource type.")
                    Return CDbl(i Mod 3)
            End Select
            Return If(s, CStr(v))
        End Function

        Friend Function ParseDate(s As String) As Date
            Dim d As Date
            If Date.TryParse(s, Culture(), DateTimeStyles.None, d) OrElse Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Throw New ArgumentException("The value """ & s & """ is not a valid date.")
        End Function
    End Module

End Namespace
