' Stands in for Excel's charts (Microsoft.Office.Interop.Excel): Chart, ChartObjects, ChartObject,
' ShapeRange, SeriesCollection, Series, Points, Point, DataLabel, Axes, Axis, TickLabels,
' AxisTitle, ChartTitle, PlotArea, ChartArea and Legend. Nothing is drawn: the objects keep what
' the add-in sets, so a chart's type, series ranges, titles and axis scales can be read back.
Namespace Microsoft.Office.Interop.Excel

    Public Class Chart
        Private ReadOnly _book As Workbook
        Private ReadOnly _holder As ChartObject
        Private ReadOnly _series As New SeriesCollection()
        Private ReadOnly _axes As New Axes(Me)
        Private ReadOnly _hasAxis As New Dictionary(Of String, Object)
        Public Property Name As String
        Public Property ChartType As XlChartType = XlChartType.xlColumnClustered
        Public Property Visible As XlSheetVisibility = XlSheetVisibility.xlSheetVisible
        Public Property HasTitle As Boolean
        Public Property HasLegend As Boolean = True
        Public Property HasDataTable As Boolean
        Public ReadOnly Property ChartTitle As New ChartTitle()
        Public ReadOnly Property PlotArea As New PlotArea()
        Public ReadOnly Property ChartArea As New ChartArea()
        Public ReadOnly Property Legend As New Legend()
        Public ReadOnly Property Shapes As New Shapes()
        Public ReadOnly Property PageSetup As New PageSetup()
        Friend Source As Range

        ' A chart sheet of book.
        Friend Sub New(book As Workbook, name As String)
            _book = book
            Me.Name = name
        End Sub

        ' The chart of an embedded chart object.
        Friend Sub New(holder As ChartObject)
            _holder = holder
            ' An embedded chart's name here is the chart object's own, such as Chart 1, while
            ' Excel puts the sheet's name before it, as in Sheet1 Chart 1.
            Name = holder.Shape.Name
        End Sub

        ' The workbook for a chart sheet, the ChartObject for an embedded chart.
        Public ReadOnly Property Parent As Object
            Get
                Return If(_holder Is Nothing, CObj(_book), _holder)
            End Get
        End Property

        Public Function SeriesCollection(Optional Index As Object = Nothing) As Object
            If IsGiven(Index) Then Return _series.Item(Index)
            Return _series
        End Function

        ' With Type, one axis; without, the collection of the group's axes.
        Public Function Axes(Optional Type As Object = Nothing, Optional AxisGroup As Object = Nothing) As Object
            If IsGiven(Type) Then Return _axes.Item(CType(Type, XlAxisType), If(IsGiven(AxisGroup), CType(AxisGroup, XlAxisGroup), XlAxisGroup.xlPrimary))
            Return _axes
        End Function

        Public Property HasAxis(Optional Index1 As Object = Nothing, Optional Index2 As Object = Nothing) As Object
            Get
                Dim key = CInt(If(IsGiven(Index1), Index1, 1)) & "/" & CInt(If(IsGiven(Index2), Index2, 1))
                If _hasAxis.ContainsKey(key) Then Return _hasAxis(key)
                ' Unless set, the primary axes are reported present whatever the chart type,
                ' whereas Excel reports none for types without axes, such as pie charts.
                Return CInt(If(IsGiven(Index2), Index2, 1)) = XlAxisGroup.xlPrimary OrElse _series.Items.Exists(Function(s) s.AxisGroup = XlAxisGroup.xlSecondary)
            End Get
            Set(value As Object)
                _hasAxis(CInt(If(IsGiven(Index1), Index1, 1)) & "/" & CInt(If(IsGiven(Index2), Index2, 1))) = CBool(value)
            End Set
        End Property

        Public Sub ChartWizard(Optional Source As Object = Nothing, Optional Gallery As Object = Nothing, Optional Format As Object = Nothing, Optional PlotBy As Object = Nothing, Optional CategoryLabels As Object = Nothing, Optional SeriesLabels As Object = Nothing, Optional HasLegend As Object = Nothing, Optional Title As Object = Nothing, Optional CategoryTitle As Object = Nothing, Optional ValueTitle As Object = Nothing, Optional ExtraTitle As Object = Nothing)
            If IsGiven(Gallery) Then ChartType = CType(Gallery, XlChartType)
            If IsGiven(HasLegend) Then Me.HasLegend = CBool(HasLegend)
            If IsGiven(Title) Then ChartTitle.Text = CStr(Title) : HasTitle = CStr(Title) <> ""
            If IsGiven(CategoryTitle) Then Axes(XlAxisType.xlCategory).AxisTitle.Text = CStr(CategoryTitle) : Axes(XlAxisType.xlCategory).HasTitle = CStr(CategoryTitle) <> ""
            If IsGiven(ValueTitle) Then Axes(XlAxisType.xlValue).AxisTitle.Text = CStr(ValueTitle) : Axes(XlAxisType.xlValue).HasTitle = CStr(ValueTitle) <> ""
            If IsGiven(Source) Then LoadSeries(CType(Source, Range), If(IsGiven(PlotBy), CType(PlotBy, XlRowCol), XlRowCol.xlColumns), CategoryLabels, SeriesLabels)
        End Sub

        Public Sub SetSourceData(Source As Range, Optional PlotBy As Object = Nothing)
            ' With PlotBy omitted, columns are always taken as series, whereas Excel chooses rows
            ' or columns from the shape of the source.
            LoadSeries(Source, If(IsGiven(PlotBy), CType(PlotBy, XlRowCol), XlRowCol.xlColumns), Nothing, Nothing)
        End Sub

        ' Splits the source into lines (rows or columns): the first CategoryLabels lines hold the
        ' categories, the first SeriesLabels cells of each line its name; each other line is a
        ' series. Without counts, text where labels go counts as labels.
        Private Sub LoadSeries(src As Range, plotBy As XlRowCol, catLabels As Object, serLabels As Object)
            Source = src
            Dim rows As New SortedSet(Of Integer), cols As New SortedSet(Of Integer)
            For Each rc In src.Rects
                rc = src.Clipped(rc)
                For r = rc.R1 To rc.R2 : rows.Add(r) : Next
                For c = rc.C1 To rc.C2 : cols.Add(c) : Next
            Next
            Dim byRows = plotBy = XlRowCol.xlRows
            Dim lines = If(byRows, rows, cols).ToList(), positions = If(byRows, cols, rows).ToList()
            Dim cellAt = Function(line As Integer, pos As Integer) If(byRows, src.Cell(lines(line), positions(pos)), src.Cell(positions(pos), lines(line)))
            Dim isText = Function(line As Integer, pos As Integer) As Boolean
                             Dim v = cellAt(line, pos).Value
                             Return v Is Nothing OrElse TypeOf v Is String
                         End Function
            Dim nSer = If(IsGiven(serLabels), CInt(serLabels), If(lines.Count > 1 AndAlso isText(lines.Count - 1, 0), 1, 0))
            Dim nCat = If(IsGiven(catLabels), CInt(catLabels), If(positions.Count > nSer AndAlso isText(0, positions.Count - 1) AndAlso lines.Count > 1, 1, 0))
            Dim span = Function(line As Integer, fromPos As Integer, toPos As Integer) As Range
                           Dim rects As New List(Of Rect)
                           For p = fromPos To toPos
                               Dim cell = cellAt(line, p).Rects(0)
                               Dim last = If(rects.Count = 0, Nothing, CType(rects(rects.Count - 1), Rect?))
                               If last.HasValue AndAlso ((byRows AndAlso last.Value.R1 = cell.R1 AndAlso last.Value.C2 + 1 = cell.C1) OrElse (Not byRows AndAlso last.Value.C1 = cell.C1 AndAlso last.Value.R2 + 1 = cell.R1)) Then
                                   rects(rects.Count - 1) = New Rect(last.Value.R1, last.Value.C1, cell.R2, cell.C2)
                               Else
                                   rects.Add(cell)
                               End If
                           Next
                           Return New Range(src.Sheet, rects, RangeKind.Cells)
                       End Function
            _series.Items.Clear()
            For l = nCat To lines.Count - 1
                Dim s = _series.NewSeries()
                If nSer > 0 Then s.NameRange = cellAt(l, nSer - 1) Else s.Name = "Series" & _series.Count
                s.Values = span(l, nSer, positions.Count - 1)
                If nCat > 0 Then s.XValues = span(nCat - 1, nSer, positions.Count - 1)
                s.ChartType = ChartType
            Next
        End Sub

        ' Moving a chart keeps it as it is here.
        Public Function Location(Where As XlChartLocation, Optional Name As Object = Nothing) As Chart
            Return Me
        End Function

        Public Sub Activate()
            If _book IsNot Nothing Then _book.Active = Me : _book.Activate()
        End Sub

        Public Sub [Select](Optional Replace As Object = Nothing)
            Activate()
        End Sub

        Public Sub Deselect()
        End Sub

        Public Sub Delete()
            If _book IsNot Nothing Then _book.Remove(Me)
        End Sub
    End Class

    Public Class ChartObjects
        Friend Sheet As Worksheet
        Friend ReadOnly Items As New List(Of ChartObject)

        ' Called late-bound with named arguments: the parameter names are Excel's.
        Public Function Add(Left As Double, Top As Double, Width As Double, Height As Double) As ChartObject
            Dim n = 1
            While Sheet.Shapes.Items.Exists(Function(s) s.Name = "Chart " & n)
                n += 1
            End While
            Dim co As New ChartObject("Chart " & n, Left, Top, Width, Height)
            Items.Add(co)
            Sheet.Shapes.Items.Add(co.Shape)
            Return co
        End Function

        Default Public ReadOnly Property Item(Index As Object) As ChartObject
            Get
                ' A name that matches no chart object gives Nothing here, whereas Excel raises an
                ' error.
                If TypeOf Index Is String Then Return Items.Find(Function(c) c.Shape.Name = CStr(Index))
                Return Items(CInt(Index) - 1)
            End Get
        End Property

    End Class

    Public Class ChartObject
        Friend ReadOnly Shape As Shape
        Public ReadOnly Property Chart As Chart
        Public ReadOnly Property ShapeRange As ShapeRange

        Friend Sub New(name As String, left As Double, top As Double, width As Double, height As Double)
            Shape = New Shape(name, left, top, width, height)
            ShapeRange = New ShapeRange(Shape)
            Chart = New Chart(Me)
        End Sub

        ''' <summary>
        ''' Does nothing, whereas in Excel it makes this chart the active chart.
        ''' </summary>
        Public Sub Activate()
        End Sub
    End Class

    Public Class ShapeRange
        Private ReadOnly _shape As Shape

        Friend Sub New(shape As Shape)
            _shape = shape
        End Sub

        Public Sub ScaleWidth(Factor As Single, RelativeToOriginalSize As Object, Optional Scale As Object = Nothing)
            ' Always scales the current width and leaves Left and Top where they are.
            ' RelativeToOriginalSize and Scale are ignored, although in Excel they choose the base
            ' size and which corner or the middle stays fixed.
            _shape.Width *= Factor
        End Sub

        Public Sub ScaleHeight(Factor As Single, RelativeToOriginalSize As Object, Optional Scale As Object = Nothing)
            _shape.Height *= Factor
        End Sub
    End Class

    Public Class SeriesCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of Series)

        Default Public ReadOnly Property Item(Index As Object) As Series
            Get
                If TypeOf Index Is String Then Return Items.Find(Function(s) s.Name = CStr(Index))
                Return Items(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function NewSeries() As Series
            Dim s As New Series(Items.Count + 1)
            Items.Add(s)
            Return s
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class Series
        Private ReadOnly _order As Integer
        Private _name As String
        Friend NameRange As Range
        Private ReadOnly _points As New Dictionary(Of Integer, Point)
        ''' <summary>
        ''' Reading Values or XValues gives back what was set, a Range here, whereas Excel returns
        ''' an array of the values.
        ''' </summary>
        Public Property Values As Object
        Public Property XValues As Object
        ''' <summary>
        ''' A series made by NewSeries keeps xlLine until LoadSeries sets the chart's type, whereas
        ''' in Excel a new series takes the chart's type.
        ''' </summary>
        Public Property ChartType As XlChartType = XlChartType.xlLine
        Public Property AxisGroup As XlAxisGroup = XlAxisGroup.xlPrimary
        Public Property MarkerStyle As XlMarkerStyle = XlMarkerStyle.xlMarkerStyleAutomatic
        Public Property MarkerSize As Integer = 5
        Public Property MarkerForegroundColor As Object = 0
        Public Property MarkerForegroundColorIndex As Object = XlColorIndex.xlColorIndexAutomatic
        Public Property MarkerBackgroundColor As Object = 0
        Public Property MarkerBackgroundColorIndex As Object = XlColorIndex.xlColorIndexAutomatic
        Public ReadOnly Property Border As New Border()
        Public ReadOnly Property Interior As New Interior()
        Public ReadOnly Property Fill As New FillFormat()

        Friend Sub New(order As Integer)
            _order = order
        End Sub

        Public Property Name As String
            Get
                If NameRange IsNot Nothing Then Return Convert.ToString(NameRange.Value)
                Return _name
            End Get
            Set(value As String)
                ' The value is kept as literal text, whereas Excel treats a name beginning with =
                ' as a reference to a cell.
                _name = value
                NameRange = Nothing
            End Set
        End Property

        ' =SERIES(name,'Sheet'!$A$1:$A$9,'Sheet'!$B$1:$B$9,n), as Excel writes it.
        Public ReadOnly Property Formula As String
            Get
                ' Read-only here, whereas in Excel Formula can also be set to change the series.
                Return "=SERIES(" & If(NameRange IsNot Nothing, NameRange.ExternalAddress(), If(_name Is Nothing, "", """" & _name & """")) & "," & Ref(XValues) & "," & Ref(Values) & "," & _order & ")"
            End Get
        End Property

        Private Shared Function Ref(v As Object) As String
            If TypeOf v Is Range Then
                Dim r = CType(v, Range)
                Return If(r.Rects.Count > 1, "(" & r.ExternalAddress() & ")", r.ExternalAddress())
            End If
            If TypeOf v Is Array Then Return "{" & String.Join(",", CType(v, Array).Cast(Of Object)().Select(Function(x) Convert.ToString(x))) & "}"
            Return ""
        End Function

        Public Function Points(Optional Index As Object = Nothing) As Object
            If Not IsGiven(Index) Then Return New Points(Me)
            Dim i = CInt(Index)
            ' Any index makes a Point, even past the number of values, whereas Excel raises an
            ' error.
            If Not _points.ContainsKey(i) Then _points(i) = New Point()
            Return _points(i)
        End Function

        Friend ReadOnly Property PointCount As Integer
            Get
                If TypeOf Values Is Range Then Return CInt(CType(Values, Range).Count)
                If TypeOf Values Is Array Then Return CType(Values, Array).Length
                Return 0
            End Get
        End Property
    End Class

    Public Class Points
        Private ReadOnly _series As Series

        Friend Sub New(series As Series)
            _series = series
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _series.PointCount
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Point
            Get
                Return CType(_series.Points(Index), Point)
            End Get
        End Property
    End Class

    Public Class Point
        Public Property HasDataLabel As Boolean
        Public ReadOnly Property DataLabel As New DataLabel()
    End Class

    Public Class DataLabel
        Public Property Text As String = ""
    End Class

    Public Class Axes
        Private ReadOnly _chart As Chart
        Private ReadOnly _axes As New Dictionary(Of Integer, Axis)

        Friend Sub New(chart As Chart)
            _chart = chart
        End Sub

        Default Public ReadOnly Property Item(Type As XlAxisType, Optional AxisGroup As XlAxisGroup = XlAxisGroup.xlPrimary) As Axis
            Get
                Dim key = CInt(Type) * 10 + CInt(AxisGroup)
                If Not _axes.ContainsKey(key) Then _axes(key) = New Axis(_chart, Type, AxisGroup)
                Return _axes(key)
            End Get
        End Property
    End Class

    Public Class Axis
        Private ReadOnly Type As XlAxisType, AxisGroup As XlAxisGroup
        Public Property HasMajorGridlines As Boolean
        Public Property HasTitle As Boolean
        Public ReadOnly Property AxisTitle As New AxisTitle()
        Public ReadOnly Property TickLabels As New TickLabels()
        Public ReadOnly Property Border As New Border()
        Public Property MinimumScaleIsAuto As Boolean = True
        Public Property MaximumScaleIsAuto As Boolean = True
        Public Property MajorUnitIsAuto As Boolean = True
        Public Property MinorUnitIsAuto As Boolean = True
        Private ReadOnly _chart As Chart
        Private _min, _max, _major, _minor As Double
        Public Property Crosses As XlAxisCrosses = XlAxisCrosses.xlAxisCrossesAutomatic
        Public Property CrossesAt As Double
        Public Property CategoryType As XlCategoryType = XlCategoryType.xlCategoryScale
        Public Property AxisBetweenCategories As Boolean = True
        Public Property Left As Double
        Public Property Top As Double
        Public Property Width As Double
        Public Property Height As Double

        ' Placed inside the default plot area: the category axis along its foot, the value axes
        ' along its sides.
        Friend Sub New(chart As Chart, type As XlAxisType, group As XlAxisGroup)
            _chart = chart
            Me.Type = type
            AxisGroup = group
            If type = XlAxisType.xlCategory Then
                Left = 40 : Top = 250 : Width = 400 : Height = 20
            Else
                Left = If(group = XlAxisGroup.xlPrimary, 20, 440) : Top = 30 : Width = 20 : Height = 220
            End If
        End Sub

        ' An automatic value scale runs from 0 (or below the lowest value) to a round number above
        ' the highest value of the group's series, in five major units.
        Private Function AutoScale() As Double()
            ' Excel's own automatic scale does not always start at 0, and only series whose Values
            ' is a Range count here. Example: values 3 and 17 give hi 17, lo 0 and NiceUnit(3.4) =
            ' 5, so the scale runs 0 to 20 in steps of 5. Values -8 and -2 give hi 0, lo -8 and
            ' unit 2, so it runs -8 to 0.
            Dim nums As New List(Of Double)
            For Each s As Series In CType(_chart.SeriesCollection(), SeriesCollection)
                If s.AxisGroup = AxisGroup AndAlso TypeOf s.Values Is Range Then nums.AddRange(CType(s.Values, Range).Numbers())
            Next
            Dim hi = If(nums.Count = 0, 1, Math.Max(0, nums.Max())), lo = If(nums.Count = 0, 0, Math.Min(0, nums.Min()))
            Dim unit = NiceUnit((hi - lo) / 5)
            Return {Math.Floor(lo / unit) * unit, Math.Ceiling(hi / unit) * unit, unit}
        End Function

        Private Shared Function NiceUnit(x As Double) As Double
            If x <= 0 Then Return 1
            Dim p = Math.Pow(10, Math.Floor(Math.Log10(x)))
            For Each m In {1, 2, 5, 10}
                If m * p >= x Then Return m * p
            Next
            Return 10 * p
        End Function

        Public Property MinimumScale As Double
            Get
                Return If(MinimumScaleIsAuto, AutoScale()(0), _min)
            End Get
            Set(value As Double)
                _min = value : MinimumScaleIsAuto = False
            End Set
        End Property

        Public Property MaximumScale As Double
            Get
                Return If(MaximumScaleIsAuto, AutoScale()(1), _max)
            End Get
            Set(value As Double)
                _max = value : MaximumScaleIsAuto = False
            End Set
        End Property

        Public Property MajorUnit As Double
            Get
                Return If(MajorUnitIsAuto, AutoScale()(2), _major)
            End Get
            Set(value As Double)
                _major = value : MajorUnitIsAuto = False
            End Set
        End Property

        Public Property MinorUnit As Double
            Get
                Return If(MinorUnitIsAuto, AutoScale()(2) / 5, _minor)
            End Get
            Set(value As Double)
                _minor = value : MinorUnitIsAuto = False
            End Set
        End Property
    End Class

    Public Class TickLabels
        Public Property NumberFormat As String = "General"
        Public Property Orientation As Object = XlTickLabelOrientation.xlTickLabelOrientationHorizontal
        Public Property AutoScaleFont As Object = True
        Public ReadOnly Property Font As New Font()
    End Class

    Public Class AxisTitle
        Public Property Text As String = ""
        Public ReadOnly Property Font As New Font()
    End Class

    Public Class ChartTitle
        Public ReadOnly Property Characters As New Characters()
        Public ReadOnly Property Font As Font
            Get
                Return Characters.Font
            End Get
        End Property
        Public Property Text As String
            Get
                Return Characters.Text
            End Get
            Set(value As String)
                Characters.Text = value
            End Set
        End Property
    End Class

    Public Class PlotArea
        ''' <summary>
        ''' These sizes are fixed and do not follow the chart object's width and height, as Excel's
        ''' do. The axes also stay where their constructor puts them.
        ''' </summary>
        Public Property Left As Double = 30
        Public Property Top As Double = 30
        Public Property Width As Double = 430
        Public Property Height As Double = 240
        Public Property InsideLeft As Double = 40
        Public Property InsideTop As Double = 30
        Public Property InsideWidth As Double = 400
        Public Property InsideHeight As Double = 220
        Public ReadOnly Property Interior As New Interior()
        Public ReadOnly Property Border As New Border()
        Public Sub [Select]()
        End Sub
    End Class

    Public Class ChartArea
        Public ReadOnly Property Interior As New Interior()
        Public ReadOnly Property Border As New Border()
        Public ReadOnly Property Fill As New FillFormat()
        Public Sub [Select]()
        End Sub
    End Class

    Public Class Legend
        Public Property Position As XlLegendPosition = XlLegendPosition.xlLegendPositionRight
    End Class

End Namespace
