' Turns the table written by CombinedHistogram into a line chart with one series per row.
' Initialise records the sheet, the number of task rows, the calculation and the form, and derives
' the same period span and metric label that the table uses. assemblegraph must be called after
' that with the chart to fill. It sources the chart from header row 9 onward, formats the axes and
' plot area, and marks the status date with a red vertical line when the project has one.
Imports Microsoft.Office.Interop.Excel
Imports Excel = Microsoft.Office.Interop.Excel

Friend Class CombinedHistogramGraph
Private rowCount As Integer
Private graphSheet As Excel.Worksheet
Public destChart As Excel.Chart
Private calc As Calculation
Private heading As String
Private inputForm As frmCrossTab
Private reportDataType As valueType
Private startperiod As Integer
Private endperiod As Integer

Public Sub Initialise(ByRef reportSheet As Excel.Worksheet, ByRef rows As Integer, ByRef calculateddata As Calculation, ByRef inpForm As frmCrossTab, ByRef costWorkQuant As valueType)
    Dim metric As String
    Dim ReportMetric As ReportField

    ' The combo index is read as a ReportField, as in CombinedHistogram, so the chart and the
    ' table name the same metric.
    ReportMetric = inpForm.cboHistogramField.SelectedIndex
    reportDataType = costWorkQuant

    rowCount = rows
    graphSheet = reportSheet
    calc = calculateddata

    inputForm = inpForm

    startperiod = -1
    ' Must match CombinedHistogram's span so the chart's last column, 3+endperiod, is the table's
    ' last period column.
    endperiod = calc.lastperiod + 1

    If ReportMetric = ReportField.PV Then
      metric = "PV"
    ElseIf ReportMetric = ReportField.EV_E Then
      metric = "EV"
    ElseIf ReportMetric = ReportField.EV_L Then
      metric = "EV(L)"
    ElseIf ReportMetric = ReportField.AC_E Then
      metric = strAC_E(reportDataType)
    ElseIf ReportMetric = ReportField.AC_L Then
      metric = strAC_L(reportDataType)
    ElseIf ReportMetric = ReportField.ESP_E Then
      metric = "ESP"
    ElseIf ReportMetric = ReportField.ESP_L Then
      metric = "ESP(L)"
    ElseIf ReportMetric = ReportField.PSP Then
      metric = "PSP"
    Else
      Throw New Exception("Invalid Metric")
    End If
    heading = GenerateGraphHeading("Combined Histogram " & metric & " (" & strlDataType(costWorkQuant, calc.GetScaling(costWorkQuant), calc) & ")", calc)
End Sub

Public Sub assemblegraph(ByRef ch As Excel.Chart)
    destChart = ch


    Dim xAxis As Excel.Axis          'Excel axis object
    Dim yAxis As Excel.Axis          'Excel axis object
    Dim Axes As Excel.Axes           'Collection of chart Axes
    Dim l As Excel.Shape
    Dim temp As String

    temp = strlDataType(reportDataType, calc.GetScaling(reportDataType), calc)
    destChart.Name = getBestChartName(graphSheet.Parent, "CHG - " & temp)
    If hasSharepoint Then
      graphSheet.Parent.ServerViewableItems.Add(destChart)
    End If
    ' The source range starts at A9, the header row, and covers rowCount task rows plus the Total
    ' row only when the totals box is checked; with 10 rows and totals on it ends at row 20.
    ' Series are taken by rows, so each task becomes one line.
    destChart.ChartWizard(graphSheet.Range("$A$" & CStr(9) & ":" & col2Str(3 + endperiod) & (9 + rowCount + IIf(inputForm.chkCHGGraphTotals.Checked, 1, 0))), Excel.XlChartType.xlLine, 1, Excel.XlRowCol.xlRows, 1, 1, 1, heading, "Period", temp, "")

    destChart.ChartTitle.Font.Size = 12
    removeYellow(destChart)
' If the axes cannot be read, control jumps to Label0, skipping the tick-label orientation and the
' status line but still formatting the plot area.
On Error GoTo Label0
    Axes = destChart.Axes(, Excel.XlAxisGroup.xlPrimary)
On Error GoTo 0
    xAxis = Axes.Item(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary)
    xAxis.TickLabels.Orientation = Excel.XlTickLabelOrientation.xlTickLabelOrientationUpward

    'add the status date line
    If calc.statusInProject Then
       yAxis = Axes.Item(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary)
        With destChart.Shapes
            ' The line's x position is the category axis's left edge plus its width scaled by
            ' statusDistanceMultiplier, and the line spans the full height of the value axis.
            l = .AddLine(CSng(xAxis.Left + xAxis.Width * statusDistanceMultiplier(calc, True, False)), yAxis.Top, CSng(xAxis.Left + xAxis.Width * statusDistanceMultiplier(calc, True, False)), yAxis.Top + yAxis.Height)

            l.Line.ForeColor.RGB = RGB(255, 0, 0)
            l.Line.Weight = 1.5
        End With
    End If
Label0:
    destChart.Activate()
    With destChart.PlotArea.Interior
        .ColorIndex = 2
        .PatternColorIndex = 1
        .Pattern = Excel.Constants.xlBoth
    End With

    destChart.Axes(, Excel.XlAxisGroup.xlPrimary).item(XlAxisType.xlCategory).HasMajorGridlines = True
    destChart.Axes(, Excel.XlAxisGroup.xlPrimary).item(XlAxisType.xlValue).HasMajorGridlines = True

    addPageHeaders(destChart.PageSetup, calc.projectname, True, Nothing)
    destChart.Deselect()

End Sub

Public Sub printvalues()
End Sub
End Class
