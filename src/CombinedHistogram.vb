' Builds a worksheet table of one chosen earned-value metric, with one row per control-account
' task and a Total row, laid out across the calculation's periods. Initialise must run first. It
' reads the metric from the form's histogram field, writes the report heading and the period
' header row at row 9, and opens a progress window. Each addTask call then writes the next row
' from column 2 and adds the task to a running group. finish prints that group's totals, formats
' the Total row and closes the progress window. All three calls share currentrow, startperiod and
' endperiod, so the task rows, the totals and the header line up in the same columns.
Imports Excel = Microsoft.Office.Interop.Excel

Friend Class CombinedHistogram
Private progressForm As frmProgress
Public ReportType As String
Public destreport As Excel.Worksheet
Public destChart As Excel.Chart
Public hasNoFilters As Boolean
Private startperiod As Integer
Private endperiod As Integer
Private lastrow As Integer
Public heading As String
Private calc As Calculation
Public taskCount As Integer
''' <summary>
''' Accumulates every task passed to addTask, including those that get no row when errorStop is set,
''' so that finish can print the Total row.
''' </summary>
Private totaltasks As GroupedProjectDataBase
Private ReportMetric As ReportField
Private reportDataType As valueType
Private CAColl As OBSCollection
Private CAInf As OBSInfo
''' <summary>
''' Next sheet row to write; starts at the header row 9 and advances by one per task, so the Total
''' row lands directly under the last task.
''' </summary>
Private currentrow As Integer
Private currentPeriod As Integer
Private useHistorical As Boolean
Private inputForm As frmCrossTab
''' <summary>
''' When True, addTask still adds the task to the total but writes no row and does not advance the
''' progress bar.
''' </summary>
Public errorStop As Boolean

Public Function Initialise(ByRef inpForm As frmCrossTab, ByRef destsheet As Excel.Worksheet, ByRef currentCalculation As Calculation, ByRef costWorkQty As valueType) As Boolean
    Dim periodDate As Date
    Dim period As Integer
    Dim result As Boolean = False
    Dim metric As String

    reportDataType = costWorkQty
    ' The combo's index is taken directly as a ReportField value, so the list order must match the
    ' enumeration; an index outside the handled metrics makes the chain below throw.
    ReportMetric = inpForm.cboHistogramField.SelectedIndex
    ReportType = "CombinedHistogram"
    inputForm = inpForm
    currentrow = 9
    calc = currentCalculation

    ' Columns run from period -1 to lastperiod+1; with the header in column period+3, period -1
    ' lands in column 2, the first data column used by the Print calls.
    startperiod = -1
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
    heading = "Combined Histogram Report " & metric & " (" & strlDataType(reportDataType, calc.GetScaling(reportDataType), calc) & ")"

    destreport = destsheet
    totaltasks = New GroupedProjectDataBase(calc)

    progressForm = progressWindowLocation.GetSharedInstance.NewWindow(heading)
    ' Allows one step per task plus one spare; finish sets the bar to its maximum however many
    ' steps were taken.
    progressForm.ProgressBar1.Maximum = calc.calculatedTasks + 1
    progressForm.ProgressBar1.Step = 1
    progressForm.Show()

    generateReportHeading(heading, destreport, calc)
    CAColl = calc.GetCACollection

    periodDate = calc.firstdate
    currentrow = 9
    destsheet.Cells(currentrow, 1).Value = calc.CAtext
    destsheet.Cells(currentrow, 1).Font.Bold = True
    destsheet.Cells(currentrow, 1).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlThin

    For period = startperiod To endperiod
        periodDate = calc.CalculationType.getLastDateForPeriod(calc.firstdate, period)
        If calc.CalculationType.getcalculation() = periodCalculations.CalculationType.Quarterly Then
            ' The quarter number is floor((month-1)/3)+1, so a period ending in May gives
            ' floor(4/3)+1 = 2 and the label "Q2" followed by the year.
            destsheet.Cells(currentrow, period + 3).Value = "Q" & CStr(CInt(Math.Floor((Month(periodDate) - 1) / 3)) + 1) & " " & CStr(Year(periodDate))
        Else
            destsheet.Cells(currentrow, period + 3).Value = periodDate
        End If
    Next

    ' After the loop, period equals endperiod+1, so period+2 is endperiod+3, the last header
    ' column written.
    formatdaterange(destsheet.Range(destsheet.Cells(currentrow, 2), destsheet.Cells(currentrow, period + 2)))
    formatCells(destsheet.Range(destsheet.Cells(currentrow, 2), destsheet.Cells(currentrow, period + 2)), 1)

    currentrow = currentrow + 1
    Return result
End Function

