' Builds one Excel worksheet that sets each task's planned and earned values beside its dates, and
' forecasts an independent finish date with a coloured variance and a traffic light. Callers must
' run Initialise first. It picks the cost, work or quantity measure, creates the sheet, writes the
' legend and heading row and opens a progress window. Then addtask runs once per task, filling the
' next row and stepping the progress bar. Then finish freezes and repeats the heading row and
' closes the window; the current row and measure code are shared across these calls.
Imports Microsoft.Office.Interop.Excel

Friend Class ScheduleVarianceReport2
    Private progressForm As frmProgress
    Public bytask As Boolean
    Public byCA As Boolean
    Public byProject As Boolean
    Public ReportType As String
    Public destreport As Microsoft.Office.Interop.Excel.Worksheet 'spveReport Sheet
    Private lastrow As Integer
    Public heading As String
    Private cwq As String
    Private currentrow As Integer
    Private lastperiod As Integer
    Private inputForm As frmCrossTab
    Private calc As Calculation

    Enum SVreportType
        Task
        CA
        Project
    End Enum
    ''' <summary>
    ''' Column numbers on the sheet, starting at 1 for Project; Status is column 17, the last one
    ''' made bold in addHeadings, and IEACfinishVar is 16, which also holds the legend icons.
    ''' </summary>
    Private Enum reportColumns
        Project = 1
        WBS
        CA
        Description
        PV
        EV
        SPI
        Duration
        AcutalDuration
        RemainingDuration
        ETCduration
        IEACduration
        ES
        EF
        IEACfinish
        IEACfinishVar
        Status

    End Enum
    Public Sub Initialise(ByRef inpForm As frmCrossTab, ByRef currentCalculation As Calculation, _
ByVal destWB As Microsoft.Office.Interop.Excel.Workbook, ByVal myType As SVreportType, ByVal CostWrkQty As String)
        Dim sheetName As String = ""
        inputForm = inpForm
        calc = currentCalculation
        heading = "Schedule EAC Report"
        lastperiod = calc.lastperiod
        ' The report type only adds a suffix to the heading and sheet name and sets one of the
        ' by-flags; a value outside the three keeps the plain heading and adds no sheet suffix.
        If myType = SVreportType.CA Then
            heading = heading & " By " & calc.CAtext
            sheetName = " - By " & calc.CAshortText
            byCA = True

        ElseIf myType = SVreportType.Task Then
            heading = heading & " By Task"
            sheetName = " - By Task"
            bytask = True
        ElseIf myType = SVreportType.Project Then
            heading = heading & " By Project"
            sheetName = " - By Project"
            byProject = True
        End If
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(heading)
        progressForm.Show()
        ' One step per calculated task plus one; finish sets the bar to its maximum regardless of
        ' how many steps were taken.
        progressForm.ProgressBar1.Maximum = calc.calculatedTasks + 1
        progressForm.ProgressBar1.Step = 1
        cwq = CostWrkQty
        Dim cwqtext As String
            ' The measure code must be C, W or Q; anything else throws before any sheet is added,
            ' and addtask later uses the same code to pick the value type.
            If cwq = "C" Then
            cwqtext = "Cost"
        ElseIf cwq = "W" Then
            cwqtext = "Wrk"
        ElseIf cwq = "Q" Then
            cwqtext = "Qty"
        Else
            Throw New ApplicationException("Invalid choice of cost, work or Quantity")
        End If

            destreport = addWorksheet(destWB, "SEAC-" & cwqtext & sheetName)
        ' When SharePoint is available the new sheet is also marked as viewable on the server.
        If hasSharepoint Then
            destWB.ServerViewableItems.Add(Me.destreport)
        End If
            currentrow = 2
        destreport.Cells(2, 16).Value = "Legend"
        destreport.Cells(2, 16).Font.Bold = True

        ' Legend rows 3 to 5: the icons go in column 16 with their meanings beside them in the
        ' Status column.
        AddTrafficLight(1, destreport.Cells(3, 16))
        AddTrafficLight(0, destreport.Cells(4, 16))
        AddTrafficLight(-1, destreport.Cells(5, 16))
        destreport.Cells(3, reportColumns.Status).Value = "Early"
        destreport.Cells(4, reportColumns.Status).Value = "On Time"
        destreport.Cells(5, reportColumns.Status).Value = "Late"
        ' Headings sit on row 8 and task rows start at 9; finish freezes and repeats row 8, so
        ' these must change together.
        currentrow = 8
        addHeadings(currentrow)
        currentrow += 1

    End Sub


    Private Sub addHeadings(ByVal row As Integer)
        destreport.Cells(row, reportColumns.Project).Value = "Project"
        destreport.Cells(row, reportColumns.WBS).Value = "WBS"
        destreport.Cells(row, reportColumns.CA).Value = calc.CAtext
        With destreport.Cells(row, reportColumns.Description)
            .value = "Task Description"
        End With
        destreport.Cells(row, reportColumns.PV).Value = "PV"
        destreport.Cells(row, reportColumns.EV).Value = "EV"
        destreport.Cells(row, reportColumns.SPI).Value = "SPI"
        destreport.Cells(row, reportColumns.Duration).Value = "Duration"
        destreport.Cells(row, reportColumns.AcutalDuration).Value = "Actual Dur"
        destreport.Cells(row, reportColumns.RemainingDuration).Value = "Remaining Dur"
        destreport.Cells(row, reportColumns.ETCduration).Value = "ETC Dur"
        destreport.Cells(row, reportColumns.IEACduration).Value = "IEAC Dur"
        destreport.Cells(row, reportColumns.ES).Value = "ES"
        destreport.Cells(row, reportColumns.EF).Value = "EF"
        destreport.Cells(row, reportColumns.IEACfinish).Value = "IEAC Finish"
        destreport.Cells(row, reportColumns.IEACfinishVar).Value = "IEAC Finish Var"
        destreport.Cells(row, reportColumns.Status).Value = "Status"

        destreport.Range(destreport.Cells(row, 1), destreport.Cells(row, 17)).Font.Bold = True
    End Sub

    Public Sub addtask(ByVal myTask As PeriodDataBase)
        destreport.Cells(currentrow, reportColumns.Project).Value = calc.projectname()
        destreport.Cells(currentrow, reportColumns.WBS).Value = myTask.WBS
        formatCells(destreport.Cells(currentrow, reportColumns.WBS), FontFormatEnum.normal)
        destreport.Cells(currentrow, reportColumns.CA).Value = myTask.ReportingField
        formatCells(destreport.Cells(currentrow, reportColumns.CA), FontFormatEnum.normal)
        destreport.Cells(currentrow, reportColumns.Description).Value = myTask.task_Renamed
        formatCells(destreport.Cells(currentrow, reportColumns.Description), FontFormatEnum.normal)
        If cwq = "C" Then
            myTask.PrintPV(valueType.typeCost, calc.statusPeriod(), calc.statusPeriod(), destreport.Cells(currentrow, reportColumns.PV))
            myTask.PrintEV(valueType.typeCost, True, calc.statusPeriod(), calc.statusPeriod(), destreport.Cells(currentrow, reportColumns.EV))
            myTask.PrintSPI(valueType.typeCost, True, calc.statusPeriod(), calc.statusPeriod(), destreport.Cells(currentrow, reportColumns.SPI))
        ElseIf cwq = "W" Then
            myTask.PrintPV(valueType.typeWork, calc.statusPeriod(), calc.statusPeriod(), destreport.Cells(currentrow, reportColumns.PV))
            myTask.PrintEV(valueType.typeWork, True, calc.statusPeriod(), calc.statusPeriod(), destreport.Cells(currentrow, reportColumns.EV))
            myTask.PrintSPI(valueType.typeWork, True, calc.statusPeriod(), calc.statusPeriod(), destreport.Cells(currentrow, reportColumns.SPI))
        ElseIf cwq = "Q" Then
            myTask.PrintPV(valueType.typeQty, calc.statusPeriod(), calc.statusPeriod(), destreport.Cells(currentrow, reportColumns.PV))
            myTask.PrintEV(valueType.typeQty, True, calc.statusPeriod(), calc.statusPeriod(), destreport.Cells(currentrow, reportColumns.EV))
            myTask.PrintSPI(valueType.typeQty, True, calc.statusPeriod(), calc.statusPeriod(), destreport.Cells(currentrow, reportColumns.SPI))
        End If
        ' Duration counts both end days, so a task starting and ending on the same day gets 1.
        destreport.Cells(currentrow, reportColumns.Duration).Value = DateDiff(DateInterval.Day, myTask.StartDate(), myTask.EndDate) + 1
        ' Days from start up to and including the status date, clamped to the range 0 to Duration.
        ' Example: start on day 1, end on day 10, status on day 4 gives Duration 10 and actual 4;
        ' a status date before the start gives 0, one after the end gives 10.
        Dim actualDuration As Integer = DateDiff(DateInterval.Day, myTask.StartDate(), calc.statusdate()) + 1
        If actualDuration < 0 Then actualDuration = 0
        If actualDuration > destreport.Cells(currentrow, reportColumns.Duration).Value Then
            actualDuration = destreport.Cells(currentrow, reportColumns.Duration).Value
        End If
        destreport.Cells(currentrow, reportColumns.AcutalDuration).Value = actualDuration
        ' Nothing remains once the status date is on or after the end date. If it is before
        ' the start date, the whole duration remains.
        If DateDiff(DateInterval.Day, calc.statusdate(), myTask.EndDate()) <= 0 Then
            destreport.Cells(currentrow, reportColumns.RemainingDuration).Value = 0
        ElseIf DateDiff(DateInterval.Day, myTask.StartDate(), calc.statusdate()) < 0 Then
            destreport.Cells(currentrow, reportColumns.RemainingDuration).Value = destreport.Cells(currentrow, reportColumns.Duration).Value
        Else
            destreport.Cells(currentrow, reportColumns.RemainingDuration).Value = destreport.Cells(currentrow, reportColumns.Duration).Value - destreport.Cells(currentrow, reportColumns.AcutalDuration).Value
        End If
        ' ETC stretches the remaining days by the schedule performance read back from the SPI cell
        ' written above: with 6 days left and SPI 0.5 it is 12, while an SPI above 1 shrinks it.
        destreport.Cells(currentrow, reportColumns.ETCduration).Value = destreport.Cells(currentrow, reportColumns.RemainingDuration).Value / destreport.Cells(currentrow, reportColumns.SPI).Value
        formatIndexRange(destreport.Cells(currentrow, reportColumns.ETCduration))
        ' Independent duration is actual plus ETC less one, the one offsetting the inclusive day
        ' already counted in actual: 4 - 1 + 12 = 15.
        destreport.Cells(currentrow, reportColumns.IEACduration).Value = destreport.Cells(currentrow, reportColumns.AcutalDuration).Value - 1 + destreport.Cells(currentrow, reportColumns.ETCduration).Value
        formatIndexRange(destreport.Cells(currentrow, reportColumns.IEACduration))
        destreport.Cells(currentrow, reportColumns.ES).Value = myTask.StartDate()
        formatdaterange(destreport.Cells(currentrow, reportColumns.ES))
        destreport.Cells(currentrow, reportColumns.EF).Value = myTask.EndDate()
        formatdaterange(destreport.Cells(currentrow, reportColumns.EF))
        ' Forecast finish is the start moved on by that duration, so in the example a start on day
        ' 1 gives day 16.
        destreport.Cells(currentrow, reportColumns.IEACfinish).Value = DateAdd(DateInterval.Day, destreport.Cells(currentrow, reportColumns.IEACduration).Value, myTask.StartDate())
        formatdaterange(destreport.Cells(currentrow, reportColumns.IEACfinish))
        ' Variance is the days from forecast finish to planned finish: day 16 against day 10 gives
        ' -6, shown red; zero is green, and a positive value, a forecast before the planned end,
        ' is blue.
        destreport.Cells(currentrow, reportColumns.IEACfinishVar).Value = DateDiff(DateInterval.Day, destreport.Cells(currentrow, reportColumns.IEACfinish).Value, myTask.EndDate())
        If destreport.Cells(currentrow, reportColumns.IEACfinishVar).Value = 0 Then
            destreport.Cells(currentrow, reportColumns.IEACfinishVar).Font.Color = QBColor(2) 'green
        ElseIf destreport.Cells(currentrow, reportColumns.IEACfinishVar).Value < 0 Then
            destreport.Cells(currentrow, reportColumns.IEACfinishVar).Font.Color = QBColor(4) 'Red
        Else
            destreport.Cells(currentrow, reportColumns.IEACfinishVar).Font.Color = QBColor(1) 'blue for time

        End If
        ' The status light gets the same day difference as the variance column, on the scale used
        ' by the legend rows written in Initialise.
        AddTrafficLight(DateDiff(DateInterval.Day, destreport.Cells(currentrow, reportColumns.IEACfinish).Value, myTask.EndDate()), destreport.Cells(currentrow, reportColumns.Status))
        progressForm.ProgressBar1.PerformStep()
        ' Advance so the next addtask call writes the following row.
        currentrow += 1
    End Sub
    ''' <summary>
    ''' Closes out the sheet after the last task: the progress bar is filled, the window is split
    ''' below row 8, page headers carry the project name and row 8 repeats on printed pages before
    ''' the progress window is closed.
    ''' </summary>
    Public Sub finish(ByRef calculateddata As Calculation)
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum

        splitWindow(destreport, 8, 0)
        addPageHeaders(destreport.PageSetup, calculateddata.projectname(), True, destreport)
        RepeatHeadingRows(destreport, 8, 8)

        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

End Class
