' Builds an Excel chart sheet for a report from rows of period data on a hidden worksheet, one
' series at a time, then styles its title, axes, scales and a status-date line. A subclass runs
' CreateWorkSheets to make the chart and setupGraph to set its type, then calls setupOffsets so
' statusoffset and endoffset are set before any pre- or post-status helper uses them. It then adds
' series through the AddRange helpers and calls finishGraph last. Colour and marker cycles, the
' running min and max, and the graph type are fields shared by every helper, so the order of calls
' changes how series look.
Imports Microsoft.Office.Interop.Excel

Friend MustInherit Class GraphBase
    Inherits ReportBase
    Protected currentMarkerStyle As Microsoft.Office.Interop.Excel.XlMarkerStyle
    ''' <summary>
    ''' Graph type used for new series; it starts equal to origGraphType and only diverges after
    ''' updategraphtype, which makes later series override the chart type.
    ''' </summary>
    Dim myGraphType As GraphType
    ''' <summary>
    ''' Type the chart was built with; finishGraph formats axes by this value, not by the current
    ''' myGraphType.
    ''' </summary>
    Protected origGraphType As GraphType
    Protected seriescount As Integer
    Protected DestGraph As Microsoft.Office.Interop.Excel.Chart
    Protected DestGraphName As String
    Protected StartPeriod As Integer
    Protected EndPeriod As Integer
    ''' <summary>
    ''' Columns from StartPeriod to the status period and to EndPeriod, set by setupOffsets and used
    ''' to split series and to place the status line.
    ''' </summary>
    Protected statusoffset As Integer
    Protected endoffset As Integer
    Protected SecondaryScale As Boolean = False
    Protected SeriesColour As Integer
    Protected NoScaleYAxis As Boolean = False
    Protected ForceIntegerScale As Boolean = False
    ''' <summary>
    ''' Running extremes of every primary-axis series added; finishGraph pads the axis from these
    ''' when NoScaleYAxis is set.
    ''' </summary>
    Protected maxPrimary As Double
    Protected minPrimary As Double
    Protected maxMinPrimaryInitialsied As Boolean = False
    ''' <summary>
    ''' Secondary-axis extremes are kept apart so secondary values never stretch the primary
    ''' padding.
    ''' </summary>
    Protected maxSecondary As Double
    Protected minSecondary As Double
    Protected maxMinSecondaryInitialsied As Boolean = False

    ''' <summary>
    ''' Empty hook; calling it on this class does nothing.
    ''' </summary>
    Public Overridable Sub addtask(ByVal currenttask As PeriodDataBase)
    End Sub

    ''' <summary>
    ''' The IA- or CP- prefix is applied once, before the base call, so it ends up in both the chart
    ''' name and the sheet name. For example, a graph named "EV" with InvestmentAnalysis on and cost
    ''' data gives the chart "IA-EV - Cst" and the sheet "grIA-EV".
    ''' </summary>
    Protected Overrides Sub AppendDataTypeSuffix(ByVal dataType As valueType)
        If GlobalReportOpts.InvestmentAnalysis Then
            DestGraphName = "IA-" & DestGraphName
        ElseIf GlobalReportOpts.CashPosition Then
            DestGraphName = "CP-" & DestGraphName
        End If

        DestSheetName = DestGraphName

        MyBase.AppendDataTypeSuffix(dataType)

        ' The sheet name is reset after the base call, so the data type suffix added below goes on
        ' the chart name only.
        DestSheetName = "gr" & DestGraphName

        If dataType <> valueType.typeAll Then
            DestGraphName &= " - "
            If dataType = valueType.typeCost Then
                DestGraphName &= "Cst"
            ElseIf dataType = valueType.typeWork Then
                DestGraphName &= "Wrk"
            ElseIf dataType = valueType.typeQty Then
                DestGraphName &= "Qty"
            ElseIf dataType = valueType.typeSP Then
                DestGraphName &= "Profit"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The base creates the worksheets first, so Worksheets(1) exists when the chart sheet is
    ''' placed in front of it.
    ''' </summary>
    Protected Overrides Sub CreateWorkSheets()
        MyBase.CreateWorkSheets()
        DestGraph = DestBook.Charts.Add(before:=DestBook.Worksheets(1))

        ' The data sheet is flagged as not server viewable; when hasSharepoint is set, only the
        ' chart is added to the server-viewable items.
        BaseSheetIsServerViewable = False
        If EVEglobals.hasSharepoint Then
            DestBook.ServerViewableItems.Add(DestGraph)
        End If

        DestGraph.Name = Utils.getBestChartName(DestBook, DestGraphName)

        Misc.addPageHeaders(DestGraph.PageSetup, Calc.projectname, True, Nothing)
    End Sub

    ''' <summary>
    ''' Must run after StartPeriod and EndPeriod are set, because the pre- and post-status helpers
    ''' and the status line read its results. For example, StartPeriod 3, status 7 and EndPeriod 15
    ''' give statusoffset 4 and endoffset 12, which become 5 and 13 for a column graph.
    ''' </summary>
    Protected Sub setupOffsets()
        statusoffset = Calc.statusPeriod - StartPeriod
        endoffset = EndPeriod - StartPeriod
        If myGraphType = GraphType.Column Then
            statusoffset += 1
            endoffset += 1
        End If
    End Sub

    ''' <summary>
    ''' Random advances the shared colour cycle and returns its new value; every named measure gets
    ''' a fixed palette index, with the _E and _L variants of a measure sharing the same pair of
    ''' indexes.
    ''' </summary>
    Private Function getSeriesColour(ByVal colourType As LineColours) As Integer
        Select Case colourType
            Case LineColours.Random
                incrementColour()
                Return SeriesColour
            Case LineColours.PV
                Return 5
            Case LineColours.EV_E : Return 10
            Case LineColours.EV_L : Return 51
            Case LineColours.SPI_E : Return 10
            Case LineColours.SPI_L : Return 51
            Case LineColours.SV_E : Return 10
            Case LineColours.SV_L : Return 51
            Case LineColours.AC_E : Return 3
            Case LineColours.AC_L : Return 9
            Case LineColours.ETC_E : Return 3
            Case LineColours.ETC_L : Return 9
            Case LineColours.AC_BAC_L : Return 9
            Case LineColours.AC_BAC_E : Return 3
            Case LineColours.CPI_E : Return 3
            Case LineColours.CPI_L : Return 9
            Case LineColours.CV_E : Return 3
            Case LineColours.CV_L : Return 9
            Case LineColours.PSP : Return 22
            Case LineColours.ESP_E : Return 54
            Case LineColours.ESP_L : Return 29
            Case LineColours.P_E : Return 54
            Case LineColours.P_L : Return 29
            Case LineColours.BAC : Return 5
            Case LineColours.EAC : Return 3
            Case LineColours.SP : Return 22
            Case LineColours.Average : Return 1
            Case Else
                'Ideally, this should never happen, but it shows up place where the colour is not handled. Better than silently always being red.
                Throw New Exception("Invalid Combo Colour")
        End Select

    End Function

    ''' <summary>
    ''' Overloads without a colour use LineColours.Random, so each such call takes the next colour
    ''' from the cycle.
    ''' </summary>
    Protected Function AddRangeToChart(ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal SeriesLabel As String) As Microsoft.Office.Interop.Excel.Series
        Return AddRangeToChart(XRow, Yrow, startCol, colCount, SeriesLabel, LineColours.Random)
    End Function

    ''' <summary>
    ''' Assumes a secondary value axis already exists, meaning at least one series was put on it
    ''' first.
    ''' </summary>
    Protected Sub SetSecondaryAxisLabel(ByVal text As String)
        DestGraph.Axes(XlAxisType.xlValue, XlAxisGroup.xlSecondary).HasTitle = True
        DestGraph.Axes(XlAxisType.xlValue, XlAxisGroup.xlSecondary).AxisTitle.Text = text
    End Sub

    Protected Sub AddSeriesToSecondaryAxis(ByVal currentseries As Microsoft.Office.Interop.Excel.Series)
        currentseries.AxisGroup = XlAxisGroup.xlSecondary
    End Sub

    ''' <summary>
    ''' Every series plots the same row span for X and Y: columns startCol to startCol+colCount-1,
    ''' so startCol 4 with colCount 10 covers columns 4 to 13. A colCount of zero or less gives a
    ''' reversed or single-cell range.
    ''' </summary>
    Protected Function AddRangeToChart(ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal SeriesLabel As String, ByVal colourType As LineColours) As Microsoft.Office.Interop.Excel.Series
        Dim endCol As Integer = startCol + colCount - 1
        Dim xrange As Microsoft.Office.Interop.Excel.Range
        Dim yrange As Microsoft.Office.Interop.Excel.Range
        xrange = DestSheet.Range(DestSheet.Cells(XRow, startCol), DestSheet.Cells(XRow, endCol))
        yrange = DestSheet.Range(DestSheet.Cells(Yrow, startCol), DestSheet.Cells(Yrow, endCol))
        seriescount += 1

        Dim series As Microsoft.Office.Interop.Excel.Series
        ' When the type was never changed, the new series keeps the chart type set by setupGraph.
        series = DestGraph.SeriesCollection.NewSeries()

        ' A type is forced only on a combined chart, after updategraphtype; SecondaryScale moves
        ' the series to the secondary axis only in this case.
        If myGraphType <> origGraphType Then
            Select Case myGraphType
                Case GraphType.Column
                    series.ChartType = XlChartType.xlColumnClustered
                Case GraphType.Line
                    series.ChartType = XlChartType.xlLine
                Case GraphType.XYScatter
                    series.ChartType = XlChartType.xlXYScatterLines
            End Select

            If SecondaryScale Then series.AxisGroup = XlAxisGroup.xlSecondary
        End If

        series.Values = yrange
        series.XValues = xrange

        ' Columns are coloured by their fill; lines and scatters are coloured by their border,
        ' with markers to match.
        If myGraphType = GraphType.Column Then
            series.Interior.ColorIndex = getSeriesColour(colourType)
            If (colourType = LineColours.ETC_E Or colourType = LineColours.ETC_L) Then
                series.Fill.Patterned(Microsoft.Office.Core.MsoPatternType.msoPatternDarkDownwardDiagonal)
            End If

        Else
            series.Border.ColorIndex = getSeriesColour(colourType)
            series.MarkerForegroundColorIndex = series.Border.ColorIndex 'line around markers always same colour as marker
            series.MarkerBackgroundColorIndex = series.Border.ColorIndex
            ' The marker cycle advances only for line and scatter series, so column series do not
            ' use up marker styles.
            incrementMarkerStyle()
            series.MarkerStyle = currentMarkerStyle
            series.MarkerSize = 5

        End If

        If myGraphType = GraphType.Line AndAlso colourType = LineColours.Average Then
            series.Border.LineStyle = XlLineStyle.xlDash
        End If
        series.Name = SeriesLabel

        ' The first series on an axis seeds its min and max, and each later series can only widen
        ' them; for example, series ranging 5..40 and then 10..60 leave min 5 and max 60.
        If Not SecondaryScale Then 'secondary scale has its own min and max
            If Not maxMinPrimaryInitialsied Then
                maxPrimary = EVEglobals.ExcelApp.WorksheetFunction.Max(yrange)
                minPrimary = EVEglobals.ExcelApp.WorksheetFunction.Min(yrange)
                maxMinPrimaryInitialsied = True
            Else
                If maxPrimary <= EVEglobals.ExcelApp.WorksheetFunction.Max(yrange) Then
                    maxPrimary = EVEglobals.ExcelApp.WorksheetFunction.Max(yrange)
                End If
                If minPrimary >= EVEglobals.ExcelApp.WorksheetFunction.Min(yrange) Then
                    minPrimary = EVEglobals.ExcelApp.WorksheetFunction.Min(yrange)
                End If
            End If

        Else
            If Not maxMinSecondaryInitialsied Then
                maxSecondary = EVEglobals.ExcelApp.WorksheetFunction.Max(yrange)
                minSecondary = EVEglobals.ExcelApp.WorksheetFunction.Min(yrange)
                maxMinSecondaryInitialsied = True
            Else
                If maxSecondary <= EVEglobals.ExcelApp.WorksheetFunction.Max(yrange) Then
                    maxSecondary = EVEglobals.ExcelApp.WorksheetFunction.Max(yrange)
                End If
                If minSecondary >= EVEglobals.ExcelApp.WorksheetFunction.Min(yrange) Then
                    minSecondary = EVEglobals.ExcelApp.WorksheetFunction.Min(yrange)
                End If
            End If

        End If

        Return series

    End Function

    Protected Function AddPreStatusRangeToChart(ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal SeriesLabel As String) As Microsoft.Office.Interop.Excel.Series
        Return AddPreStatusRangeToChart(XRow, Yrow, startCol, colCount, SeriesLabel, LineColours.Random)
    End Function

    ''' <summary>
    ''' Scatter series are cut to the points up to and including the status column; line and column
    ''' series keep the full span. With colCount 10 and statusoffset 4, a scatter plots columns
    ''' startCol..startCol+4. A statusoffset of 10 or more is capped to all 10 points, and a
    ''' negative one returns Nothing, because the status date falls before the first column.
    ''' </summary>
    Protected Function AddPreStatusRangeToChart(ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal SeriesLabel As String, ByVal colourType As LineColours) As Microsoft.Office.Interop.Excel.Series

        If statusoffset >= 0 Then
            Dim preCount As Integer
            If statusoffset >= colCount Then
                preCount = colCount - 1
            Else
                preCount = statusoffset
            End If
            If myGraphType = GraphType.XYScatter Then
                Return AddRangeToChart(XRow, Yrow, startCol, preCount + 1, SeriesLabel, colourType)
            Else
                Return AddRangeToChart(XRow, Yrow, startCol, colCount, SeriesLabel, colourType)
            End If
        End If

        Return Nothing
    End Function

    Protected Function AddPostStatusRangeToChart(ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal SeriesLabel As String, ByVal PreStatusSeries As Microsoft.Office.Interop.Excel.Series) As Microsoft.Office.Interop.Excel.Series
        Return AddPostStatusRangeToChart(XRow, Yrow, startCol, colCount, SeriesLabel, LineColours.Random, PreStatusSeries)
    End Function

    ''' <summary>
    ''' Returns Nothing when the status column is the last column or later, so there is no tail left
    ''' to draw.
    ''' </summary>
    Protected Function AddPostStatusRangeToChart(ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal SeriesLabel As String, ByVal colourType As LineColours, ByVal PreStatusSeries As Microsoft.Office.Interop.Excel.Series) As Microsoft.Office.Interop.Excel.Series
        If statusoffset < colCount - 1 Then
            Dim postCount As Integer
            ' A status before the first column makes the tail cover every point.
            If statusoffset < 0 Then
                postCount = 0
            Else
                postCount = statusoffset
            End If
            Dim currentseries As Microsoft.Office.Interop.Excel.Series

            Dim prevcolor As Integer
            Dim prevstyle As XlMarkerStyle

            ' The colour and marker counters are saved because AddRangeToChart advances them;
            ' restoring them afterwards means the tail does not use up a style slot when it copies
            ' the pre-status look.
            If PreStatusSeries IsNot Nothing Then
                prevstyle = currentMarkerStyle
                prevcolor = SeriesColour
            End If

            ' The scatter tail starts at the status column, so it shares that point with the
            ' pre-status series and the two lines meet. With colCount 10 and statusoffset 4, it
            ' plots columns startCol+4..startCol+9, which is 6 points.
            If myGraphType = GraphType.XYScatter Then
                currentseries = AddRangeToChart(XRow, Yrow, startCol + postCount, colCount - postCount, SeriesLabel, colourType)
            Else
                currentseries = AddRangeToChart(XRow, Yrow, startCol, colCount, SeriesLabel, colourType)
            End If

            If PreStatusSeries IsNot Nothing Then
                ' The tail copies the pre-status series' line colour and marker so that both
                ' halves read as one measure.
                currentseries.Border.Color = PreStatusSeries.Border.Color
                currentseries.MarkerStyle = PreStatusSeries.MarkerStyle
                currentseries.MarkerForegroundColorIndex = currentseries.Border.ColorIndex
                currentseries.MarkerBackgroundColorIndex = currentseries.Border.ColorIndex
                currentMarkerStyle = prevstyle
                SeriesColour = prevcolor
            End If
            ' The dotted line and the " (TC)" name suffix are applied whether or not a pre-status
            ' series was given.
            currentseries.Border.LineStyle = XlLineStyle.xlDot
            currentseries.Name = SeriesLabel & " (TC)"

            Return currentseries
        Else
            Return Nothing
        End If
    End Function


    Protected Function AddRangeToChartWithLabel(ByVal LabelsRow As Integer, ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal SeriesLabel As String) As Microsoft.Office.Interop.Excel.Series
        Return AddRangeToChartWithLabel(LabelsRow, XRow, Yrow, startCol, colCount, SeriesLabel, LineColours.Random)
    End Function

    Protected Function AddRangeToChartWithLabel(ByVal LabelsRow As Integer, ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal SeriesLabel As String, ByVal colourType As LineColours) As Microsoft.Office.Interop.Excel.Series
        Dim currentseries As Microsoft.Office.Interop.Excel.Series = AddRangeToChart(XRow, Yrow, startCol, colCount, SeriesLabel, colourType)
        ' A skip of 0 labels every point, taking the label for point i from column startCol+i-1 of
        ' LabelsRow.
        AddLabelsToSeries(LabelsRow, startCol, 0, currentseries)
        Return currentseries
    End Function

    Protected Function AddPreStatusRangeToChartWithLabel(ByVal LabelsRow As Integer, ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal StatusOffset As Integer, ByVal SeriesLabel As String) As Microsoft.Office.Interop.Excel.Series
        Return AddPreStatusRangeToChartWithLabel(LabelsRow, XRow, Yrow, startCol, colCount, StatusOffset, SeriesLabel, LineColours.Random)
    End Function

    ''' <summary>
    ''' Only the local StatusOffset parameter is capped here; the series itself is split by the
    ''' statusoffset field inside AddPreStatusRangeToChart. Callers get Nothing when the parameter
    ''' is zero or less.
    ''' </summary>
    Protected Function AddPreStatusRangeToChartWithLabel(ByVal LabelsRow As Integer, ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal StatusOffset As Integer, ByVal SeriesLabel As String, ByVal colourType As LineColours) As Microsoft.Office.Interop.Excel.Series
        If StatusOffset > 0 Then
            If StatusOffset >= colCount Then
                StatusOffset = colCount - 1
            End If

            Dim currentseries As Microsoft.Office.Interop.Excel.Series = AddPreStatusRangeToChart(XRow, Yrow, startCol, colCount, SeriesLabel, colourType)
            AddLabelsToSeries(LabelsRow, startCol, 0, currentseries)
            Return currentseries
        Else
            Return Nothing
        End If
    End Function

    Protected Sub AddPostStatusRangeToChartWithLabel(ByVal LabelsRow As Integer, ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal SeriesLabel As String, ByVal PreStatusSeries As Microsoft.Office.Interop.Excel.Series)
        AddPostStatusRangeToChartWithLabel(LabelsRow, XRow, Yrow, startCol, colCount, SeriesLabel, LineColours.Random, PreStatusSeries)
    End Sub

    Protected Sub AddPostStatusRangeToChartWithLabel(ByVal LabelsRow As Integer, ByVal XRow As Integer, ByVal Yrow As Integer, ByVal startCol As Integer, ByVal colCount As Integer, ByVal SeriesLabel As String, ByVal colourType As LineColours, ByVal PreStatusSeries As Microsoft.Office.Interop.Excel.Series)
        ' Same guard as in AddPostStatusRangeToChart, so the label step only runs when a tail
        ' series will be created.
        If statusoffset < colCount - 1 Then
            ' This writes the shared field, so a negative offset stays at zero for every later
            ' call on this object and for the status line drawn in finishGraph.
            If statusoffset < 0 Then
                statusoffset = 0
            End If

            Dim currentseries As Microsoft.Office.Interop.Excel.Series = AddPostStatusRangeToChart(XRow, Yrow, startCol, colCount, SeriesLabel, colourType, PreStatusSeries)
            ' Only scatter tails start at the status column; line and column tails span from
            ' startCol, so their labels start there and the pre-status points are skipped.
            Dim labelStart As Integer = startCol + statusoffset
            Dim labelSkip As Integer = 0
            If myGraphType <> GraphType.XYScatter Then
                labelStart = startCol
                labelSkip = statusoffset
            End If
            ' With a pre-status series, the status point is already labelled by that series, so
            ' the status point is skipped to avoid a duplicate label.
            If PreStatusSeries IsNot Nothing Then
                AddLabelsToSeries(LabelsRow, labelStart, labelSkip + 1, currentseries)
            Else
                AddLabelsToSeries(LabelsRow, labelStart, labelSkip, currentseries)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Does nothing for a Nothing series, so the Nothing returned by the pre- and post-status
    ''' helpers can be passed straight in.
    ''' </summary>
    Protected Sub AddLabelsToSeries(ByVal LabelsRow As Integer, ByVal startCol As Integer, ByVal skipColumns As Integer, ByVal currentseries As Microsoft.Office.Interop.Excel.Series)
        If currentseries Is Nothing Then Exit Sub
        Dim pointcount As Integer = currentseries.Points.Count
        Dim labelrange As Microsoft.Office.Interop.Excel.Range = DestSheet.Range(DestSheet.Cells(LabelsRow, startCol), DestSheet.Cells(LabelsRow, startCol + pointcount - 1))

        Dim labelpoint As Microsoft.Office.Interop.Excel.Point
        ' Points before 1+skipColumns keep no label, and each labelled point shows the cell's
        ' displayed text, so the worksheet's number format carries over into the label.
        For pointIndex As Integer = 1 + skipColumns To pointcount
            labelpoint = currentseries.Points(pointIndex)
            labelpoint.HasDataLabel = True
            labelpoint.DataLabel.Text = DestSheet.Cells(LabelsRow, startCol + pointIndex - 1).Text.ToString
        Next

    End Sub

    ''' <summary>
    ''' Sets the chart-wide type from the current graph type; any other GraphType value leaves
    ''' Excel's default type in place.
    ''' </summary>
    Protected Sub setupGraph()
        If myGraphType = GraphType.Column Then
            DestGraph.ChartType = XlChartType.xlColumnClustered
        ElseIf myGraphType = GraphType.Line Then
            DestGraph.ChartType = XlChartType.xlLine
        ElseIf myGraphType = GraphType.XYScatter Then
            DestGraph.ChartType = XlChartType.xlXYScatterLines
        End If
    End Sub

    ''' <summary>
    ''' Must run after all series are added, because it reads the scales Excel chose for them, and
    ''' it hides the data sheet at the end.
    ''' </summary>
    Protected Sub finishGraph(ByVal xAxisTitle As String, ByVal yAxisTitle As String)
        Dim TitleCharacters As Microsoft.Office.Interop.Excel.Characters
        Dim OptionString As String = ""
        Dim VerticalLine As Microsoft.Office.Interop.Excel.Shape
        Dim tpos As Single
        Dim displayAxis As Boolean = False

        FinaliseReportName()
        Dim TitleString As String = ReportName & ControlChars.NewLine & Calc.projectname
        ' Each active calculation option adds a phrase; the PV percent, currency and staffing
        ' notes each begin a new line when text comes before them.
        If Calc.historicalExists And Not Calc.UserSelectedHistorical Then OptionString &= "Not Using Historical Data "
        If Not Calc.UsePercentComplete Then OptionString &= "Not Using Percent Complete "
        If Calc.UseBAC2asBAC Then OptionString &= "Using BAC2 as BAC "
        If Calc.UseSPasBAC Then OptionString &= "Using SP as BAC "
        If Calc.options.UsePV2asPV Then OptionString &= "Using PV2 as PV "
        If Calc.HasPVPercent Then
            If OptionString <> "" Then OptionString &= ControlChars.NewLine
            OptionString &= "Using %C for PV "
        End If
        If Calc.hasCurrencyAdjustment Then
            If OptionString <> "" Then OptionString &= ControlChars.NewLine
            OptionString &= "Currency Adjustment 1.0=" & Calc.currencyAdjsutment & " "
        End If

        If Calc.HasStaffing Then
            If OptionString <> "" Then OptionString &= ControlChars.NewLine
            OptionString &= "Staffing Average " & Calc.StaffingLevel & " hours per period "
        End If

        ' The option line goes under the report and project names, and any filter text is appended
        ' after it on the same line.
        If OptionString <> "" Then TitleString &= ControlChars.NewLine & OptionString
        If Calc.GetFilter.FilterString(Calc) <> "" Then
            TitleString &= " " & Calc.GetFilter.FilterString(Calc)
        End If

        If GlobalReportOpts.InvestmentAnalysis Then
            TitleString &= ControlChars.Cr & InvestmentAnalysisRates()
        End If

        DestGraph.HasTitle = True
        TitleCharacters = DestGraph.ChartTitle.Characters
        TitleCharacters.Text = TitleString
        TitleCharacters.Font.Size = 12
        TitleCharacters.Font.Bold = True

        ' Remove shading from plotarea
        DestGraph.PlotArea.Interior.ColorIndex = XlColorIndex.xlColorIndexNone

        DestGraph.PlotArea.Border.Color = 0

        Dim xaxis As Microsoft.Office.Interop.Excel.Axis = DestGraph.Axes(XlAxisType.xlCategory, XlAxisGroup.xlPrimary)
        Dim yaxis As Microsoft.Office.Interop.Excel.Axis = DestGraph.Axes(XlAxisType.xlValue, XlAxisGroup.xlPrimary)

        xaxis.HasMajorGridlines = True
        yaxis.HasMajorGridlines = True

        ' For every period type except quarterly, the x axis is set to cross at the value axis'
        ' current minimum.
        If Calc.CalculationType.getcalculation <> periodCalculations.CalculationType.Quarterly Then
            ' xls does not have a quarterly type
            xaxis.Crosses = XlAxisCrosses.xlAxisCrossesCustom
            xaxis.CrossesAt = xaxis.MinimumScale
        End If

        ' Weekly data on a chart built as columns switches back to automatic crossing, and to a
        ' category scale unless a secondary axis is in use.
        If Calc.CalculationType.getcalculation = periodCalculations.CalculationType.Weekely And origGraphType = GraphType.Column Then 'Not sure why the special case for weekly (other than the graphs come out better, but making it a special case, breaks the Calc, weekly status graph.)
            If Not SecondaryScale Then
                xaxis.CategoryType = XlCategoryType.xlCategoryScale
            End If
            xaxis.Crosses = XlAxisCrosses.xlAxisCrossesAutomatic
        End If
        ' For line and scatter charts the y axis is set to cross at the x axis' current minimum.
        If origGraphType <> GraphType.Column Then
            yaxis.Crosses = XlAxisCrosses.xlAxisCrossesCustom
            yaxis.CrossesAt = yaxis.MinimumScale
        End If

        ' The variables named secondaryscale hold the primary axis' range and those named
        ' primaryscale hold the secondary axis' range; the branches stretch one range so zero sits
        ' at the same height on both axes.
        If DestGraph.HasAxis(XlAxisType.xlValue, XlAxisGroup.xlSecondary) Then 'if we used a secondary axis, then adjust the two y-axis so they cross at zero and position the zeros correctly
            Dim secondaryscaleMax As Double
            Dim secondaryscaleMin As Double
            Dim secondaryaxis As Microsoft.Office.Interop.Excel.Axis = DestGraph.Axes(XlAxisType.xlValue, XlAxisGroup.xlSecondary)
            secondaryscaleMin = yaxis.MinimumScale
            Dim primaryscaleMin As Double = secondaryaxis.MinimumScale
            secondaryscaleMax = yaxis.MaximumScale
            Dim primaryscaleMax As Double = secondaryaxis.MaximumScale

            yaxis.MinimumScaleIsAuto = False
            secondaryaxis.MinimumScaleIsAuto = False
            yaxis.MaximumScaleIsAuto = False
            secondaryaxis.MaximumScaleIsAuto = False

            ' When both ranges are entirely negative, or entirely positive, zero becomes the
            ' shared top or bottom.
            If secondaryscaleMax <= 0 And primaryscaleMax <= 0 Then
                secondaryscaleMax = 0
                primaryscaleMax = 0
            ElseIf secondaryscaleMin >= 0 And primaryscaleMin >= 0 Then
                secondaryscaleMin = 0
                primaryscaleMin = 0
            ElseIf secondaryscaleMin >= 0 Then
                secondaryscaleMin = (secondaryscaleMax * primaryscaleMin) / primaryscaleMax
            ElseIf secondaryscaleMax <= 0 Then
                secondaryscaleMax = (primaryscaleMax * secondaryscaleMin) / primaryscaleMin
            ElseIf primaryscaleMin >= 0 Then
                primaryscaleMin = (primaryscaleMax * secondaryscaleMin) / secondaryscaleMax
            ElseIf primaryscaleMax <= 0 Then
                primaryscaleMax = (secondaryscaleMax * primaryscaleMin) / secondaryscaleMin
            Else
                If ((primaryscaleMax * secondaryscaleMin) / secondaryscaleMax) < primaryscaleMin Then
                    primaryscaleMin = (primaryscaleMax * secondaryscaleMin) / secondaryscaleMax
                Else
                    secondaryscaleMin = (secondaryscaleMax * primaryscaleMin) / primaryscaleMax
                End If
            End If
            yaxis.MinimumScale = secondaryscaleMin
            secondaryaxis.MinimumScale = primaryscaleMin
            yaxis.MaximumScale = secondaryscaleMax
            secondaryaxis.MaximumScale = primaryscaleMax
        Else
            ' only handle positive numbers
            If NoScaleYAxis Then
                ' Pads the tracked range by 10% on each side; for example, min 20 and max 120 give
                ' an axis of 10..130. Both values are unset if no primary series was added.
                yaxis.MinimumScale = minPrimary - ((maxPrimary - minPrimary) * 0.1)
                yaxis.MaximumScale = maxPrimary + ((maxPrimary - minPrimary) * 0.1)
            Else
                ' Otherwise the axis is stretched to include zero: an all-negative scale gets a
                ' top of 0, and an all-positive one gets a bottom of 0.
                If yaxis.MaximumScale <= 0 Then
                    yaxis.MaximumScale = 0
                    yaxis.MinimumScaleIsAuto = False
                End If
                If yaxis.MinimumScale >= 0 Then
                    yaxis.MinimumScale = 0
                    yaxis.MaximumScaleIsAuto = False
                End If
            End If
        End If


        If ForceIntegerScale Then
            ' Rounds a fractional major unit up to the next whole number; for example, 2.5 becomes
            ' 3, and a unit that is already whole is left alone.
            If Math.Ceiling(yaxis.MajorUnit) <> yaxis.majorunit Then
                yaxis.MajorUnitIsAuto = False
                yaxis.MajorUnit = Math.Ceiling(yaxis.MajorUnit)
            End If
        End If

        If xAxisTitle <> "" Then
            xaxis.HasTitle = True
            xaxis.AxisTitle.Text = xAxisTitle
        End If

        If yAxisTitle <> "" Then
            yaxis.HasTitle = True
            yaxis.AxisTitle.Text = yAxisTitle
        End If
        ' Date formats on the tick labels follow the period type; scatter charts keep Excel's own
        ' labels.
        If origGraphType <> GraphType.XYScatter Then
            If origGraphType = GraphType.Line Then
                ' Line charts put points on the tick marks instead of between them.
                xaxis.AxisBetweenCategories = False
            End If
            xaxis.TickLabels.Orientation = XlTickLabelOrientation.xlTickLabelOrientationUpward
            If Calc.CalculationType.getCalculation = periodCalculations.CalculationType.Daily Or Calc.CalculationType.getCalculation = periodCalculations.CalculationType.Weekely Then
                xaxis.TickLabels.NumberFormat = "d-mmm-yy"
            ElseIf Calc.CalculationType.getCalculation = periodCalculations.CalculationType.Monthly Or Calc.CalculationType.getCalculation = periodCalculations.CalculationType.Quarterly Then
                xaxis.TickLabels.NumberFormat = "mmm-yy"
            ElseIf Calc.CalculationType.getCalculation = periodCalculations.CalculationType.Yearly Then
                xaxis.TickLabels.NumberFormat = "yyyy"
            End If
        End If

        If Calc.statusInProject AndAlso origGraphType <> GraphType.XYScatter Then
            ' Places the status line in proportion along the x axis; for example, width 600, left
            ' 50, endoffset 12 and statusoffset 4 give 600 / 12 × 4 + 50 = 250 points.
            tpos = xaxis.Width / endoffset * statusoffset + xaxis.Left
            VerticalLine = DestGraph.Shapes.AddLine(tpos, DestGraph.PlotArea.InsideTop, tpos, DestGraph.PlotArea.InsideTop + DestGraph.PlotArea.InsideHeight)
            VerticalLine.Line.Weight = 1.5
            VerticalLine.Line.ForeColor.SchemeColor = 10

        End If

        ' Activating and selecting the chart, then deselecting it, leaves the chart sheet active
        ' with no element selected; after that the data sheet behind it is hidden.
        DestGraph.Parent.Activate()
        DestGraph.Select()
        DestGraph.ChartArea.Select()
        DestGraph.Deselect()
        DestSheet.Visible = XlSheetVisibility.xlSheetHidden
    End Sub

    ''' <summary>
    ''' Moves through a fixed cycle of six palette indexes. Any value outside the cycle, including
    ''' the 0 set by the constructor, restarts it, so the first Random series gets 53, then 11, 43,
    ''' 55, 56, 16 and back to 53.
    ''' </summary>
    Protected Sub incrementColour()
        'do not use red as a default
        Select Case SeriesColour
            Case 53 : SeriesColour = 11
            Case 11 : SeriesColour = 43
            Case 43 : SeriesColour = 55
            Case 55 : SeriesColour = 56
            Case 56 : SeriesColour = 16
            Case 16 : SeriesColour = 53
            Case Else : SeriesColour = 53
        End Select
    End Sub
    ''' <summary>
    ''' Cycles square, diamond, triangle, circle; the 0 set by the constructor falls to the Else
    ''' case, so the first line or scatter series gets a square.
    ''' </summary>
    Protected Sub incrementMarkerStyle()
        Select Case currentMarkerStyle
            Case XlMarkerStyle.xlMarkerStyleSquare
                currentMarkerStyle = XlMarkerStyle.xlMarkerStyleDiamond
            Case XlMarkerStyle.xlMarkerStyleDiamond
                currentMarkerStyle = XlMarkerStyle.xlMarkerStyleTriangle
            Case XlMarkerStyle.xlMarkerStyleTriangle
                currentMarkerStyle = XlMarkerStyle.xlMarkerStyleCircle
            Case XlMarkerStyle.xlMarkerStyleCircle
                currentMarkerStyle = XlMarkerStyle.xlMarkerStyleSquare
            Case Else 'should not happen
                currentMarkerStyle = XlMarkerStyle.xlMarkerStyleSquare
        End Select
    End Sub

    Sub New()

    End Sub

    ''' <summary>
    ''' Changes the type and axis used by later series only; origGraphType stays the same, so
    ''' finishGraph still formats the chart by its original type.
    ''' </summary>
    Protected Sub updategraphtype(ByVal grtype As GraphType, ByVal UseSecondaryAxis As Boolean)
        myGraphType = grtype
        SecondaryScale = UseSecondaryAxis
    End Sub

    ''' <summary>
    ''' Both graph types start equal, so no series overrides the chart type until updategraphtype is
    ''' called. The colour and marker start at 0, so each cycle begins at its first entry.
    ''' </summary>
    Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, ByVal DestBook As Microsoft.Office.Interop.Excel.Workbook, ByVal grType As GraphType)
        MyBase.New(GlobalOptions, Calc, DestBook)
        myGraphType = grType
        origGraphType = grType
        seriescount = 0
        DestGraph = DestGraph
        supressHeadings = True
        currentMarkerStyle = 0
        SeriesColour = 0
    End Sub


End Class
