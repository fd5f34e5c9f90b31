' Stands in for Microsoft.Office.Interop.Excel (Excel driven through COM): the members the add-in calls, working on real .xlsx files read and written with ClosedXML.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As Workbooks
        Public Property DefaultSaveFormat As XlFileFormat = CType(51, XlFileFormat) ' Excel's default, xlOpenXMLWorkbook
        Public Property SheetsInNewWorkbook As Integer = 1

        Public Sub New()
            Workbooks = New Workbooks With {.App = Me}
        End Sub

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return Workbooks.L.LastOrDefault()
            End Get
        End Property

        ' Excel ends: every open workbook is closed without saving.
        Public Sub Quit()
            ' Excel would ask about changed workbooks before ending; here their changes are
            ' dropped without asking.
            For Each w In Workbooks.L.ToArray() : w.Close(False) : Next
        End Sub
    End Class

    Public Class Workbooks
        Friend App As Application, L As New List(Of Workbook), N As Integer

        ''' <summary>
        ''' Template is ignored, so every new workbook is blank, whereas Excel would base it on the
        ''' named file or sheet type.
        ''' </summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim x As New XLWorkbook()
            ' A count below 1 is taken as 1 here, whereas Excel refuses to set SheetsInNewWorkbook
            ' outside 1 to 255.
            For i = 1 To Math.Max(1, App.SheetsInNewWorkbook) : x.AddWorksheet("Sheet" & i) : Next
            N += 1
            L.Add(New Workbook(App, x, "Book" & N))
            Return L.Last()
        End Function

        Public Function Open(Filename As String) As Workbook
            Dim p = IO.Path.GetFullPath(Filename)
            L.Add(New Workbook(App, New XLWorkbook(New IO.MemoryStream(IO.File.ReadAllBytes(p))), p))
            Return L.Last()
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly App As Application, X As XLWorkbook, Sh As New Dictionary(Of IXLWorksheet, Worksheet)
        Private Nom As String, Ferme As Boolean

        Friend Sub New(a As Application, x As XLWorkbook, nom As String)
            App = a : Me.X = x : Me.Nom = nom
        End Sub

        ' Like a COM object whose workbook is gone, a closed workbook and its sheets refuse every call.
        Friend Function Book() As XLWorkbook
            If Ferme Then Throw New COMException("Object required: the workbook was closed.", &H800A01A8)
            Return X
        End Function

        Friend Function Feuille(s As IXLWorksheet) As Worksheet
            If Not Sh.ContainsKey(s) Then Sh(s) = New Worksheet(Me, s)
            Return Sh(s)
        End Function

        Public ReadOnly Property Worksheets As Sheets
            Get
                Book()
                Return New Sheets(Me)
            End Get
        End Property

        Public ReadOnly Property FullName As String
            Get
                Return Nom
            End Get
        End Property

        ''' <summary>
        ''' With SaveChanges left out, Excel asks whether to save a changed workbook; here it closes
        ''' unsaved, and RouteWorkbook is ignored.
        ''' </summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then SaveAs(If(Filename, Nom))
            Book().Dispose()
            Ferme = True
            App.Workbooks.L.Remove(Me)
        End Sub

        Public Sub Save()
            SaveAs(Nom)
        End Sub

        ' Always an .xlsx package, under exactly the name given (DefaultSaveFormat is not consulted).
        Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing)
            Dim p = IO.Path.GetFullPath(CStr(If(Filename, Nom)))
            Dim m As New IO.MemoryStream() ' left open: ClosedXML rereads its last stream on the next save
            Book().SaveAs(m)
            IO.File.WriteAllBytes(p, m.ToArray())
            Nom = p
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly Wb As Workbook

        Friend Sub New(w As Workbook)
            Wb = w
        End Sub

        ' By 1-based position or by name.
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                Dim b = Wb.Book()
                Return Wb.Feuille(If(TypeOf Index Is String, b.Worksheet(CStr(Index)), b.Worksheet(CInt(Index))))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Wb.Book().Worksheets.OrderBy(Function(s) s.Position).Select(Function(s) Wb.Feuille(s)).ToList().GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly Wb As Workbook, S As IXLWorksheet, Tri As New Sort()

        Friend Sub New(w As Workbook, s As IXLWorksheet)
            Wb = w : Me.S = s
        End Sub

        Friend ReadOnly Property X As IXLWorksheet
            Get
                Wb.Book()
                Return S
            End Get
        End Property

        Public Property Name As String
            Get
                Return X.Name
            End Get
            Set(value As String)
                X.Name = value
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, Excel.Range.MaxR, Excel.Range.MaxC)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, Excel.Range.MaxR, Excel.Range.MaxC, 2)
            End Get
        End Property

        ' An address ("A1", "A1:L1", areas joined by "," or ";"), or the rectangle spanning two cells.
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim r = If(TypeOf Cell1 Is Range, CType(Cell1, Range), Excel.Range.Lire(Me, CStr(Cell1)))
                If Cell2 Is Nothing Then Return r
                Dim a = r.Zones(0), b = If(TypeOf Cell2 Is Range, CType(Cell2, Range), Excel.Range.Lire(Me, CStr(Cell2))).Zones(0)
                Return New Range(Me, Math.Min(a(0), b(0)), Math.Min(a(1), b(1)), Math.Max(a(2), b(2)), Math.Max(a(3), b(3)))
            End Get
        End Property

        Public ReadOnly Property Sort As Sort
            Get
                Wb.Book()
                Return Tri
            End Get
        End Property
    End Class

    ' One or more rectangular areas {row1, col1, row2, col2} of a sheet. K: 0 cells, 1 rows, 2 columns.
    Public Class Range
        Friend Const MaxR As Integer = 1048576, MaxC As Integer = 16384
        Friend ReadOnly Ws As Worksheet, Zones As List(Of Integer()), K As Integer

        Friend Sub New(ws As Worksheet, areas As List(Of Integer()), Optional k As Integer = 0)
            Me.Ws = ws : Zones = areas : Me.K = k
        End Sub

        Friend Sub New(ws As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, Optional k As Integer = 0)
            Me.New(ws, New List(Of Integer()) From {New Integer() {r1, c1, r2, c2}}, k)
        End Sub

        Friend Shared Function Lire(ws As Worksheet, adr As String) As Range
            Dim r As New Range(ws, New List(Of Integer()))
            For Each p In adr.Split(","c, ";"c)
                Dim a = ws.X.Range(p.Trim()).RangeAddress
                r.Zones.Add({a.FirstAddress.RowNumber, a.FirstAddress.ColumnNumber, a.LastAddress.RowNumber, a.LastAddress.ColumnNumber})
            Next
            Return r
        End Function

        Friend Function Cel() As IXLCell
            Return Ws.X.Cell(Zones(0)(0), Zones(0)(1))
        End Function

        ' Applies a style change to every area (whole columns through the column styles).
        Friend Sub Styl(f As Action(Of IXLStyle))
            For Each a In Zones
                f(If(a(0) = 1 And a(2) = MaxR, Ws.X.Columns(a(1), a(3)).Style, Ws.X.Range(a(0), a(1), a(2), a(3)).Style))
            Next
        End Sub

        Private Shared Function Col(c As Object) As Integer
            If Not TypeOf c Is String Then Return CInt(c)
            If Not XLHelper.IsValidColumn(CStr(c).ToUpper()) Then Throw New COMException("Type mismatch", &H800A000D)
            Return XLHelper.GetColumnNumberFromLetter(CStr(c).ToUpper())
        End Function

        ' Item(row, column) is relative to the range's first cell and may leave it; the column may be a letter.
        ' Item(i) alone is the i-th row, column or cell, depending on what the range lists.
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Dim a = Zones(0), i = CInt(RowIndex) - 1
                If ColumnIndex IsNot Nothing Then
                    Dim c = a(1) + Col(ColumnIndex) - 1
                    Return New Range(Ws, a(0) + i, c, a(0) + i, c)
                End If
                If K = 1 Then Return New Range(Ws, a(0) + i, a(1), a(0) + i, a(3), 1)
                If K = 2 Then Return New Range(Ws, a(0), a(1) + i, a(2), a(1) + i, 2)
                Dim w = a(3) - a(1) + 1
                Return New Range(Ws, a(0) + i \ w, a(1) + i Mod w, a(0) + i \ w, a(1) + i Mod w)
            End Get
            Set(value As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Ws, Zones, 0)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Ws, Zones, 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Zones.Sum(Function(a) If(K = 2, 1, a(2) - a(0) + 1) * If(K = 1, 1, a(3) - a(1) + 1))
            End Get
        End Property

        ' Value of the first cell (Nothing when empty); setting it fills every cell, strings read as Excel reads typed input.
        Public Property Value As Object
            Get
                ' Only the first cell is read, while Excel returns a two-dimensional array for a
                ' range of several cells.
                Dim c = Cel()
                If c.IsEmpty() Then Return Nothing
                Dim v = c.Value
                Return If(TypeOf v Is TimeSpan, CType(v, TimeSpan).TotalDays, v)
            End Get
            Set(value As Object)
                For Each a In Zones
                    Dim r = Ws.X.Range(a(0), a(1), a(2), a(3))
                    If value Is Nothing Then r.Clear(XLClearOptions.Contents) Else r.Value = value
                Next
            End Set
        End Property

        ' What the first cell shows: its value through its number format, in the current culture.
        Public ReadOnly Property Text As String
            Get
                ' Column width is not considered, so a number never shows as "####" as it does in
                ' Excel when the column is too narrow; only the first cell counts.
                Dim c = Cel()
                If c.IsEmpty() Then Return ""
                Dim v = c.Value
                If TypeOf v Is String Then Return CStr(v)
                If TypeOf v Is Boolean Then Return If(CBool(v), "TRUE", "FALSE")
                Dim d = If(TypeOf v Is Date, CDate(v).ToOADate(), If(TypeOf v Is TimeSpan, CType(v, TimeSpan).TotalDays, CDbl(v)))
                Dim code = CStr(NumberFormat), f As New ExcelNumberFormat.NumberFormat(code)
                If f.IsValid AndAlso code <> "General" AndAlso code <> "@" Then Return f.Format(d, CultureInfo.CurrentCulture)
                ' General: at most 11 characters, rounded; scientific when too large or too small.
                Dim m = Math.Abs(d)
                If m = 0 Then Return "0"
                If m >= 100000000000.0 Or m < 0.000000001 Then Return d.ToString("0.#####E+00", CultureInfo.CurrentCulture)
                Dim n = Math.Max(0, 10 - If(m < 1, 1, CInt(Math.Floor(Math.Log10(m))) + 1) - If(d < 0, 1, 0))
                Return Math.Round(d, n).ToString("0." & New String("#"c, Math.Max(n, 1)), CultureInfo.CurrentCulture)
            End Get
        End Property

        Private Shared ReadOnly Integres() As String = "1|0|2|0.00|3|#,##0|4|#,##0.00|9|0%|10|0.00%|11|0.00E+00|12|# ?/?|13|# ??/??|15|d-mmm-yy|16|d-mmm|17|mmm-yy|18|h:mm AM/PM|19|h:mm:ss AM/PM|20|h:mm|21|h:mm:ss|37|#,##0 ;(#,##0)|38|#,##0 ;[Red](#,##0)|39|#,##0.00;(#,##0.00)|40|#,##0.00;[Red](#,##0.00)|45|mm:ss|46|[h]:mm:ss|47|mmss.0|48|##0.0E+0|49|@".Split("|"c)

        ' The first cell's format code; built-in formats (14 and 22 follow the culture's short date) by their code.
        Public Property NumberFormat As Object
            Get
                Dim nf = Cel().Style.NumberFormat
                If nf.Format <> "" Then Return nf.Format
                Dim jour = CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.ToLower()
                If nf.NumberFormatId = 14 Or nf.NumberFormatId = 22 Then Return jour & If(nf.NumberFormatId = 22, " h:mm", "")
                For i = 0 To Integres.Length - 2 Step 2
                    If Integres(i) = CStr(nf.NumberFormatId) Then Return Integres(i + 1)
                Next
                Return "General"
            End Get
            Set(value As Object)
                Styl(Sub(s) s.NumberFormat.Format = CStr(value))
            End Set
        End Property

        ' Selects the range in its sheet; its first cell becomes the active cell.
        Public Function [Select]() As Object
            ' Nothing checks that the sheet is active: Excel fails with error 1004 when selecting
            ' on an inactive sheet, while here the selection is simply recorded.
            Dim s = Ws.X
            s.SelectedRanges.RemoveAll(Function(r) True, True)
            For Each a In Zones : s.SelectedRanges.Add(s.Range(a(0), a(1), a(2), a(3))) : Next
            s.ActiveCell = Cel()
            Return True
        End Function

        ' The block of filled cells around the first cell: grown while a filled cell touches its edge, diagonals included.
        Public ReadOnly Property CurrentRegion As Range
            Get
                Dim u As New HashSet(Of Long)(Ws.X.CellsUsed(XLCellsUsedOptions.Contents).Select(Function(c) c.Address.RowNumber * 65536L + c.Address.ColumnNumber))
                Dim r1 = Zones(0)(0), c1 = Zones(0)(1), r2 = r1, c2 = c1, g As Boolean
                Dim Plein = Function(ra As Integer, ca As Integer, rb As Integer, cb As Integer) As Boolean
                                For r = Math.Max(ra, 1) To Math.Min(rb, MaxR)
                                    For c = Math.Max(ca, 1) To Math.Min(cb, MaxC)
                                        If u.Contains(r * 65536L + c) Then Return True
                                    Next
                                Next
                                Return False
                            End Function
                Do
                    g = False
                    If r1 > 1 AndAlso Plein(r1 - 1, c1 - 1, r1 - 1, c2 + 1) Then r1 -= 1 : g = True
                    If r2 < MaxR AndAlso Plein(r2 + 1, c1 - 1, r2 + 1, c2 + 1) Then r2 += 1 : g = True
                    If c1 > 1 AndAlso Plein(r1 - 1, c1 - 1, r2 + 1, c1 - 1) Then c1 -= 1 : g = True
                    If c2 < MaxC AndAlso Plein(r1 - 1, c2 + 1, r2 + 1, c2 + 1) Then c2 += 1 : g = True
                Loop While g
                Return New Range(Ws, r1, c1, r2, c2)
            End Get
        End Property

        Public ReadOnly Property Resize(Optional RowSize As Object = Nothing, Optional ColumnSize As Object = Nothing) As Range
            Get
                Dim a = Zones(0)
                Dim h = If(RowSize Is Nothing, a(2) - a(0) + 1, CInt(RowSize)), w = If(ColumnSize Is Nothing, a(3) - a(1) + 1, CInt(ColumnSize))
                If h < 1 Or w < 1 Then Throw New COMException("Application-defined or object-defined error", &H800A03EC)
                Return New Range(Ws, a(0), a(1), a(0) + h - 1, a(1) + w - 1)
            End Get
        End Property

        Public Property WrapText As Object
            Get
                Return Cel().Style.Alignment.WrapText
            End Get
            Set(value As Object)
                Styl(Sub(s) s.Alignment.WrapText = CBool(value))
            End Set
        End Property

        ' "$AA$1:$AD$1"; a single cell without ":"; areas joined by ",".
        Public ReadOnly Property Address(Optional RowAbsolute As Object = Nothing, Optional ColumnAbsolute As Object = Nothing, Optional ReferenceStyle As XlReferenceStyle = XlReferenceStyle.xlA1) As String
            Get
                Dim dr = If(RowAbsolute Is Nothing OrElse CBool(RowAbsolute), "$", ""), dc = If(ColumnAbsolute Is Nothing OrElse CBool(ColumnAbsolute), "$", "")
                Dim f = Function(r As Integer, c As Integer) dc & XLHelper.GetColumnLetterFromNumber(c) & dr & r
                ' Whole columns come out as "$A$1:$A$1048576" here, where Excel writes "$A:$A";
                ' ReferenceStyle is not read.
                Return String.Join(",", Zones.Select(Function(a) f(a(0), a(1)) & If(a(0) = a(2) And a(1) = a(3), "", ":" & f(a(2), a(3)))))
            End Get
        End Property

        Public ReadOnly Property Validation As Validation
            Get
                Return New Validation(Me)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property
    End Class

    ' The sheet's sort state; Apply reorders the rows of the set range (with their formats) by the key columns.
    Public Class Sort
        Private Rng As Range
        Public ReadOnly Property SortFields As New SortFields()
        Public Property Header As XlYesNoGuess = XlYesNoGuess.xlNo
        Public Property MatchCase As Object = False
        Public Property Orientation As XlSortOrientation = XlSortOrientation.xlSortColumns
        Public Property SortMethod As XlSortMethod = XlSortMethod.xlPinYin

        Public Sub SetRange(Rng As Range)
            Me.Rng = Rng
        End Sub

        ' Ascending, numbers before text, blanks last, case ignored unless MatchCase.
        Public Sub Apply()
            ' Header, Orientation and SortMethod are not read: with Header set to xlYes, Excel
            ' keeps the first row in place, while here it is sorted with the others.
            Dim a = Rng.Zones(0), x = Rng.Ws.X.Range(a(0), a(1), a(2), a(3))
            x.SortColumns.Clear()
            For Each k In SortFields.L : x.SortColumns.Add(k.Zones(0)(1) - a(1) + 1, ClosedXML.Excel.XLSortOrder.Ascending, True, CBool(MatchCase)) : Next
            x.Sort()
        End Sub
    End Class

    Public Class SortFields
        Friend ReadOnly L As New List(Of Range)

        Public Sub Clear()
            L.Clear()
        End Sub

        Public Sub Add(Key As Range, Optional SortOn As Object = Nothing, Optional Order As Object = Nothing, Optional CustomOrder As Object = Nothing, Optional DataOption As Object = Nothing)
            ' Only the key is kept; Order, SortOn, CustomOrder and DataOption, which Excel honours
            ' (descending order included), are dropped.
            L.Add(Key)
        End Sub
    End Class

    ' The data validation covering the range's first cell (Add makes one over all areas).
    Public Class Validation
        Private ReadOnly R As Range

        Friend Sub New(r As Range)
            Me.R = r
        End Sub

        Private Function D() As IXLDataValidation
            Dim c = R.Cel()
            Dim v = R.Ws.X.DataValidations.FirstOrDefault(Function(x) x.Ranges.Any(Function(y) y.Contains(c)))
            If v Is Nothing Then Throw New COMException("Application-defined or object-defined error", &H800A03EC)
            Return v
        End Function

        ' Removes validation from the range's cells only; validations reaching outside keep their other cells.
        Public Sub Delete()
            Dim s = R.Ws.X
            For Each a In R.Zones
                For Each v In s.DataValidations.ToList()
                    For Each x In v.Ranges.ToList()
                        Dim b = {x.RangeAddress.FirstAddress.RowNumber, x.RangeAddress.FirstAddress.ColumnNumber, x.RangeAddress.LastAddress.RowNumber, x.RangeAddress.LastAddress.ColumnNumber}
                        Dim i1 = Math.Max(a(0), b(0)), j1 = Math.Max(a(1), b(1)), i2 = Math.Min(a(2), b(2)), j2 = Math.Min(a(3), b(3))
                        If i1 > i2 Or j1 > j2 Then Continue For
                        v.RemoveRange(x)
                        If b(0) < i1 Then v.AddRange(s.Range(b(0), b(1), i1 - 1, b(3)))
                        If i2 < b(2) Then v.AddRange(s.Range(i2 + 1, b(1), b(2), b(3)))
                        If b(1) < j1 Then v.AddRange(s.Range(i1, b(1), i2, j1 - 1))
                        If j2 < b(3) Then v.AddRange(s.Range(i1, j2 + 1, i2, b(3)))
                    Next
                Next
            Next
            s.DataValidations.Delete(Function(v) Not v.Ranges.Any())
        End Sub

        ' A list: "=$AA$1:$AD$1" refers to cells, anything else is the list itself.
        Public Sub Add([Type] As XlDVType, Optional AlertStyle As Object = Nothing, Optional [Operator] As Object = Nothing, Optional Formula1 As Object = Nothing, Optional Formula2 As Object = Nothing)
            ' Excel also offers whole-number, decimal, date, text-length and custom validations;
            ' here any type but a list throws.
            If [Type] <> XlDVType.xlValidateList Then Throw New NotSupportedException("Only list validations are modelled.")
            Dim s = R.Ws.X, f = CStr(Formula1)
            Dim v = s.Range(R.Zones(0)(0), R.Zones(0)(1), R.Zones(0)(2), R.Zones(0)(3)).SetDataValidation()
            For Each a In R.Zones.Skip(1) : v.AddRange(s.Range(a(0), a(1), a(2), a(3))) : Next
            v.List(If(f.StartsWith("="), f.Substring(1), """" & f & """"))
            ' AlertStyle and Operator are ignored: Excel would show a warning or information alert
            ' when asked, while here the alert always stops entry.
            v.ErrorStyle = XLErrorStyle.Stop
        End Sub

        Public Property IgnoreBlank As Boolean
            Get
                Return D().IgnoreBlanks
            End Get
            Set(value As Boolean)
                D().IgnoreBlanks = value
            End Set
        End Property
        Public Property InCellDropdown As Boolean
            Get
                Return D().InCellDropdown
            End Get
            Set(value As Boolean)
                D().InCellDropdown = value
            End Set
        End Property
        Public Property InputTitle As String
            Get
                Return D().InputTitle
            End Get
            Set(value As String)
                D().InputTitle = value
            End Set
        End Property
        Public Property ErrorTitle As String
            Get
                Return D().ErrorTitle
            End Get
            Set(value As String)
                D().ErrorTitle = value
            End Set
        End Property
        Public Property InputMessage As String
            Get
                Return D().InputMessage
            End Get
            Set(value As String)
                D().InputMessage = value
            End Set
        End Property
        Public Property ErrorMessage As String
            Get
                Return D().ErrorMessage
            End Get
            Set(value As String)
                D().ErrorMessage = value
            End Set
        End Property
        Public Property ShowInput As Boolean
            Get
                Return D().ShowInputMessage
            End Get
            Set(value As Boolean)
                D().ShowInputMessage = value
            End Set
        End Property
        Public Property ShowError As Boolean
            Get
                Return D().ShowErrorMessage
            End Get
            Set(value As Boolean)
                D().ShowErrorMessage = value
            End Set
        End Property
    End Class

    Public Class Borders
        Private ReadOnly R As Range

        Friend Sub New(r As Range)
            Me.R = r
        End Sub

        Default Public ReadOnly Property Item(Index As XlBordersIndex) As Border
            Get
                Return New Border(R, Index)
            End Get
        End Property
    End Class

    ' One edge of every area (or the lines between its columns): xlContinuous is a thin line, xlDouble a double one.
    Public Class Border
        Private ReadOnly R As Range, I As XlBordersIndex

        Friend Sub New(r As Range, i As XlBordersIndex)
            Me.R = r : Me.I = i
        End Sub

        Public Property LineStyle As Object
            Get
                Dim a = R.Zones(0), b = R.Ws.X.Cell(If(I = XlBordersIndex.xlEdgeBottom, a(2), a(0)), If(I = XlBordersIndex.xlEdgeRight, a(3), a(1))).Style.Border
                Dim st = If(I = XlBordersIndex.xlEdgeBottom, b.BottomBorder, If(I = XlBordersIndex.xlEdgeTop, b.TopBorder, If(I = XlBordersIndex.xlEdgeLeft, b.LeftBorder, b.RightBorder)))
                Return If(st = XLBorderStyleValues.Double, XlLineStyle.xlDouble, If(st = XLBorderStyleValues.None, -4142, XlLineStyle.xlContinuous))
            End Get
            Set(value As Object)
                ' Excel also has dashed, dotted and other line styles; here any value but xlDouble
                ' or xlContinuous removes the border, and the getter reads any other drawn line as
                ' xlContinuous.
                Dim st = If(CInt(value) = XlLineStyle.xlDouble, XLBorderStyleValues.Double, If(CInt(value) = XlLineStyle.xlContinuous, XLBorderStyleValues.Thin, XLBorderStyleValues.None))
                For Each a In R.Zones
                    Select Case I
                        Case XlBordersIndex.xlEdgeBottom : Part(a(2), a(1), a(2), a(3)).Styl(Sub(s) s.Border.BottomBorder = st)
                        Case XlBordersIndex.xlEdgeTop : Part(a(0), a(1), a(0), a(3)).Styl(Sub(s) s.Border.TopBorder = st)
                        Case XlBordersIndex.xlEdgeLeft : Part(a(0), a(1), a(2), a(1)).Styl(Sub(s) s.Border.LeftBorder = st)
                        Case XlBordersIndex.xlEdgeRight : Part(a(0), a(3), a(2), a(3)).Styl(Sub(s) s.Border.RightBorder = st)
                        Case XlBordersIndex.xlInsideVertical
                            For c = a(1) To a(3) - 1 : Part(a(0), c, a(2), c).Styl(Sub(s) s.Border.RightBorder = st) : Next
                    End Select
                Next
            End Set
        End Property

        Private Function Part(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Range
            Return New Range(R.Ws, r1, c1, r2, c2)
        End Function
    End Class

    ' Color is an RGB() number (red in the low byte), as VB's RGB gives it; 16777215 (white) when there is no fill.
    Public Class Interior
        Private ReadOnly R As Range

        Friend Sub New(r As Range)
            Me.R = r
        End Sub

        Public Property Color As Object
            Get
                Dim f = R.Cel().Style.Fill
                If f.PatternType = XLFillPatternValues.None Then Return 16777215
                Dim c = f.BackgroundColor.Color
                Return CInt(c.R) + CInt(c.G) * 256 + CInt(c.B) * 65536
            End Get
            Set(value As Object)
                Dim v = CInt(value)
                R.Styl(Sub(s) s.Fill.BackgroundColor = XLColor.FromArgb(v And 255, (v >> 8) And 255, (v >> 16) And 255))
            End Set
        End Property
    End Class

    Public Enum XlBordersIndex : xlEdgeLeft = 7 : xlEdgeTop = 8 : xlEdgeBottom = 9 : xlEdgeRight = 10 : xlInsideVertical = 11 : End Enum
    Public Enum XlDVAlertStyle : xlValidAlertStop = 1 : End Enum
    Public Enum XlDVType : xlValidateList = 3 : End Enum
    Public Enum XlFileFormat : xlWorkbookNormal = -4143 : End Enum
    Public Enum XlLineStyle : xlContinuous = 1 : xlDouble = -4119 : End Enum
    Public Enum XlReferenceStyle : xlA1 = 1 : End Enum
    Public Enum XlSortDataOption : xlSortTextAsNumbers = 1 : End Enum
    Public Enum XlSortMethod : xlPinYin = 1 : End Enum
    Public Enum XlSortOn : xlSortOnValues = 0 : End Enum
    Public Enum XlSortOrder : xlAscending = 1 : End Enum
    Public Enum XlSortOrientation : xlSortColumns = 1 : End Enum
    Public Enum XlYesNoGuess : xlNo = 2 : End Enum
End Namespace
