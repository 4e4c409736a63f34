' Stands in for Excel's Range and Areas (Microsoft.Office.Interop.Excel): one or more rectangles
' of a worksheet whose cells are read and written through ClosedXML. Values keep their type as
' Excel keeps them; presentation members go to the ClosedXML style or are kept without effect.
Imports System.Globalization
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Friend Enum RangeKind
        Cells
        Rows
        Columns
    End Enum

    Friend Structure Rect
        Public R1, C1, R2, C2 As Integer
        Public Sub New(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Me.R1 = Math.Min(r1, r2) : Me.C1 = Math.Min(c1, c2) : Me.R2 = Math.Max(r1, r2) : Me.C2 = Math.Max(c1, c2)
        End Sub
        Public ReadOnly Property Height As Integer
            Get
                Return R2 - R1 + 1
            End Get
        End Property
        Public ReadOnly Property Width As Integer
            Get
                Return C2 - C1 + 1
            End Get
        End Property
    End Structure

    Public Class Range
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly Rects As List(Of Rect)
        Friend ReadOnly Kind As RangeKind
        Friend ReadOnly Detached As Object

        Friend Sub New(sheet As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, kind As RangeKind)
            Me.New(sheet, New List(Of Rect) From {New Rect(r1, c1, r2, c2)}, kind)
        End Sub

        Friend Sub New(sheet As Worksheet, rects As List(Of Rect), kind As RangeKind)
            Me.Sheet = sheet
            Me.Rects = rects
            Me.Kind = kind
        End Sub

        Private Sub New(value As Object)
            Detached = value
        End Sub

        ' `ws.Cells(r, c) = x` assigns a value through the default property.
        Public Shared Widening Operator CType(value As String) As Range
            Return New Range(CObj(value))
        End Operator

        Private ReadOnly Property First As Rect
            Get
                Return Rects(0)
            End Get
        End Property

        Private ReadOnly Property XL As IXLWorksheet
            Get
                Return Sheet.WS
            End Get
        End Property

        Friend Function Cell(r As Integer, c As Integer) As Range
            Return New Range(Sheet, r, c, r, c, RangeKind.Cells)
        End Function

        ' Whole rows and whole columns are cut down to the sheet's used part when cells are read.
        Friend Function Clipped(rc As Rect) As Rect
            Dim last = XL.LastCellUsed()
            Dim lr = If(last Is Nothing, 1, last.Address.RowNumber), lc = If(last Is Nothing, 1, last.Address.ColumnNumber)
            If rc.R2 = MaxRow Then rc.R2 = Math.Max(rc.R1, lr)
            If rc.C2 = MaxCol Then rc.C2 = Math.Max(rc.C1, lc)
            Return rc
        End Function

        Private Function XLRange(rc As Rect) As IXLRange
            Return XL.Range(rc.R1, rc.C1, rc.R2, rc.C2)
        End Function

        Friend Function Styles() As List(Of IXLStyle)
            Dim l As New List(Of IXLStyle)
            For Each rc In Rects
                If rc.C1 = 1 AndAlso rc.C2 = MaxCol AndAlso rc.R1 = 1 AndAlso rc.R2 = MaxRow Then
                    l.Add(XL.Style)
                ElseIf rc.C1 = 1 AndAlso rc.C2 = MaxCol Then
                    l.Add(XL.Rows(rc.R1, rc.R2).Style)
                ElseIf rc.R1 = 1 AndAlso rc.R2 = MaxRow Then
                    l.Add(XL.Columns(rc.C1, rc.C2).Style)
                Else
                    l.Add(XLRange(rc).Style)
                End If
            Next
            Return l
        End Function

        Friend ReadOnly Property TopStyle As IXLStyle
            Get
                Return XL.Cell(First.R1, First.C1).Style
            End Get
        End Property

        ' Cells(r, c) relative to the range; with one index: the i-th row of a Rows range, the i-th
        ' column of a Columns range, else the i-th cell across the rows.
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
            Get
                Dim f = First
                If IsGiven(ColumnIndex) Then Return Cell(f.R1 + CInt(RowIndex) - 1, f.C1 + ColumnNumber(ColumnIndex) - 1)
                Dim i = CInt(RowIndex)
                Select Case Kind
                    Case RangeKind.Rows
                        Return New Range(Sheet, f.R1 + i - 1, f.C1, f.R1 + i - 1, f.C2, RangeKind.Rows)
                    Case RangeKind.Columns
                        Return New Range(Sheet, f.R1, f.C1 + i - 1, f.R2, f.C1 + i - 1, RangeKind.Columns)
                    Case Else
                        Return Cell(f.R1 + (i - 1) \ f.Width, f.C1 + (i - 1) Mod f.Width)
                End Select
            End Get
            ' A cell handed back to itself, as VB hands back a ByRef argument Cells(r, c) after the
            ' call, stays as it is: its formula is kept.
            Set(value As Range)
                Dim target = Item(RowIndex, ColumnIndex)
                If value IsNot Nothing AndAlso value.Sheet Is target.Sheet AndAlso value.Rects.SequenceEqual(target.Rects) Then Return
                target.Value = If(value Is Nothing, Nothing, If(value.Sheet Is Nothing, value.Detached, value.Value))
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Sheet, Rects, RangeKind.Cells)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Sheet, Rects, RangeKind.Rows)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Sheet, Rects, RangeKind.Columns)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Sheet, 1, First.C1, MaxRow, First.C2, RangeKind.Columns)
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim r = ResolveRange(Sheet, Cell1, Cell2)
                Return New Range(Sheet, r.Rects.ConvertAll(Function(rc) New Rect(rc.R1 + First.R1 - 1, rc.C1 + First.C1 - 1, rc.R2 + First.R1 - 1, rc.C2 + First.C1 - 1)), RangeKind.Cells)
            End Get
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return First.R1
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return First.C1
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Select Case Kind
                    Case RangeKind.Rows : Return First.Height
                    Case RangeKind.Columns : Return First.Width
                    Case Else : Return Rects.Sum(Function(rc) CLng(rc.Height) * rc.Width)
                End Select
            End Get
        End Property

        Public ReadOnly Property Worksheet As Worksheet
            Get
                Return Sheet
            End Get
        End Property

        Public ReadOnly Property Parent As Worksheet
            Get
                Return Sheet
            End Get
        End Property

        Public ReadOnly Property Areas As Areas
            Get
                Return New Areas(Me)
            End Get
        End Property

        ' The block of non-empty cells around the first cell, bounded by empty rows and columns.
        Public ReadOnly Property CurrentRegion As Range
            Get
                Dim rc = New Rect(First.R1, First.C1, First.R1, First.C1)
                Dim grown = True
                While grown
                    grown = False
                    If rc.R1 > 1 AndAlso AnyValue(rc.R1 - 1, Math.Max(1, rc.C1 - 1), rc.R1 - 1, Math.Min(MaxCol, rc.C2 + 1)) Then rc.R1 -= 1 : grown = True
                    If rc.R2 < MaxRow AndAlso AnyValue(rc.R2 + 1, Math.Max(1, rc.C1 - 1), rc.R2 + 1, Math.Min(MaxCol, rc.C2 + 1)) Then rc.R2 += 1 : grown = True
                    If rc.C1 > 1 AndAlso AnyValue(Math.Max(1, rc.R1 - 1), rc.C1 - 1, Math.Min(MaxRow, rc.R2 + 1), rc.C1 - 1) Then rc.C1 -= 1 : grown = True
                    If rc.C2 < MaxCol AndAlso AnyValue(Math.Max(1, rc.R1 - 1), rc.C2 + 1, Math.Min(MaxRow, rc.R2 + 1), rc.C2 + 1) Then rc.C2 += 1 : grown = True
                End While
                Return New Range(Sheet, rc.R1, rc.C1, rc.R2, rc.C2, RangeKind.Cells)
            End Get
        End Property

        Private Function AnyValue(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Boolean
            For r = r1 To r2
                For c = c1 To c2
                    If Not XL.Cell(r, c).IsEmpty() Then Return True
                Next
            Next
            Return False
        End Function

        ' One cell: its value (Nothing when empty). Several: a 1-based Object(rows, columns) of the
        ' first area.
        Public Property Value(Optional RangeValueDataType As Object = Nothing) As Object
            Get
                If Sheet Is Nothing Then Return Detached
                Dim f = First
                If f.R1 = f.R2 AndAlso f.C1 = f.C2 Then Return ReadCell(XL.Cell(f.R1, f.C1))
                ' Whole rows and columns are cut down to the used part before the array is built,
                ' so a whole column gives only its used rows, whereas Excel returns an array of
                ' all 1,048,576 rows.
                f = Clipped(f)
                Dim arr = CType(Array.CreateInstance(GetType(Object), {f.Height, f.Width}, {1, 1}), Object(,))
                For r = 1 To f.Height
                    For c = 1 To f.Width
                        arr(r, c) = ReadCell(XL.Cell(f.R1 + r - 1, f.C1 + c - 1))
                    Next
                Next
                Return arr
            End Get
            Set(value As Object)
                If TypeOf value Is Range Then value = CType(value, Range).Value
                If TypeOf value Is Array AndAlso CType(value, Array).Rank = 2 Then
                    Dim a = CType(value, Array), f = First
                    ' An array smaller than the range leaves the remaining cells untouched, and a
                    ' larger one is cut off; Excel instead fills the cells past the array with
                    ' #N/A.
                    For r = 0 To Math.Min(a.GetLength(0), f.Height) - 1
                        For c = 0 To Math.Min(a.GetLength(1), f.Width) - 1
                            WriteCell(XL.Cell(f.R1 + r, f.C1 + c), a.GetValue(a.GetLowerBound(0) + r, a.GetLowerBound(1) + c))
                        Next
                    Next
                ElseIf TypeOf value Is Array AndAlso Not TypeOf value Is String Then
                    Dim a = CType(value, Array), f = First
                    ' A one-dimensional array fills only the first row of the first area; Excel
                    ' writes the same array into every row of the range.
                    For c = 0 To Math.Min(a.Length, f.Width) - 1
                        WriteCell(XL.Cell(f.R1, f.C1 + c), a.GetValue(a.GetLowerBound(0) + c))
                    Next
                Else
                    For Each rc In Rects
                        For r = rc.R1 To rc.R2
                            For c = rc.C1 To rc.C2
                                WriteCell(XL.Cell(r, c), value)
                            Next
                        Next
                    Next
                End If
            End Set
        End Property

        Friend Shared Function ReadCell(cell As IXLCell) As Object
            Dim v = cell.Value
            Select Case v.Type
                Case XLDataType.Blank : Return Nothing
                Case XLDataType.Number : Return v.GetNumber()
                Case XLDataType.Text : Return v.GetText()
                Case XLDataType.Boolean : Return v.GetBoolean()
                Case XLDataType.DateTime : Return v.GetDateTime()
                Case XLDataType.TimeSpan : Return v.GetTimeSpan().TotalDays
                Case Else : Return ErrorCode(v.GetError())
            End Select
        End Function

        ' Excel hands cell errors to .NET as Int32 codes (&H800A0000 + xlErr number).
        Private Shared Function ErrorCode(e As XLError) As Integer
            Dim n As Integer
            Select Case e
                Case XLError.NullValue : n = 2000
                Case XLError.DivisionByZero : n = 2007
                Case XLError.IncompatibleValue : n = 2015
                Case XLError.CellReference : n = 2023
                Case XLError.NameNotRecognized : n = 2029
                Case XLError.NumberInvalid : n = 2036
                Case Else : n = 2042
            End Select
            Return &H800A0000I + n
        End Function

        ' As Excel takes a typed entry: "" empties the cell, a leading apostrophe keeps the rest as
        ' text, "=" starts a formula; numbers (also with "$", "%" or thousands separators between
        ' groups of three digits, as in "1,234,567"), dates and TRUE/FALSE written as text become
        ' numbers, dates and booleans; other text stays text ("1,1,0,0,0").
        Friend Shared Sub WriteCell(cell As IXLCell, value As Object)
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                cell.Value = Blank.Value
            ElseIf TypeOf value Is String Then
                Dim s = CStr(value), d As Double, dt As Date
                Dim num = s.Trim().Replace("$", "")
                Dim neg = num.StartsWith("(") AndAlso num.EndsWith(")")
                If neg Then num = num.Substring(1, num.Length - 2)
                Dim grp = System.Text.RegularExpressions.Regex.Escape(CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator)
                Dim grouped = System.Text.RegularExpressions.Regex.IsMatch(num, "^[-+]?\d{1,3}(" & grp & "\d{3})+(?!\d)[^" & grp & "]*$")
                Dim styles = NumberStyles.Float Or If(grouped, NumberStyles.AllowThousands, NumberStyles.None)
                If s = "" Then
                    cell.Value = Blank.Value
                ElseIf s.StartsWith("'") Then
                    cell.Value = s.Substring(1)
                ElseIf s.StartsWith("=") AndAlso s.Length > 1 Then
                    cell.FormulaA1 = s.Substring(1)
                ElseIf num.EndsWith("%") AndAlso num.Any(AddressOf Char.IsDigit) AndAlso Double.TryParse(num.TrimEnd("%"c), styles, CultureInfo.CurrentCulture, d) Then
                    cell.Value = If(neg, -d, d) / 100
                    cell.Style.NumberFormat.Format = "0.00%"
                ElseIf num.Any(AddressOf Char.IsDigit) AndAlso Double.TryParse(num, styles, CultureInfo.CurrentCulture, d) Then
                    cell.Value = If(neg, -d, d)
                    If s.Contains("$") Then cell.Style.NumberFormat.Format = "$#,##0"
                ElseIf Date.TryParseExact(s.Trim(), {"d-MMM-yyyy", "d-MMM-yy", "d MMM yyyy", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss", CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern}, CultureInfo.CurrentCulture, DateTimeStyles.None, dt) Then
                    cell.Value = dt
                ElseIf String.Equals(s, "TRUE", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(s, "FALSE", StringComparison.OrdinalIgnoreCase) Then
                    cell.Value = String.Equals(s, "TRUE", StringComparison.OrdinalIgnoreCase)
                Else
                    cell.Value = s
                End If
            ElseIf TypeOf value Is Date Then
                cell.Value = CDate(value)
            ElseIf TypeOf value Is Boolean Then
                cell.Value = CBool(value)
            ElseIf TypeOf value Is Char Then
                WriteCell(cell, CStr(value))
            ElseIf TypeOf value Is IConvertible AndAlso (IsNumeric(value) OrElse TypeOf value Is [Enum]) Then
                cell.Value = Convert.ToDouble(value, CultureInfo.InvariantCulture)
            Else
                cell.Value = value.ToString()
            End If
        End Sub

        ' Numbers (and dates, as serial numbers) of all areas, as Excel's MAX and MIN see them.
        Friend Function Numbers() As List(Of Double)
            Dim l As New List(Of Double)
            For Each rc In Rects
                rc = Clipped(rc)
                For r = rc.R1 To rc.R2
                    For c = rc.C1 To rc.C2
                        Dim v = XL.Cell(r, c).Value
                        If v.IsNumber Then l.Add(v.GetNumber())
                        If v.IsDateTime Then l.Add(v.GetDateTime().ToOADate())
                    Next
                Next
            Next
            Return l
        End Function

        Public Property Formula As Object
            Get
                Dim c = XL.Cell(First.R1, First.C1)
                If c.HasFormula Then Return "=" & c.FormulaA1
                Dim v = ReadCell(c)
                Return If(v Is Nothing, "", Convert.ToString(v, CultureInfo.CurrentCulture))
            End Get
            Set(value As Object)
                Me.Value = value
            End Set
        End Property

        Public ReadOnly Property Text As Object
            Get
                Return XL.Cell(First.R1, First.C1).GetFormattedString()
            End Get
        End Property

        ' Whole rows and whole columns are inserted as such; other ranges shift cells down, or
        ' right with xlToRight.
        Public Function Insert(Optional Shift As Object = Nothing, Optional CopyOrigin As Object = Nothing) As Object
            Dim f = First
            If f.C1 = 1 AndAlso f.C2 = MaxCol Then
                XL.Row(f.R1).InsertRowsAbove(f.Height)
            ElseIf f.R1 = 1 AndAlso f.R2 = MaxRow Then
                XL.Column(f.C1).InsertColumnsBefore(f.Width)
            ElseIf IsGiven(Shift) AndAlso CInt(Shift) = XlDirection.xlToRight Then
                XLRange(f).InsertColumnsBefore(f.Width)
            Else
                ' Without Shift the cells always move down, whereas Excel picks the direction from
                ' the shape of the range when Shift is omitted.
                XLRange(f).InsertRowsAbove(f.Height)
            End If
            Return True
        End Function

        Public Function Delete(Optional Shift As Object = Nothing) As Object
            For Each rc In Rects.OrderByDescending(Function(x) x.R1 * 1.0 * MaxCol + x.C1)
                If rc.C1 = 1 AndAlso rc.C2 = MaxCol Then
                    ' One shift of the whole block: ClosedXML's Rows().Delete goes row by row.
                    XL.Range(rc.R1, 1, rc.R2, MaxCol).Delete(XLShiftDeletedCells.ShiftCellsUp)
                ElseIf rc.R1 = 1 AndAlso rc.R2 = MaxRow Then
                    XL.Columns(rc.C1, rc.C2).Delete()
                ElseIf IsGiven(Shift) AndAlso CInt(Shift) = XlDirection.xlToLeft Then
                    XLRange(rc).Delete(XLShiftDeletedCells.ShiftCellsLeft)
                Else
                    ' Without Shift the cells always move up, while Excel picks the direction from
                    ' the range's shape when Shift is omitted.
                    XLRange(rc).Delete(XLShiftDeletedCells.ShiftCellsUp)
                End If
            Next
            Return True
        End Function

        Public Function Clear() As Object
            For Each rc In Rects
                XLRange(Clipped(rc)).Clear()
            Next
            Return True
        End Function

        Public Function ClearContents() As Object
            For Each rc In Rects
                XLRange(Clipped(rc)).Clear(XLClearOptions.Contents)
            Next
            Return True
        End Function

        ' Without Destination the range goes to the application's clipboard.
        Public Function Copy(Optional Destination As Object = Nothing) As Object
            If IsGiven(Destination) Then
                PasteFrom(Me, CType(Destination, Range))
            Else
                ' The range is kept in the application object's Clipboard property, not put on the
                ' system clipboard as Excel does, so only PasteSpecial through the same
                ' application object sees it.
                Sheet.Book.App.Clipboard = Me
            End If
            Return True
        End Function

        Public Function PasteSpecial(Optional Paste As Object = Nothing, Optional Operation As Object = Nothing, Optional SkipBlanks As Object = Nothing, Optional Transpose As Object = Nothing) As Object
            Dim source = Sheet.Book.App.Clipboard
            ' Paste, Operation, SkipBlanks and Transpose are ignored, so everything is pasted as
            ' copied, while Excel honours them, for example by pasting values only or by
            ' transposing.
            If source IsNot Nothing Then PasteFrom(source, Me)
            Return True
        End Function

        ' Copies values, formulas (references moved along) and formats; a target that is a whole
        ' multiple of the source in height or width is filled by repeating it, as Excel does.
        Private Shared Sub PasteFrom(source As Range, target As Range)
            Dim s = source.Clipped(source.First), t = target.First
            Dim reps = If(t.Height > s.Height AndAlso t.R2 <> MaxRow AndAlso t.Height Mod s.Height = 0, t.Height \ s.Height, 1)
            Dim repc = If(t.Width > s.Width AndAlso t.C2 <> MaxCol AndAlso t.Width Mod s.Width = 0, t.Width \ s.Width, 1)
            Dim src = source.XLRange(s)
            For i = 0 To reps - 1
                For j = 0 To repc - 1
                    target.XL.Cell(t.R1 + i * s.Height, t.C1 + j * s.Width).CopyFrom(src)
                Next
            Next
        End Sub

        Public Function [Select]() As Object
            Sheet.Selection = Me
            Return True
        End Function

        Public Function AutoFit() As Object
            ' No column or row is resized here; Excel fits the widths or heights to the contents.
            Return True
        End Function

        ''' <summary>
        ''' The empty body merges nothing, whereas Excel merges the cells, row by row when Across is
        ''' true.
        ''' </summary>
        Public Sub Merge(Optional Across As Object = Nothing)
        End Sub

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                ' A new Borders object is made on each call and is linked to no cells, so nothing
                ' set on it is drawn or read back later; in Excel, borders go to the cells.
                Return New Borders()
            End Get
        End Property

        Public Function BorderAround(Optional LineStyle As Object = Nothing, Optional Weight As Object = Nothing, Optional ColorIndex As Object = Nothing, Optional Color As Object = Nothing) As Object
            ' Draws no border here, whereas Excel draws an outline around the range.
            Return True
        End Function

        ''' <summary>
        ''' These three are only stored on this Range object and reach no cell. Each lookup of a
        ''' range makes a new Range, so a later lookup of the same cells reads the defaults, while
        ''' Excel applies these settings to the cells.
        ''' </summary>
        Public Property HorizontalAlignment As Object = XlHAlign.xlHAlignGeneral
        Public Property VerticalAlignment As Object = Constants.xlBottom
        Public Property Orientation As Object = 0

        Public Property WrapText As Object
            Get
                ' Reads the first cell only, whereas Excel returns null when the cells of the
                ' range differ.
                Return TopStyle.Alignment.WrapText
            End Get
            Set(value As Object)
                For Each st In Styles()
                    st.Alignment.WrapText = CBool(value)
                Next
            End Set
        End Property

        Public Property NumberFormat As Object
            Get
                Return TopStyle.NumberFormat.Format
            End Get
            Set(value As Object)
                For Each st In Styles()
                    st.NumberFormat.Format = CStr(value)
                Next
            End Set
        End Property

        Public Property ColumnWidth As Object
            Get
                ' Gives the width of the first column only, whereas Excel returns null when the
                ' columns of the range differ in width.
                Return XL.Column(First.C1).Width
            End Get
            Set(value As Object)
                XL.Columns(First.C1, First.C2).Width = CDbl(value)
            End Set
        End Property

        Public Property RowHeight As Object
            Get
                ' Gives the first row's height, whereas Excel returns null when the rows differ in
                ' height.
                Return XL.Row(First.R1).Height
            End Get
            Set(value As Object)
                XL.Rows(First.R1, First.R2).Height = CDbl(value)
            End Set
        End Property

        Public Property Hidden As Object
            Get
                If Kind = RangeKind.Columns OrElse First.R2 = MaxRow Then Return XL.Column(First.C1).IsHidden
                Return XL.Row(First.R1).IsHidden
            End Get
            Set(value As Object)
                If Kind = RangeKind.Columns OrElse First.R2 = MaxRow Then
                    If CBool(value) Then XL.Columns(First.C1, First.C2).Hide() Else XL.Columns(First.C1, First.C2).Unhide()
                ElseIf CBool(value) Then
                    XL.Rows(First.R1, First.R2).Hide()
                Else
                    XL.Rows(First.R1, First.R2).Unhide()
                End If
            End Set
        End Property

        ' Positions in points, from the column widths (in characters) and row heights.
        Private Function ColumnPoints(c As Integer) As Double
            ' Assumes a fixed 7 pixels per character plus 5 pixels, at 0.75 points per pixel, so
            ' width 10 gives (70 + 5) * 0.75 = 56.25 points; Excel derives this from the
            ' workbook's default font.
            Return (XL.Column(c).Width * 7 + 5) * 0.75
        End Function

        Public ReadOnly Property Left As Double
            Get
                Dim x = 0.0
                For c = 1 To First.C1 - 1
                    x += ColumnPoints(c)
                Next
                Return x
            End Get
        End Property

        Public ReadOnly Property Top As Double
            Get
                Dim y = 0.0
                For r = 1 To First.R1 - 1
                    y += XL.Row(r).Height
                Next
                Return y
            End Get
        End Property

        Public ReadOnly Property Width As Double
            Get
                Dim x = 0.0
                ' At most 256 columns are summed, so a wider range reports a smaller width than
                ' Excel, which covers the whole range.
                For c = First.C1 To Math.Min(First.C2, First.C1 + 255)
                    x += ColumnPoints(c)
                Next
                Return x
            End Get
        End Property

        Public ReadOnly Property Height As Double
            Get
                Dim y = 0.0
                ' At most 10,000 rows are summed, so a taller range, such as a whole column,
                ' reports less than Excel's full height.
                For r = First.R1 To Math.Min(First.R2, First.R1 + 9999)
                    y += XL.Row(r).Height
                Next
                Return y
            End Get
        End Property

        ' The address as an external reference, e.g. 'GR 2'!$A$2:$A$9 (areas joined by commas).
        Friend Function ExternalAddress() As String
            Dim n = Sheet.Name
            If Not System.Text.RegularExpressions.Regex.IsMatch(n, "^[A-Za-z_][A-Za-z0-9_.]*$") Then n = "'" & n.Replace("'", "''") & "'"
            Return String.Join(",", Rects.ConvertAll(Function(rc) n & "!" & AbsAddress(rc)))
        End Function
    End Class

    Public Class Areas
        Private ReadOnly _range As Range

        Friend Sub New(range As Range)
            _range = range
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _range.Rects.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Range
            Get
                Return New Range(_range.Sheet, New List(Of Rect) From {_range.Rects(Index - 1)}, RangeKind.Cells)
            End Get
        End Property
    End Class

    Friend Module Addresses
        Friend Const MaxRow As Integer = 1048576
        Friend Const MaxCol As Integer = 16384

        Friend Function ColumnNumber(col As Object) As Integer
            If TypeOf col Is String AndAlso Not IsNumeric(col) Then
                Dim n = 0
                For Each ch In CStr(col).ToUpperInvariant()
                    n = n * 26 + AscW(ch) - 64
                Next
                Return n
            End If
            Return CInt(col)
        End Function

        Friend Function ColumnLetters(c As Integer) As String
            Dim s = ""
            While c > 0
                s = ChrW(65 + (c - 1) Mod 26) & s
                c = (c - 1) \ 26
            End While
            Return s
        End Function

        Friend Function AbsAddress(rc As Rect) As String
            Dim a = "$" & ColumnLetters(rc.C1) & "$" & rc.R1
            If rc.R1 = rc.R2 AndAlso rc.C1 = rc.C2 Then Return a
            Return a & ":$" & ColumnLetters(rc.C2) & "$" & rc.R2
        End Function

        ' "A1", "$B$8:$B$20,D8:D20", "A:C", "3:5"
        Friend Function ParseAddress(address As String) As List(Of Rect)
            Dim rects As New List(Of Rect)
            ' Only plain A1 references are read; a sheet-qualified address such as Sheet1!A1 or a
            ' defined name is not understood here, though Excel's Range accepts both.
            For Each area In address.Replace("$", "").Split(","c)
                Dim ends = area.Trim().Split(":"c)
                Dim a = ParseRef(ends(0)), b = ParseRef(ends(ends.Length - 1))
                If a.Item1 = 0 Then a = Tuple.Create(1, a.Item2) : b = Tuple.Create(MaxRow, b.Item2)
                If a.Item2 = 0 Then a = Tuple.Create(a.Item1, 1) : b = Tuple.Create(b.Item1, MaxCol)
                rects.Add(New Rect(a.Item1, a.Item2, b.Item1, b.Item2))
            Next
            Return rects
        End Function

        ' (row, column) of "B8"; 0 where the part is missing ("B" or "8").
        Private Function ParseRef(ref As String) As Tuple(Of Integer, Integer)
            Dim i = 0
            While i < ref.Length AndAlso Char.IsLetter(ref(i))
                i += 1
            End While
            Dim col = If(i = 0, 0, ColumnNumber(ref.Substring(0, i)))
            Dim row = If(i = ref.Length, 0, CInt(ref.Substring(i)))
            Return Tuple.Create(row, col)
        End Function

        Friend Function ResolveRange(sheet As Worksheet, cell1 As Object, cell2 As Object) As Range
            Dim rects As List(Of Rect)
            If TypeOf cell1 Is Range Then
                rects = New List(Of Rect)(CType(cell1, Range).Rects)
            Else
                rects = ParseAddress(CStr(cell1))
            End If
            If IsGiven(cell2) Then
                Dim other = If(TypeOf cell2 Is Range, CType(cell2, Range).Rects, ParseAddress(CStr(cell2)))
                Dim a = rects(0), b = other(0)
                rects = New List(Of Rect) From {New Rect(Math.Min(a.R1, b.R1), Math.Min(a.C1, b.C1), Math.Max(a.R2, b.R2), Math.Max(a.C2, b.C2))}
            End If
            Return New Range(sheet, rects, RangeKind.Cells)
        End Function
    End Module

End Namespace