Public Sub addTask(ByRef current As PeriodDataBase)
    Dim task As CATask = CType(current, CATask)

    ' The task joins the total before the errorStop check, so a stopped task still counts in the
    ' Total row.
    totaltasks.addItem(task)
    If errorStop Then Exit Sub

    taskCount = taskCount + 1
    ' The row label is the reporting field followed by its control-account description, taken from
    ' the collection fetched in Initialise.
    CAInf = CAColl.getCADetails(task.ReportingField)
    destreport.Cells(currentrow, 1).Value = task.ReportingField & " " & CAInf.description
    Dim nameCell As Excel.Range = destreport.Cells(currentrow, 1)
    formatCells(nameCell, 32)

    ' Each _E and _L pair calls the same Print method with True and False respectively; every call
    ' starts at column 2 and spans startperiod to endperiod, lining up with the header columns.
    If ReportMetric = ReportField.PV Then
      task.PrintPVrp(reportDataType, startperiod, endperiod, destreport.Cells(currentrow, 2))
    ElseIf ReportMetric = ReportField.EV_E Then
      task.PrintEVrp(reportDataType, True, startperiod, endperiod, destreport.Cells(currentrow, 2))
    ElseIf ReportMetric = ReportField.EV_L Then
      task.PrintEVrp(reportDataType, False, startperiod, endperiod, destreport.Cells(currentrow, 2))
    ElseIf ReportMetric = ReportField.AC_E Then
      task.PrintACrp(reportDataType, True, startperiod, endperiod, destreport.Cells(currentrow, 2))
    ElseIf ReportMetric = ReportField.AC_L Then
      task.PrintACrp(reportDataType, False, startperiod, endperiod, destreport.Cells(currentrow, 2))
    ElseIf ReportMetric = ReportField.ESP_E Then
      task.PrintESPrp(True, startperiod, endperiod, destreport.Cells(currentrow, 2))
    ElseIf ReportMetric = ReportField.ESP_L Then
      task.PrintESPrp(False, startperiod, endperiod, destreport.Cells(currentrow, 2))
    ElseIf ReportMetric = ReportField.PSP Then
      task.PrintPSPrp(startperiod, endperiod, destreport.Cells(currentrow, 2))
    End If

    currentrow = currentrow + 1
    progressForm.ProgressBar1.PerformStep()
End Sub

Public Sub finish(ByRef calculateddata As Calculation)
    destreport.Cells(currentrow, 1).Value = "Total"
    destreport.Cells(currentrow, 1).Font.Bold = True

    Dim colOffset As Integer

    ' colOffset is never assigned, so it is 0 and the totals start in column 2, like the task
    ' rows.
    If ReportMetric = ReportField.PV Then
      totaltasks.PrintPVrp(reportDataType, startperiod, endperiod, destreport.Cells(currentrow, colOffset + 2))
    ElseIf ReportMetric = ReportField.EV_E Then
      totaltasks.PrintEVrp(reportDataType, True, startperiod, endperiod, destreport.Cells(currentrow, colOffset + 2))
    ElseIf ReportMetric = ReportField.EV_L Then
      totaltasks.PrintEVrp(reportDataType, False, startperiod, endperiod, destreport.Cells(currentrow, colOffset + 2))
    ElseIf ReportMetric = ReportField.AC_E Then
      totaltasks.PrintACrp(reportDataType, True, startperiod, endperiod, destreport.Cells(currentrow, colOffset + 2))
    ElseIf ReportMetric = ReportField.AC_L Then
      totaltasks.PrintACrp(reportDataType, False, startperiod, endperiod, destreport.Cells(currentrow, colOffset + 2))
    ElseIf ReportMetric = ReportField.ESP_E Then
      totaltasks.PrintESPrp(True, startperiod, endperiod, destreport.Cells(currentrow, colOffset + 2))
    ElseIf ReportMetric = ReportField.ESP_L Then
      totaltasks.PrintESPrp(False, startperiod, endperiod, destreport.Cells(currentrow, colOffset + 2))
    ElseIf ReportMetric = ReportField.PSP Then
      totaltasks.PrintPSPrp(startperiod, endperiod, destreport.Cells(currentrow, colOffset + 2))
    End If

    ' Columns 1 to 3+endperiod cover the name column and every period column written in the
    ' header.
    destreport.Range(destreport.Cells(currentrow, 1), destreport.Cells(currentrow, 3 + endperiod)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlMedium
    destreport.Range(destreport.Cells(currentrow, 1), destreport.Cells(currentrow, 3 + endperiod)).Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = Excel.XlBorderWeight.xlThin
    destreport.Range(destreport.Cells(currentrow, 1), destreport.Cells(currentrow, 3 + endperiod)).Font.Bold = True

    ' Row 9 is the period header row written in Initialise.
    splitWindow(destreport, 9, 1)
    addPageHeaders(destreport.PageSetup, calculateddata.projectname, True, destreport)

    progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
    progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
End Sub
End Class
