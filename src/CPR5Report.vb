' Builds a worksheet in an Excel workbook that lists per-task earned-value cost figures from a
' Calculation. Initialise must run first: it creates the sheet, writes the title block and four
' heading rows, clamps the report period and opens a progress window. addTask is then called once
' per task. It writes one row of eighteen cost values at currentrow and skips tasks whose
' variances all sit inside the option thresholds. finish adds the Total row through the same
' addTask path, draws borders, appends four evaluation text areas, sets page headers and closes
' the progress window; currentrow is the shared row cursor that all three advance.
Imports Excel = Microsoft.Office.Interop.Excel

Friend Class CPR5Report
    ''' <summary>
    ''' Public copy of the options' byCA flag, set in Initialise from the options passed in.
    ''' </summary>
    Public ByCA As Boolean
    ''' <summary>
    ''' Column holding the reporting field; the first value column is CAcol + 1, so the eighteen
    ''' figures fill columns 4 to 21.
    ''' </summary>
    Private Const CAcol As Integer = 3
    ''' <summary>
    ''' The heading block takes four rows from here: row 5 holds group titles, row 6 sub-groups such
    ''' as VARIANCE, row 7 value names and row 8 the bracketed column codes.
    ''' </summary>
    Private Const DataHeadingStart As Integer = 5
    ''' <summary>
    ''' First detail row, directly below the code row 8; Initialise starts both startrow and
    ''' currentrow here.
    ''' </summary>
    Private Const DataStart As Integer = 9

    Private myopts As DoD5Options
    Private progressForm As frmProgress

    ''' <summary>
    ''' Set in Initialise from the calculation's task count.
    ''' </summary>
    Private detailrows As Integer
    Private startrow As Integer

    Public destreport As Microsoft.Office.Interop.Excel.Worksheet
    Public heading As String
    ''' <summary>
    ''' Next row to write; addTask advances it by one only when it prints a row, and finish moves it
    ''' past the evaluation sections.
    ''' </summary>
    Private currentrow As Integer
    Private lastperiod As Integer
    Private calc As Calculation
    ''' <summary>
    ''' Start and end columns of the three heading groups, used while Initialise lays out the merged
    ''' group titles.
    ''' </summary>
    Private columnStartsec1 As Integer
    Private columnEndsec1 As Integer
    Private columnStartsec2 As Integer
    Private columnEndsec2 As Integer
    Private columnStartsec3 As Integer
    Private columnEndsec3 As Integer
    ''' <summary>
    ''' Period index passed to every value and print call; Initialise never lets it go below -1.
    ''' </summary>
    Private reportPeriod As Integer
    ''' <summary>
    ''' Column cursor shared by Initialise for the headings and by addTask for the values.
    ''' </summary>
    Private column As Integer
    Private CAColl As OBSCollection
    Private startperiod As Integer
    ''' <summary>
    ''' Last value column (21 after Initialise), used as the text-box width in finish.
    ''' </summary>
    Private lastcol As Integer

    ''' <summary>
    ''' Must be called after every task has been added, because it adds the overall total, draws
    ''' borders down to the row above currentrow and closes the progress window. The first pass
    ''' draws one outline per column from startrow to the last printed row, with columns 2 and 3
    ''' (WBS and reporting field) boxed together.
    ''' </summary>
    Public Sub finish()
        Dim destrange As Excel.Range
        destrange = destreport.Range(destreport.Cells(startrow, 1), destreport.Cells(currentrow - 1, 1))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 2), destreport.Cells(currentrow - 1, 3))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 4), destreport.Cells(currentrow - 1, 4))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 5), destreport.Cells(currentrow - 1, 5))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 6), destreport.Cells(currentrow - 1, 6))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 7), destreport.Cells(currentrow - 1, 7))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 8), destreport.Cells(currentrow - 1, 8))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 9), destreport.Cells(currentrow - 1, 9))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 10), destreport.Cells(currentrow - 1, 10))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 11), destreport.Cells(currentrow - 1, 11))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 12), destreport.Cells(currentrow - 1, 12))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 13), destreport.Cells(currentrow - 1, 13))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 14), destreport.Cells(currentrow - 1, 14))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 15), destreport.Cells(currentrow - 1, 15))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 16), destreport.Cells(currentrow - 1, 16))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 17), destreport.Cells(currentrow - 1, 17))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 18), destreport.Cells(currentrow - 1, 18))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 19), destreport.Cells(currentrow - 1, 19))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 20), destreport.Cells(currentrow - 1, 20))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(startrow, 21), destreport.Cells(currentrow - 1, 21))
        bordercells(destrange, 2)

        ' The Calculation itself is passed as a task so its figures form the Total row. It goes
        ' through the same threshold filter as any task, so when every total variance is within
        ' limits no Total row is written and the borders below fall on the previous row.
        addTask(calc)

        ' Outline each cell of the last printed row separately, which sets that row apart from the
        ' column boxes drawn above.
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow - 1, 1))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 2), destreport.Cells(currentrow - 1, 3))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 4), destreport.Cells(currentrow - 1, 4))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 5), destreport.Cells(currentrow - 1, 5))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 6), destreport.Cells(currentrow - 1, 6))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 7), destreport.Cells(currentrow - 1, 7))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 8), destreport.Cells(currentrow - 1, 8))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 9), destreport.Cells(currentrow - 1, 9))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 10), destreport.Cells(currentrow - 1, 10))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 11), destreport.Cells(currentrow - 1, 11))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 12), destreport.Cells(currentrow - 1, 12))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 13), destreport.Cells(currentrow - 1, 13))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 14), destreport.Cells(currentrow - 1, 14))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 15), destreport.Cells(currentrow - 1, 15))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 16), destreport.Cells(currentrow - 1, 16))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 17), destreport.Cells(currentrow - 1, 17))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 18), destreport.Cells(currentrow - 1, 18))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 19), destreport.Cells(currentrow - 1, 19))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 20), destreport.Cells(currentrow - 1, 20))
        bordercells(destrange, 2)
        destrange = destreport.Range(destreport.Cells(currentrow - 1, 21), destreport.Cells(currentrow - 1, 21))
        bordercells(destrange, 2)
        ' Leave one blank row after the table before the evaluation headings.
        currentrow = currentrow + 1
        destreport.Cells(currentrow, 1).Value = "EVALUATION"
        currentrow = currentrow + 1
        destreport.Cells(currentrow, 1).Value = "SECTION 1 - TOTAL CONTRACT"
        currentrow = currentrow + 1
        ' Each text box covers five rows by lastcol columns; for example at row 40 it spans rows
        ' 40 to 44 and columns 1 to 21. The cursor then skips those five rows, because the shape
        ' floats over the cells instead of filling them.
        AddTextBox(currentrow, 1, 5, lastcol)
        currentrow = currentrow + 5
        destreport.Cells(currentrow, 1).Value = "SECTION 2 - COST AND SCHEDULE VARIANCES"
        currentrow = currentrow + 1
        AddTextBox(currentrow, 1, 5, lastcol)
        currentrow = currentrow + 5
        destreport.Cells(currentrow, 1).Value = "SECTION 3 - OTHER ANALYSIS"
        currentrow = currentrow + 1
        AddTextBox(currentrow, 1, 5, lastcol)
        currentrow = currentrow + 5
        destreport.Cells(currentrow, 1).Value = "SECTION 4 - OVER TARGET BASELINE"
        currentrow = currentrow + 1
        AddTextBox(currentrow, 1, 5, lastcol)
        currentrow = currentrow + 5
        ' Force the bar to full, since filtered tasks never call PerformStep and the bar would
        ' otherwise stop short.
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
        ' Page headers use the calculation's project name; AutoFit runs afterwards so that column
        ' widths take in everything already written.
        addPageHeaders(destreport.PageSetup, calc.projectname(), True, destreport)
        destreport.Columns.AutoFit()
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

    ''' <summary>
    ''' Writes the label cells of a row at currentrow without moving the cursor; addTask advances it
    ''' after the values. A Calculation object stands for the whole project, so it gets the label
    ''' "Total" and no WBS or reporting field.
    ''' </summary>
    Private Sub createTaskLine(ByRef currenttask As PeriodDataBase)
        If TypeOf currenttask Is Calculation Then
            destreport.Cells(currentrow, 1).Value = "Total"
            formatCells(destreport.Cells(currentrow, 1), 32)
        Else
            destreport.Cells(currentrow, 1).Value = currenttask.task_Renamed
            formatCells(destreport.Cells(currentrow, 1), 32)
            destreport.Cells(currentrow, 2).Value = currenttask.WBS
            formatCells(destreport.Cells(currentrow, 2), 32)
            destreport.Cells(currentrow, 3).Value = currenttask.ReportingField
            formatCells(destreport.Cells(currentrow, 3), 32)
        End If
    End Sub

    ''' <summary>
    ''' Computes five cost percentages for the report period and prints nothing when all of them lie
    ''' strictly inside the option thresholds. For example, with SV limits -10 and 10 and CV limits
    ''' -5 and 5, a task with SV% 3, period SV% -2, CV% 1, period CV% 4 and VAC% 0 is skipped. A
    ''' task with VAC% exactly 5 is printed, because the comparisons are strict.
    ''' </summary>
    Public Sub addTask(ByVal currenttask As PeriodDataBase)

        Dim CVPercentCost As Double
        Dim SVPercentCost As Double

        Dim CVPercentCostrp As Double
        Dim SVPercentCostrp As Double

        Dim VACpercentCost As Double

        SVPercentCost = currenttask.SVPercentVal(reportPeriod, valueType.typeCost, True)
        SVPercentCostrp = currenttask.SVPercentRpVal(reportPeriod, valueType.typeCost, True)
        CVPercentCost = currenttask.CVPercentVal(reportPeriod, valueType.typeCost, True)
        CVPercentCostrp = currenttask.CVPercentRpVal(reportPeriod, valueType.typeCost, True)
        ' VAC% is tested against the CV thresholds below; these options have no separate VAC
        ' limits.
        VACpercentCost = currenttask.VACpercent(reportPeriod, valueType.typeCost)

        If SVPercentCost > myopts.SVlowThreshold And SVPercentCost < myopts.SVhighThreshold And _
            SVPercentCostrp > myopts.SVlowThreshold And SVPercentCostrp < myopts.SVhighThreshold And _
                CVPercentCost > myopts.CVlowThreshold And CVPercentCost < myopts.CVhighThreshold And _
                    CVPercentCostrp > myopts.CVlowThreshold And CVPercentCostrp < myopts.CVhighThreshold And _
                        VACpercentCost > myopts.CVlowThreshold And VACpercentCost < myopts.CVhighThreshold Then
            Exit Sub
        End If
        ' Values are written left to right from column 4, and their order must match the heading
        ' order in Initialise: seven report-period values, seven cumulative values, then BAC, EAC,
        ' VAC and VAC%.
        createTaskLine(currenttask)
        column = CAcol + 1
        ' Report-period group, columns 4 to 10; each Print call receives the target cell and the
        ' report period as both bounds.
        currenttask.PrintPVrp(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintEVrp(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintACrp(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintSVRP(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintCVrp(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintSVPercentRP(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintCVPercentRP(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        ' Group under the CUMULATIVE TO REPORT PERIOD heading, columns 11 to 17.
        currenttask.PrintPV(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintEV(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintAC(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintSV(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintCV(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintSVPercent(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintCVPercent(valueType.typeCost, True, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        ' Group under the AT COMPLETION heading, columns 18 to 21.
        currenttask.PrintBAC(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintEAC(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintVAC(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        currenttask.PrintVACpercent(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column = column + 1
        ' The progress bar and the row cursor move only for rows that were printed.
        progressForm.ProgressBar1.PerformStep()
        currentrow = currentrow + 1
    End Sub

    ''' <summary>
    ''' Prepares the sheet and all shared state and always returns True. The options, the
    ''' calculation and a new worksheet named CPR5 are stored for the later addTask and finish
    ''' calls.
    ''' </summary>
    Public Function Initialise(ByVal opts As DoD5Options, ByRef destbook As Excel.Workbook, ByRef currentCalculation As Calculation) As Boolean
        Dim headerrow As Integer
        myopts = opts
        ByCA = myopts.byCA
        destreport = addWorksheet(destbook, "CPR5")
        ' When hasSharepoint is set, the sheet is also registered as a server-viewable item of the
        ' workbook.
        If hasSharepoint Then destbook.ServerViewableItems.Add(destreport)
        calc = currentCalculation
        lastperiod = calc.lastperiod
        'set up the filter values
        CAColl = calc.GetCACollection
        'set up and display the progress information
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(heading)
        progressForm.Show()
        'initialise progress bar to number of entries to process
        progressForm.ProgressBar1.Maximum = calc.calculatedTasks + 1
        progressForm.ProgressBar1.Step = 1

        'is the last period valid
        reportPeriod = calc.realStatusPeriod
        ' Any status period below -1 is raised to -1, so -3 becomes -1; larger values pass through
        ' unchanged.
        If reportPeriod < -1 Then
            reportPeriod = -1
        End If
        detailrows = currentCalculation.calculatedTasks - headerrow
        destreport.Cells(1, 1).Value = "CONTRACT PERFORMANCE REPORT - PROBLEM ANALYSIS  - FORMAT 5"
        ' The title row is merged and bordered across all 21 columns of the table.
        mergeCells(destreport.Range(destreport.Cells(1, 1), destreport.Cells(1, 21)))
        bordercells(destreport.Range(destreport.Cells(1, 1), destreport.Cells(1, 21)), 2)
        destreport.Cells(1, 1).HorizontalAlignment = Excel.Constants.xlCenter

        destreport.Cells(2, 1).Value = "CONTRACTOR:"
        destreport.Cells(2, 2).Value = opts.common.Contractor
        mergeCells(destreport.Range(destreport.Cells(2, 2), destreport.Cells(2, 6)))
        destreport.Cells(3, 1).Value = "Location:"
        destreport.Cells(3, 2).Value = opts.common.Location
        mergeCells(destreport.Range(destreport.Cells(3, 2), destreport.Cells(3, 6)))
        bordercells(destreport.Range(destreport.Cells(2, 1), destreport.Cells(3, 6)), 2)

        ' IIf returns Object, hence the ToString before concatenation; the phase that matches the
        ' options gets an "X" inside its brackets and the other gets a space.
        destreport.Cells(4, 1).Value = "DEVELOPMENT [" + IIf(opts.common.phase = DoDProjectPhase.Development, "X", " ").ToString + "]"
        destreport.Cells(4, 2).Value = "PRODUCTION [" + IIf(opts.common.phase = DoDProjectPhase.Production, "X", " ").ToString + "]"
        mergeCells(destreport.Range(destreport.Cells(4, 2), destreport.Cells(4, 6)))
        destreport.Cells(4, 1).HorizontalAlignment = Excel.Constants.xlCenter
        destreport.Cells(4, 2).HorizontalAlignment = Excel.Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(4, 1), destreport.Cells(4, 6)), 2)
        destreport.Cells(2, 7).Value = "CONTRACT TYPE/NUMBER"
        destreport.Cells(3, 7).Value = opts.common.contractNumber
        mergeCells(destreport.Range(destreport.Cells(2, 7), destreport.Cells(2, 10)))
        mergeCells(destreport.Range(destreport.Cells(3, 7), destreport.Cells(4, 10)))
        destreport.Cells(2, 7).HorizontalAlignment = Excel.Constants.xlCenter
        destreport.Cells(3, 7).HorizontalAlignment = Excel.Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(2, 7), destreport.Cells(4, 10)), 2)

        destreport.Cells(2, 11).Value = "PROGRAM NAME/NUMBER"
        destreport.Cells(3, 11).Value = opts.common.programNumber
        mergeCells(destreport.Range(destreport.Cells(2, 11), destreport.Cells(2, 13)))
        mergeCells(destreport.Range(destreport.Cells(3, 11), destreport.Cells(4, 13)))
        destreport.Cells(2, 11).HorizontalAlignment = Excel.Constants.xlCenter
        destreport.Cells(3, 11).HorizontalAlignment = Excel.Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(2, 11), destreport.Cells(4, 13)), 2)

        destreport.Cells(2, 14).Value = "SIGNATURE"
        destreport.Cells(3, 14).Value = "TITLE"
        destreport.Cells(4, 14).Value = "DATE"
        mergeCells(destreport.Range(destreport.Cells(2, 14), destreport.Cells(2, 19)))
        mergeCells(destreport.Range(destreport.Cells(3, 14), destreport.Cells(3, 19)))
        mergeCells(destreport.Range(destreport.Cells(4, 14), destreport.Cells(4, 19)))
        bordercells(destreport.Range(destreport.Cells(2, 14), destreport.Cells(4, 19)), 2)

        destreport.Cells(2, 20).Value = "REPORT PERIOD"
        ' Row 3 shows the first day of the period containing the status date followed by "to", and
        ' row 4 shows the status date, giving a from/to range.
        destreport.Cells(3, 20).Value = FormatDate(calc.CalculationType.getFirstPeriodDay(calc.statusdate)) & " to"
        destreport.Cells(4, 20).Value = calc.statusdate
        formatdaterange(destreport.Cells(4, 20))
        mergeCells(destreport.Range(destreport.Cells(2, 20), destreport.Cells(2, 21)))
        mergeCells(destreport.Range(destreport.Cells(3, 20), destreport.Cells(3, 21)))
        mergeCells(destreport.Range(destreport.Cells(4, 20), destreport.Cells(4, 21)))
        destreport.Cells(2, 20).HorizontalAlignment = Excel.Constants.xlCenter
        destreport.Cells(3, 20).HorizontalAlignment = Excel.Constants.xlCenter
        destreport.Cells(4, 20).HorizontalAlignment = Excel.Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(2, 20), destreport.Cells(4, 21)), 2)

        ' Applies formatCells to the whole top block, rows 1 to 4 and columns 1 to 21.
        formatCells(destreport.Range(destreport.Cells(1, 1), destreport.Cells(4, 21)), 1)
        column = 1
        ' ITEM spans heading rows 5 to 7 in column 1, and the code row below it holds "(1)".
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart, column), destreport.Cells(DataHeadingStart + 2, column)), "ITEM")
        ' The leading apostrophe makes Excel store "(1)" as text; without it, Excel reads a
        ' bracketed number as negative and shows -1.
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(1)")

        column = column + 1
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart, column), destreport.Cells(DataHeadingStart + 2, column)), "WBS")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(1a)")

        column = column + 1
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart, column), destreport.Cells(DataHeadingStart + 2, column)), calc.CAtext)
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(1b)")
        ' The WBS and reporting-field headings are boxed together, matching the shared column 2 to
        ' 3 border that finish draws.
        bordercells(destreport.Range(destreport.Cells(DataHeadingStart, column - 1), destreport.Cells(DataHeadingStart + 2, column)), 2)
        bordercells(destreport.Range(destreport.Cells(DataHeadingStart + 3, column - 1), destreport.Cells(DataHeadingStart + 3, column)), 2)

        column = column + 1
        columnStartsec1 = column
        ' Value headings such as PV span rows 6 and 7; the variance headings that follow use row 7
        ' only, because row 6 above them carries the VARIANCE caption.
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, column), destreport.Cells(DataHeadingStart + 2, column)), "PV")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(2)")

        column = column + 1
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, column), destreport.Cells(DataHeadingStart + 2, column)), "EV")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(3)")

        column = column + 1
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, column), destreport.Cells(DataHeadingStart + 2, column)), "AC")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(4)")

        column = column + 1
        ' columnStartsec2 first marks the first variance column (SV, column 7) so that the
        ' VARIANCE caption spans columns 7 to 10. It is reassigned below to the cumulative group
        ' start, column 11.
        columnStartsec2 = column
        SetupRange(destreport.Cells(DataHeadingStart + 2, column), "SV")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(5)")

        column = column + 1
        SetupRange(destreport.Cells(DataHeadingStart + 2, column), "CV")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(6)")
        column = column + 1
        SetupRange(destreport.Cells(DataHeadingStart + 2, column), "SV%")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(5a)")
        column = column + 1
        SetupRange(destreport.Cells(DataHeadingStart + 2, column), "CV%")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(6a)")

        columnEndsec1 = column

        ' Group title over columns 4 to 10 in row 5.
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart, columnStartsec1), destreport.Cells(DataHeadingStart, columnEndsec1)), "REPORT PERIOD")
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, columnStartsec2), destreport.Cells(DataHeadingStart + 1, columnEndsec1)), "VARIANCE")
        column = column + 1

        columnStartsec2 = column
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, column), destreport.Cells(DataHeadingStart + 2, column)), "PV")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(7)")

        column = column + 1
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, column), destreport.Cells(DataHeadingStart + 2, column)), "EV")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(8)")

        column = column + 1
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, column), destreport.Cells(DataHeadingStart + 2, column)), "AC")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(9)")


        column = column + 1
        ' Same reuse: columnStartsec3 first marks the cumulative SV column (14) for the VARIANCE
        ' caption over columns 14 to 17. It then becomes the start of the at-completion group at
        ' column 18.
        columnStartsec3 = column
        SetupRange(destreport.Cells(DataHeadingStart + 2, column), "SV")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(10)")
        column = column + 1
        SetupRange(destreport.Cells(DataHeadingStart + 2, column), "CV")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(11)")
        column = column + 1
        SetupRange(destreport.Cells(DataHeadingStart + 2, column), "SV%")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(10a)")
        column = column + 1
        SetupRange(destreport.Cells(DataHeadingStart + 2, column), "CV%")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(11a)")
        columnEndsec2 = column
        ' Group title over columns 11 to 17 in row 5.
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart, columnStartsec2), destreport.Cells(DataHeadingStart, columnEndsec2)), "CUMULATIVE TO REPORT PERIOD")
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, columnStartsec3), destreport.Cells(DataHeadingStart + 1, columnEndsec2)), "VARIANCE")

        column = column + 1
        columnStartsec3 = column
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, column), destreport.Cells(DataHeadingStart + 2, column)), "BAC")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(12)")

        column = column + 1
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, column), destreport.Cells(DataHeadingStart + 2, column)), "EAC")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(13)")

        column = column + 1
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, column), destreport.Cells(DataHeadingStart + 2, column)), "VAC")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(14)")

        column = column + 1
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart + 1, column), destreport.Cells(DataHeadingStart + 2, column)), "VAC%")
        SetupRange(destreport.Cells(DataHeadingStart + 3, column), "'(14a)")
        columnEndsec3 = column

        ' AT COMPLETION spans columns 18 to 21 in row 5.
        SetupRange(destreport.Range(destreport.Cells(DataHeadingStart, columnStartsec3), destreport.Cells(DataHeadingStart, columnEndsec3)), "AT COMPLETION")

        ' Detail rows start at row 9, and lastcol keeps the final value column, 21.
        startrow = DataStart
        currentrow = startrow
        lastcol = column
        ' The split and the repeated heading rows both use row 8, the last heading row, so rows 1
        ' to 8 form the heading block.
        splitWindow(destreport, currentrow - 1, 0)
        RepeatHeadingRows(destreport, 1, currentrow - 1)
        Return True
    End Function

    ''' <summary>
    ''' Bolds, merges, bottom-aligns, centres horizontally and borders the given range, then writes
    ''' the text. Every heading cell in Initialise goes through here, so they share one look.
    ''' </summary>
    Private Sub SetupRange(ByVal destRange As Excel.Range, ByVal text As String)
        destRange.Font.Bold = True
        mergeCells(destRange)
        destRange.VerticalAlignment = Excel.Constants.xlBottom
        destRange.HorizontalAlignment = Excel.Constants.xlCenter
        bordercells(destRange, 2)
        destRange.Value = text
    End Sub

    ''' <summary>
    ''' Places a textbox shape exactly over a block of height rows and width columns whose top-left
    ''' cell is at Row, Col. It takes the block's point position and size, converted to Single, from
    ''' the Excel range. The box's outline is hidden, so only the cells beneath show any borders.
    ''' </summary>
    Private Sub AddTextBox(ByVal Row As Integer, ByVal Col As Integer, ByVal height As Integer, ByVal width As Integer)
        Dim xlSheetRange As Excel.Range
        Dim tbox As Microsoft.Office.Interop.Excel.Shape
        xlSheetRange = destreport.Range(destreport.Cells(Row, Col), destreport.Cells(Row + height - 1, Col + width - 1))
        tbox = destreport.Shapes.AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _
            CSng(xlSheetRange.Left), _
            CSng(xlSheetRange.Top), _
            CSng(xlSheetRange.Width), _
            CSng(xlSheetRange.Height))
        tbox.Line.Visible = Microsoft.Office.Core.MsoTriState.msoFalse
    End Sub

End Class
