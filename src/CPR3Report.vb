' Builds a baseline-format contract performance report on a new Excel sheet named CPR3, in three
' stages that must run in order. Initialise first checks the project's history sheets for the
' current status date and, after confirmation, clears the matching one. It then loads an optional
' earlier history, sets the shared period window (startperiod, endperiod, reportperiod) and draws
' the title block and column headings, returning False to abort. addTask is called once per task,
' writing one row from row 13 down and widening the shared baseline and finish dates. finish
' writes the start-of-period row 12 from the earlier history and the footer rows from the current
' one, replaces the xxxx cells in rows 6 and 8, and closes the progress window. Columns 6 to 11
' hold single periods, 12 to 15 hold sums of GroupingCount periods, then come to-complete,
' undistributed budget and total budget.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Windows.Forms
Friend Class CPR3Report
    Const CACol = 3
    Const DateStartCol = 6
    ''' <summary>
    ''' MergedDateStartCol is 12 and serves both as the first grouped-period column and, in finish,
    ''' as the row number of the start-of-period row, which sits between heading row 11 and the
    ''' first task row.
    ''' </summary>
    Const MergedDateStartCol = 12
    Const ToCompleteCol = 16
    Const UndistiributedBudgetCol = 17
    Const TotalBudget = 18
    ''' <summary>
    ''' First task row; row 12 is kept free for the start-of-period line that finish writes.
    ''' </summary>
    Const StartRow = 13
    Private progressForm As frmProgress
    Public destsheet As Excel.Worksheet
    Dim calc As Calculation
    Public byCA As Boolean = False
    Dim Options As Dod3Options
    ''' <summary>
    ''' previoustasks holds the history read from the chosen sheet, or becomes the same object as
    ''' currenttasks inside finish when it carries no project info; currenttasks collects this run's
    ''' data.
    ''' </summary>
    Dim currenttasks, previoustasks As DoD3History
    ''' <summary>
    ''' Period indices shared by all three stages: Initialise sets them, and it may raise endperiod
    ''' while drawing headings, so addTask and finish see that raised value.
    ''' </summary>
    Dim reportperiod As Integer
    Dim startperiod As Integer
    Dim endperiod As Integer
    ''' <summary>
    ''' Earliest baseline start, latest baseline end and latest end date across all tasks, seeded by
    ''' the first addTask call; datesInitialised records that seeding.
    ''' </summary>
    Dim baselineStart, baselineEnd, EarlyFinish As Date
    Dim datesInitialised As Boolean
    ''' <summary>
    ''' Next sheet row to write; addTask advances it, so by the time finish runs it is the first
    ''' footer row.
    ''' </summary>
    Dim currentrow As Integer

    ''' <summary>
    ''' Must run after Initialise and every addTask call: it reads the current history, writes the
    ''' start-of-period row 12 and the seven footer rows starting at currentrow, then replaces the
    ''' title block cells that Initialise left as xxxx.
    ''' </summary>
    Public Sub finish()
        Dim costofperiod, total As Double
        Dim currentcol As Integer
        Dim tasksCount() As Integer
        Dim i, j As Integer
        Dim LastCostCol As Integer = MergedDateStartCol
        Dim LastCol As Integer
        ' The current history is finished and read back before its ProjectInfo is used for the
        ' footer figures.
        currenttasks.Finish()
        currenttasks.readReport(calc)
        ' Without earlier project info the current history is used for both sides, so row 12 and
        ' the footer hold the same figures and every change formula yields zero.
        If previoustasks Is Nothing Or previoustasks.ProjectInfo Is Nothing Then
            previoustasks = currenttasks
        End If
        Dim previoustask As DoD3project = previoustasks.ProjectInfo
        Dim currenttask As DoD3project = currenttasks.ProjectInfo
        ' start with the periods before previous update
        If previoustask.statusdate <> currenttask.statusdate Then
            destsheet.Cells(3, 17).Value = FormatDate(DateAdd(DateInterval.Day, 1, previoustask.statusdate)) & " to"
        End If
        ' Same bound as in addTask: with startperiod 0 and GroupingCount 3 it is 0+5+12-1 = 16, so
        ' the TO COMPLETE cell is filled only when endperiod is at least 17, and then it reads
        ' PVtc(17).
        LastCol = startperiod + 5 + Options.GroupingCount * 4 - 1
        ' MergedDateStartCol is used here as the row number, 12.
        destsheet.Cells(MergedDateStartCol, 1).value = "PMB AT START OF REPORT PERIOD"
        bordercells(destsheet.Cells(MergedDateStartCol, 1))
        bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol, 2), destsheet.Cells(MergedDateStartCol, 3)))
        costofperiod = 0
        ' Column 4 takes the earlier history's PV at reportperiod - 1, while the footer takes the
        ' current PV at reportperiod.
        destsheet.Cells(MergedDateStartCol, 4).value = previoustask.PV(reportperiod - 1)
        formatcostrange(destsheet.Cells(MergedDateStartCol, 4))
        bordercells(destsheet.Cells(MergedDateStartCol, 4))
        destsheet.Cells(MergedDateStartCol, 5).value = previoustask.PVrp(reportperiod)
        formatcostrange(destsheet.Cells(MergedDateStartCol, 5))
        bordercells(destsheet.Cells(MergedDateStartCol, 5))
        currentcol = 6
        ' Up to six single-period values in columns 6 to 11, the same span the headings used.
        For i = startperiod To Math.Min(endperiod, startperiod + 5)
            destsheet.Cells(MergedDateStartCol, currentcol).value = previoustask.PVrp(i)
            formatcostrange(destsheet.Cells(MergedDateStartCol, currentcol))
            bordercells(destsheet.Cells(MergedDateStartCol, currentcol))
            currentcol += 1
        Next
        ' Empty columns up to 11 still get the cost format and borders, so the grid stays complete
        ' when fewer than six periods exist.
        Do While currentcol < 12
            formatcostrange(destsheet.Cells(MergedDateStartCol, currentcol))
            bordercells(destsheet.Cells(MergedDateStartCol, currentcol))
            currentcol += 1
        Loop
        If endperiod > startperiod + 5 Then
            ' Each grouped column sums GroupingCount periods ending at i; with startperiod 0 and
            ' GroupingCount 3 the first sums periods 8, 7 and 6, and after four columns the loop
            ' stops on reaching column 16.
            For i = startperiod + 5 + Options.GroupingCount To endperiod Step Options.GroupingCount
                costofperiod = 0
                For j = 0 To Options.GroupingCount - 1
                    costofperiod += previoustask.PVrp(i - j)
                Next
                destsheet.Cells(MergedDateStartCol, currentcol).value = costofperiod
                formatcostrange(destsheet.Cells(MergedDateStartCol, currentcol))
                bordercells(destsheet.Cells(MergedDateStartCol, currentcol))
                currentcol += 1
                If currentcol = ToCompleteCol Then
                    Exit For
                End If
            Next
        End If
        Do While currentcol < ToCompleteCol
            formatcostrange(destsheet.Cells(MergedDateStartCol, currentcol))
            bordercells(destsheet.Cells(MergedDateStartCol, currentcol))
            currentcol += 1
        Loop
        If LastCol < endperiod Then
            destsheet.Cells(MergedDateStartCol, ToCompleteCol).value = previoustask.PVtc(LastCol + 1)
        End If
        formatcostrange(destsheet.Cells(MergedDateStartCol, ToCompleteCol))
        bordercells(destsheet.Cells(MergedDateStartCol, ToCompleteCol))
        destsheet.Cells(MergedDateStartCol, UndistiributedBudgetCol).value = previoustask.undistributedBudget
        formatcostrange(destsheet.Cells(MergedDateStartCol, UndistiributedBudgetCol))
        bordercells(destsheet.Cells(MergedDateStartCol, UndistiributedBudgetCol))
        ' currentcol is 16 after the filler loop, so currentcol + 1 points at the undistributed
        ' column and the formula reads like =Q12+ followed by the earlier BAC as a literal number.
        destsheet.Cells(MergedDateStartCol, TotalBudget).formula = "=" & col2Str(currentcol + 1) & CStr(MergedDateStartCol) & "+" & CStr(previoustask.BAC)
        formatcostrange(destsheet.Cells(MergedDateStartCol, TotalBudget))
        bordercells(destsheet.Cells(MergedDateStartCol, TotalBudget))
        ' Bold covers rows 1 to 12 out to column 18, since currentcol + 2 is 18 here.
        destsheet.Range(destsheet.Cells(1, 1), destsheet.Cells(MergedDateStartCol, Math.Max(14, currentcol + 2))).Font.Bold = True

        '=====================================
        destsheet.Cells(currentrow, 1).value = "PMB AT END OF REPORT PERIOD"
        destsheet.Cells(currentrow + 1, 1).value = "NEGOTIATED CHANGES"
        destsheet.Cells(currentrow + 2, 1).value = "MANAGEMENT RESERVE"
        destsheet.Cells(currentrow + 3, 1).value = "OVERHEAD"
        destsheet.Cells(currentrow + 4, 1).value = "COST OF MONEY"
        destsheet.Cells(currentrow + 5, 1).value = "GENERAL ADMINISTRATIVE"
        destsheet.Cells(currentrow + 6, 1).value = "TOTAL BUDGET"
        ' Borders around the task rows, from row 13 down to the last task, one column at a time.
        bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol + 1, 1), destsheet.Cells(currentrow - 1, 1)))
        FooterBoxes(currentrow, 1, {True, True, True, True, True, True, True})

        bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol + 1, 2), destsheet.Cells(currentrow - 1, 3)))
        ' Columns 2 and 3 get grey footer cells on all seven rows.
        FooterBoxes(currentrow, 2, {False, False, False, False, False, False, False})
        FooterBoxes(currentrow, 3, {False, False, False, False, False, False, False})

        bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol + 1, 4), destsheet.Cells(currentrow - 1, 4)))
        ' PV at reportperiod from the current data, one period later than the start row's
        ' reportperiod - 1.
        destsheet.Cells(currentrow, 4).value = currenttask.PV(reportperiod)
        formatcostrange(destsheet.Cells(currentrow, 4))
        FooterBoxes(currentrow, 4, {True, False, False, False, False, False, False})
        bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol + 1, 5), destsheet.Cells(currentrow - 1, 5)))
        FooterBoxes(currentrow, 5, {False, False, False, False, False, False, False})
        currentcol = 6
        For i = startperiod To Math.Min(endperiod, startperiod + 5)
            destsheet.Cells(currentrow, currentcol).value = currenttask.PVrp(i)
            formatcostrange(destsheet.Cells(currentrow, currentcol))
            bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol + 1, currentcol), destsheet.Cells(currentrow - 1, currentcol)))
            ' The NEGOTIATED CHANGES row holds end row minus row 12 in the same column; e.g. for
            ' column F with footer row 40 the formula is =F40-F12.
            destsheet.Cells(currentrow + 1, currentcol).formula = "=" & col2Str(currentcol) & CStr(currentrow) & "-" & col2Str(currentcol) & CStr(MergedDateStartCol)
            formatcostrange(destsheet.Cells(currentrow + 1, currentcol))
            FooterBoxes(currentrow, currentcol, {True, True, False, False, False, False, False})
            currentcol += 1
        Next
        Do While currentcol < 12
            bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol + 1, currentcol), destsheet.Cells(currentrow - 1, currentcol)))
            FooterBoxes(currentrow, currentcol, {True, True, False, False, False, False, False})
            currentcol += 1
        Loop
        ' Restart at column 12 for the grouped periods, matching the layout of row 12 and the task
        ' rows.
        currentcol = MergedDateStartCol
        If endperiod > startperiod + 5 Then
            For i = startperiod + 5 + Options.GroupingCount To endperiod Step Options.GroupingCount
                costofperiod = 0
                For j = 0 To Options.GroupingCount - 1
                    costofperiod += currenttask.PVrp(i - j)
                Next
                destsheet.Cells(currentrow, currentcol).value = costofperiod
                formatcostrange(destsheet.Cells(currentrow, currentcol))
                bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol + 1, currentcol), destsheet.Cells(currentrow - 1, currentcol)))
                destsheet.Cells(currentrow + 1, currentcol).formula = "=" & col2Str(currentcol) & CStr(currentrow) & "-" & col2Str(currentcol) & CStr(MergedDateStartCol)
                formatcostrange(destsheet.Cells(currentrow + 1, currentcol))
                FooterBoxes(currentrow, currentcol, {True, True, False, False, False, False, False})
                currentcol += 1
                If currentcol = ToCompleteCol Then
                    Exit For
                End If
            Next
        End If
        Do While currentcol < ToCompleteCol
            bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol + 1, currentcol), destsheet.Cells(currentrow - 1, currentcol)))
            FooterBoxes(currentrow, currentcol, {True, True, False, False, False, False, False})
            currentcol += 1
        Loop
        ' Same condition as for row 12, so the current to-complete value and its change formula
        ' are written only when row 12 also received one.
        If LastCol < endperiod Then
            destsheet.Cells(currentrow, ToCompleteCol).value = currenttask.PVtc(LastCol + 1)
            destsheet.Cells(currentrow + 1, ToCompleteCol).formula = "=" & col2Str(ToCompleteCol) & CStr(currentrow) & "-" & col2Str(ToCompleteCol) & CStr(MergedDateStartCol)
        End If
        formatcostrange(destsheet.Cells(currentrow, ToCompleteCol))
        bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol + 1, ToCompleteCol), destsheet.Cells(currentrow - 1, ToCompleteCol)))
        formatcostrange(destsheet.Cells(currentrow + 1, ToCompleteCol))
        ' currentcol equals ToCompleteCol here, so this call boxes column 16, and the later calls
        ' use currentcol + 1 and + 2 for columns 17 and 18.
        FooterBoxes(currentrow, currentcol, {True, True, False, False, False, False, False})

        destsheet.Cells(currentrow + 1, UndistiributedBudgetCol).formula = "=" & col2Str(UndistiributedBudgetCol) & CStr(currentrow) & "-" & col2Str(UndistiributedBudgetCol) & CStr(MergedDateStartCol)
        formatcostrange(destsheet.Cells(currentrow + 1, UndistiributedBudgetCol))
        bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol + 1, UndistiributedBudgetCol), destsheet.Cells(currentrow - 1, UndistiributedBudgetCol)))
        FooterBoxes(currentrow, currentcol + 1, {True, True, False, False, False, False, False})

        ' The end-of-period undistributed budget comes from the options, while row 12 used the
        ' earlier history's value.
        destsheet.Cells(currentrow, UndistiributedBudgetCol).value = Options.UndistributedBudget
        formatcostrange(destsheet.Cells(currentrow, UndistiributedBudgetCol))
        ' total allocated
        destsheet.Cells(currentrow, TotalBudget).formula = "=" & col2Str(UndistiributedBudgetCol) & CStr(currentrow) & "+" & CStr(currenttask.BAC)
        formatcostrange(destsheet.Cells(currentrow, TotalBudget))
        bordercells(destsheet.Range(destsheet.Cells(MergedDateStartCol + 1, TotalBudget), destsheet.Cells(currentrow - 1, TotalBudget)))
        ' Change in total budget between row 12 and the end row; B6 later points at this cell.
        destsheet.Cells(currentrow + 1, TotalBudget).formula = "=" & col2Str(TotalBudget) & CStr(currentrow) & "-" & col2Str(TotalBudget) & CStr(MergedDateStartCol)
        formatcostrange(destsheet.Cells(currentrow + 1, TotalBudget))
        ' Rows +2 to +5 of the total column take management reserve, overhead, cost of money and
        ' general administrative amounts straight from the options.
        destsheet.Cells(currentrow + 2, TotalBudget).value = Options.managementReserve
        formatcostrange(destsheet.Cells(currentrow + 2, TotalBudget))
        destsheet.Cells(currentrow + 3, TotalBudget).value = Options.Overhead
        formatcostrange(destsheet.Cells(currentrow + 3, TotalBudget))
        destsheet.Cells(currentrow + 4, TotalBudget).value = Options.CostOfMoney
        formatcostrange(destsheet.Cells(currentrow + 4, TotalBudget))
        destsheet.Cells(currentrow + 5, TotalBudget).value = Options.GeneralAdmin
        formatcostrange(destsheet.Cells(currentrow + 5, TotalBudget))
        formatcostrange(destsheet.Cells(currentrow + 6, TotalBudget))
        ' TOTAL BUDGET is total allocated plus the four option amounts; e.g. with footer row 40
        ' the formula is =R40+sum(R42:R45).
        destsheet.Cells(currentrow + 6, TotalBudget).formula = "=" & col2Str(TotalBudget) & CStr(currentrow) & "+sum(" & col2Str(TotalBudget) & CStr(currentrow + 2) & ":" & col2Str(TotalBudget) & CStr(currentrow + 5) & ")"
        ' When no earlier data existed, A6 receives the computed total in place of XXXX; reading
        ' .value here returns the formula result as Excel has calculated it.
        If previoustasks Is currenttasks Then
            destsheet.Cells(6, 1).value = destsheet.Cells(currentrow + 6, TotalBudget).value.tostring
        End If
        ' The same total is handed to the current history object through setTotalBudget.
        currenttasks.setTotalBudget = destsheet.Cells(currentrow + 6, TotalBudget).value.tostring
        FooterBoxes(currentrow, currentcol + 2, {True, True, True, True, True, True, True})
        destsheet.Range(destsheet.Cells(currentrow, 1), destsheet.Cells(currentrow + 6, TotalBudget)).Font.Bold = True
        ' B6, negotiated contract changes, points at the total budget change cell, which feeds E6
        ' = A6 + B6 and, through it, K6 and Q6.
        destsheet.Cells(6, 2).formula = "=" & col2Str(TotalBudget) & CStr(currentrow + 1)
        ' N6, the total allocated budget, replaces its xxxx placeholder. It is the footer total,
        ' which already holds the undistributed budget.
        destsheet.Cells(6, 14).formula = "=" & col2Str(TotalBudget) & CStr(currentrow + 6)
        ' Row 8 dates collected by addTask replace the xxxx text Initialise wrote there.
        destsheet.Cells(8, 1).value = baselineStart
        destsheet.Cells(8, 10).value = baselineEnd
        destsheet.Cells(8, 14).value = EarlyFinish
        destsheet.Columns.autofit()
        ' After autofit, column 5 is narrowed to about 57 percent of its width, since 1/1.75 is
        ' about 0.571; e.g. a width of 35 becomes 20.
        destsheet.Columns(5).columnwidth = destsheet.Columns(5).columnwidth / 1.75
        ' The progress bar is set to its maximum before the page headers are added and the window
        ' is closed.
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
        addPageHeaders(destsheet.PageSetup, calc.projectname, True, destsheet)
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub
    ''' <summary>
    ''' Styles seven cells down one column starting at startrow: a True flag borders the cell and
    ''' gives an empty cell the cost format, leaving written values as they are, while a False flag
    ''' fills it with palette colour 16. rows needs at least seven entries.
    ''' </summary>
    Private Sub FooterBoxes(startrow As Integer, startcol As Integer, rows() As Boolean)
        Dim i As Integer
        For i = 0 To 6
            If rows(i) Then
                bordercells(destsheet.Cells(startrow + i, startcol))
                If destsheet.Cells(startrow + i, startcol).Value Is Nothing Then formatcostrange(destsheet.Cells(startrow + i, startcol))
            Else
                destsheet.Cells(startrow + i, startcol).interior.colorindex = 16
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes one task at currentrow and then moves currentrow down one, so calls come after
    ''' Initialise and before finish, one per task in sheet order. The cells mirror row 12's layout:
    ''' name, WBS and reporting field, six single periods, four grouped sums and the to-complete
    ''' value.
    ''' </summary>
    Public Sub addTask(ByRef currentTask As PeriodDataBase)
        Dim tdate As Date
        Dim costofperiod As Double
        Dim currentcol As Integer
        Dim i, j As Integer
        Dim LastCostCol As Integer
        Dim LastCol As Integer
        ' The first task seeds the three dates; later tasks only move baselineStart earlier and
        ' baselineEnd and EarlyFinish later.
        If datesInitialised Then
            If baselineStart > currentTask.baselineStartDate Then
                baselineStart = currentTask.baselineStartDate
            End If
            If baselineEnd < currentTask.baselineEndDate Then
                baselineEnd = currentTask.baselineEndDate
            End If
            If EarlyFinish < currentTask.EndDate Then
                EarlyFinish = currentTask.EndDate
            End If
        Else
            baselineStart = currentTask.baselineStartDate
            baselineEnd = currentTask.baselineEndDate
            EarlyFinish = currentTask.EndDate
            datesInitialised = True
        End If
        ' Last period index treated as covered by the grouped columns; finish uses the same
        ' expression.
        LastCol = startperiod + 5 + Options.GroupingCount * 4 - 1
        destsheet.Cells(currentrow, 1).Value = currentTask.task_Renamed
        formatCells(destsheet.Cells(currentrow, 1), 32)
        destsheet.Cells(currentrow, 2).Value = currentTask.WBS
        formatCells(destsheet.Cells(currentrow, 2), 32)
        destsheet.Cells(currentrow, 3).Value = currentTask.ReportingField
        formatCells(destsheet.Cells(currentrow, 3), 32)

        currentcol = DateStartCol
        ' Printing of the single periods is left to the task, which is given the starting cell in
        ' column 6 and the same period span as the headings.
        currentTask.PrintPVrp(valueType.typeCost, startperiod, Math.Min(endperiod, startperiod + 5), destsheet.Cells(currentrow, currentcol))

        currentcol = MergedDateStartCol

        If endperiod > startperiod + 5 Then
            ' Same grouping as the headings, with the sums taken from PVrpVal using the cost value
            ' type.
            For i = startperiod + 5 + Options.GroupingCount To endperiod Step Options.GroupingCount
                costofperiod = 0
                For j = 0 To Options.GroupingCount - 1
                    costofperiod += currentTask.PVrpVal(i - j, valueType.typeCost)
                Next
                destsheet.Cells(currentrow, currentcol).value = costofperiod
                formatcostrange(destsheet.Cells(currentrow, currentcol))
                currentcol += 1
                If currentcol = ToCompleteCol Then
                    Exit For
                End If
            Next
        End If
        ' The to-complete cell is formatted even when no value is printed, so column 16 looks the
        ' same on every row.
        If LastCol < endperiod Then currentTask.PrintPVtc(valueType.typeCost, LastCol + 1, LastCol + 1, destsheet.Cells(currentrow, ToCompleteCol))
        formatcostrange(destsheet.Cells(currentrow, ToCompleteCol))
        currentrow += 1
    End Sub
    ''' <summary>
    ''' Prepares the report and returns False when the user declines to overwrite history or picks
    ''' the history sheet that was just deleted; True means the sheet, the period window and both
    ''' histories are ready for addTask.
    ''' </summary>
    Public Function Initialise(ByVal opts As Dod3Options, ByRef destBook As Workbook, ByRef currentCalculation As Calculation) As Boolean
        Options = opts
        calc = currentCalculation
        Dim hist As Dictionary(Of Date, String)
        ' History sheets live in the project's workbook, where DoD3History writes them and the
        ' form lists them, whatever the destination book.
        hist = DoD3History.dod3HistorySheets(calc.datafile.Workbook)
        Dim i As Integer
        ' An existing history sheet for this status date is removed only after the user answers
        ' Yes.
        If hist.ContainsKey(calc.statusdate) Then
            If MsgBox("Historical data already exists for this report period. Running the report again will clear the historical data. Do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Return False
            End If
            ' Display alerts are turned off around the delete so Excel's confirmation does not
            ' appear, then restored.
            setDisplayAlerts(False)
            calc.datafile.Workbook.Sheets(hist(calc.statusdate)).delete()
            restoreDisplayAlerts()
            ' This check runs after the deletion, so an aborted run has already removed that
            ' sheet.
            If opts.HistoricSheetName = hist(calc.statusdate) Then
                MsgBox("You tried to run this report using the same period for historical data.")
                Return False
            End If
            hist = DoD3History.dod3HistorySheets(calc.datafile.Workbook)
        End If
        destsheet = addWorksheet(destBook, "CPR3")
        If hasSharepoint Then
            destBook.ServerViewableItems.Add(destsheet)
        End If
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow("DoD CPR 3")
        progressForm.Show()
        ' One step per calculated task plus one; finish sets the bar to this maximum.
        progressForm.ProgressBar1.Maximum = calc.calculatedTasks + 1
        progressForm.ProgressBar1.Step = 1
        ' previoustasks always exists after this line, even when no historic sheet is named and
        ' nothing is read into it.
        previoustasks = New DoD3History(Nothing, calc, Nothing, opts)
        If opts.HistoricSheetName <> "" Then
            ' The history sheet is looked up by name in the project's workbook. A name that does
            ' not exist throws.
            previoustasks.setSource(calc.datafile.Workbook.Worksheets(opts.HistoricSheetName))
            previoustasks.readReport(calc)
            ' startperiod is capped at 0 here and raised again below against the report period.
            startperiod = previoustasks.getPeriodDifference
            If startperiod > 0 Then startperiod = 0
            ' previous update might have been before first period
            endperiod = previoustasks.ProjectInfo.PV.UBound
            ' previoustasks may be shorter than current!
            If endperiod < calc.lastperiod Then endperiod = calc.lastperiod
        Else
            startperiod = 0
            endperiod = calc.lastperiod
        End If
        reportperiod = calc.realStatusPeriod
        ' reportperiod is floored at -1, so reportperiod + 1 below is at least 0.
        If reportperiod < -1 Then reportperiod = -1
        ' ensure no historical information is dropped
        startperiod = Math.Max(startperiod, reportperiod + 1)
        currenttasks = New DoD3History(Nothing, calc, calc.datafile.Workbook, opts)
        ' The OldStyleResource setting read from the earlier history is copied across before Setup
        ' runs.
        currenttasks.OldStyleResource = previoustasks.OldStyleResource
        currenttasks.Setup()
        destsheet.Cells(1, 1).value = "CONTRACT PERFORNANCE REPORT - BASELINE - FORMAT 3"
        mergeCells(destsheet.Range(destsheet.Cells(1, 1), destsheet.Cells(1, TotalBudget)))
        bordercells(destsheet.Range(destsheet.Cells(1, 1), destsheet.Cells(1, TotalBudget)))
        destsheet.Cells(1, 1).HorizontalAlignment = Constants.xlCenter
        destsheet.Cells(2, 1).value = "CONTRACTOR:"
        destsheet.Cells(2, 2).value = opts.common.Contractor
        mergeCells(destsheet.Range(destsheet.Cells(2, 2), destsheet.Cells(2, 4)))

        destsheet.Cells(3, 1).value = "Location:"
        destsheet.Cells(3, 2).value = opts.common.Location
        mergeCells(destsheet.Range(destsheet.Cells(3, 2), destsheet.Cells(3, 4)))
        bordercells(destsheet.Range(destsheet.Cells(2, 1), destsheet.Cells(3, 4)))

        destsheet.Cells(4, 1).value = "DEVELOPMENT " & "[" & IIf(opts.common.phase = DoDProjectPhase.Development, "X", " ").ToString & "]"
        destsheet.Cells(4, 2).value = "PRODUCTION " & "[" & IIf(opts.common.phase = DoDProjectPhase.Production, "X", " ").ToString & "]"
        mergeCells(destsheet.Range(destsheet.Cells(4, 2), destsheet.Cells(4, 4)))
        destsheet.Cells(4, 1).HorizontalAlignment = Constants.xlCenter
        destsheet.Cells(4, 2).HorizontalAlignment = Constants.xlCenter
        bordercells(destsheet.Range(destsheet.Cells(4, 1), destsheet.Cells(4, 4)))

        destsheet.Cells(2, 5).value = "CONTRACT TYPE/NUMBER"
        destsheet.Cells(3, 5).value = opts.common.contractNumber
        mergeCells(destsheet.Range(destsheet.Cells(2, 5), destsheet.Cells(2, 7)))
        mergeCells(destsheet.Range(destsheet.Cells(3, 5), destsheet.Cells(4, 7)))
        destsheet.Cells(2, 5).HorizontalAlignment = Constants.xlCenter
        destsheet.Cells(3, 5).HorizontalAlignment = Constants.xlCenter
        bordercells(destsheet.Range(destsheet.Cells(2, 5), destsheet.Cells(4, 7)))

        destsheet.Cells(2, 8).value = "PROGRAM NAME/NUMBER"
        destsheet.Cells(3, 8).value = opts.common.programNumber
        mergeCells(destsheet.Range(destsheet.Cells(2, 8), destsheet.Cells(2, 11)))
        mergeCells(destsheet.Range(destsheet.Cells(3, 8), destsheet.Cells(4, 11)))
        destsheet.Cells(2, 11).HorizontalAlignment = Constants.xlCenter
        destsheet.Cells(3, 10).HorizontalAlignment = Constants.xlCenter
        bordercells(destsheet.Range(destsheet.Cells(2, 8), destsheet.Cells(4, 11)))

        destsheet.Cells(2, 12).value = "SIGNATURE"
        destsheet.Cells(3, 12).value = "TITLE"
        destsheet.Cells(4, 12).value = "DATE"
        mergeCells(destsheet.Range(destsheet.Cells(2, 12), destsheet.Cells(2, 16)))
        mergeCells(destsheet.Range(destsheet.Cells(3, 12), destsheet.Cells(3, 16)))
        mergeCells(destsheet.Range(destsheet.Cells(4, 12), destsheet.Cells(4, 16)))
        bordercells(destsheet.Range(destsheet.Cells(2, 12), destsheet.Cells(4, 16)))

        destsheet.Cells(2, 17).value = "REPORT PERIOD"
        destsheet.Cells(4, 17).value = calc.statusdate
        formatdaterange(destsheet.Cells(4, 17))
        mergeCells(destsheet.Range(destsheet.Cells(2, 17), destsheet.Cells(2, 18)))
        mergeCells(destsheet.Range(destsheet.Cells(3, 17), destsheet.Cells(3, 18)))
        mergeCells(destsheet.Range(destsheet.Cells(4, 17), destsheet.Cells(4, 18)))
        destsheet.Cells(2, 17).HorizontalAlignment = Constants.xlCenter
        destsheet.Cells(3, 17).HorizontalAlignment = Constants.xlCenter
        destsheet.Cells(4, 17).HorizontalAlignment = Constants.xlCenter
        bordercells(destsheet.Range(destsheet.Cells(2, 17), destsheet.Cells(4, 18)))
        doHorizontalTitleBox(destsheet.Cells(5, 1), 2, 1)
        destsheet.Cells(5, 1).value = "(1) PROJECT BUDGET"

        ' When the earlier history carries no project info, A6 shows XXXX, and finish overwrites
        ' it in that same case with the computed total.
        If previoustasks Is Nothing Or previoustasks.ProjectInfo Is Nothing Then
            destsheet.Cells(6, 1).value = "XXXX"
        Else
            destsheet.Cells(6, 1).value = previoustasks.ProjectInfo.TotalBudget
        End If
        formatcostrange(destsheet.Cells(6, 1))

        doHorizontalTitleBox(destsheet.Cells(5, 2), 2, 3)
        destsheet.Cells(5, 2).value = "(2) NEGOTIATED CONTRACT CHANGES"
        destsheet.Cells(6, 2).value = "xxxx"
        formatcostrange(destsheet.Cells(6, 2))

        doHorizontalTitleBox(destsheet.Cells(5, 5), 2, 2)
        destsheet.Cells(5, 5).value = "(3) TARGET PROJECT BUDGET"
        ' E6, K6 and Q6 are formulas over A6, B6, G6 and N6, so they show final figures only after
        ' finish fills A6, B6 and N6.
        destsheet.Cells(6, 5).formula = "=a6+b6"
        formatcostrange(destsheet.Cells(6, 5))

        doHorizontalTitleBox(destsheet.Cells(5, 7), 2, 4)
        destsheet.Cells(5, 7).value = "(4) EST COST OF UNPRICED WORK"
        destsheet.Cells(6, 7).value = opts.CostOfUnpricedWork
        formatcostrange(destsheet.Cells(6, 7))

        doHorizontalTitleBox(destsheet.Cells(5, 11), 2, 3)
        destsheet.Cells(5, 11).value = "(5) CONTRACT BUDGET BASE"
        destsheet.Cells(6, 11).formula = "=E6+G6"
        formatcostrange(destsheet.Cells(6, 11))

        doHorizontalTitleBox(destsheet.Cells(5, 14), 2, 3)
        destsheet.Cells(5, 14).value = "(6) TOTAL ALLOCATED BUDGET"
        destsheet.Cells(6, 14).value = "xxxx"
        formatcostrange(destsheet.Cells(6, 14))

        doHorizontalTitleBox(destsheet.Cells(5, 17), 2, 2)
        destsheet.Cells(5, 17).value = "(7) DIFFERENCE"
        destsheet.Cells(6, 17).formula = "=K6-N6"
        formatcostrange(destsheet.Cells(6, 17))
        doHorizontalTitleBox(destsheet.Cells(7, 1), 2, 1)
        destsheet.Cells(7, 1).value = "CONTRACT START DATE"
        destsheet.Cells(8, 1).value = "xxxx"
        formatdaterange(destsheet.Cells(8, 1))

        doHorizontalTitleBox(destsheet.Cells(7, 2), 2, 5)
        destsheet.Cells(7, 2).value = "CONTRACT EFFECTIVE DATE"
        destsheet.Cells(8, 2).value = opts.ContractEffectiveDate
        formatdaterange(destsheet.Cells(8, 2))

        doHorizontalTitleBox(destsheet.Cells(7, 7), 2, 3)
        destsheet.Cells(7, 7).value = "LAST DELIVERY"
        destsheet.Cells(8, 7).value = opts.LastDelivery
        formatdaterange(destsheet.Cells(8, 7))

        doHorizontalTitleBox(destsheet.Cells(7, 10), 2, 4)
        destsheet.Cells(7, 10).value = "CONTRACT COMPLETION"
        destsheet.Cells(8, 10).value = "xxxx"
        formatdaterange(destsheet.Cells(8, 10))

        doHorizontalTitleBox(destsheet.Cells(7, 14), 2, 5)
        destsheet.Cells(7, 14).value = "ESTIMATED COMPLETION"
        destsheet.Cells(8, 14).value = "xxxx"
        formatdaterange(destsheet.Cells(8, 14))

        doVerticalTitleBox(destsheet.Cells(9, 1), 2, 1)
        destsheet.Cells(9, 1).value = "ITEM"
        doVerticalTitleBox(destsheet.Cells(11, 1), 1, 1)
        ' The leading apostrophe stores (1) as a text label; without it Excel reads a bracketed
        ' number as negative.
        destsheet.Cells(11, 1).value = "'(1)"
        doVerticalTitleBox(destsheet.Cells(9, 2), 2, 2)
        destsheet.Cells(9, 2).value = "WBS"
        doVerticalTitleBox(destsheet.Cells(11, 2), 1, 2)
        destsheet.Cells(11, 2).value = "'(1a)"
        destsheet.Cells(9, 3).value = calc.CAtext
        destsheet.Cells(11, 3).value = "'(1b)"

        doVerticalTitleBox(destsheet.Cells(9, 4), 2, 1)
        destsheet.Cells(9, 4).value = "PV CUM TO DATE"
        doVerticalTitleBox(destsheet.Cells(11, 4), 1, 1)
        destsheet.Cells(11, 4).value = "'(2)"
        doVerticalTitleBox(destsheet.Cells(9, 5), 2, 1)
        destsheet.Cells(9, 5).value = "PV FOR CURRENT REPORT DATE"
        doVerticalTitleBox(destsheet.Cells(11, 5), 1, 1)
        destsheet.Cells(11, 5).value = "'(3)"
        ' index numbers the columns in row 11: columns 6 to 15 get (4) to (13), and the last three
        ' columns are fixed at (14) to (16).
        Dim currentcol As Integer = 6
        Dim index As Integer = 4

        For i = startperiod To Math.Min(endperiod, startperiod + 5)
            doVerticalTitleBox(destsheet.Cells(10, currentcol), 1, 1)
            ' Each single-period heading is the last date of period i, counted from the
            ' calculation's first date.
            Dim tdate As Date = calc.CalculationType.getLastDateForPeriod(calc.firstdate, i)
            destsheet.Cells(10, currentcol).value = FormatDate(tdate)
            doVerticalTitleBox(destsheet.Cells(11, currentcol), 1, 1)
            destsheet.Cells(11, currentcol).value = "'(" & index & ")"
            index += 1
            currentcol += 1
        Next
        Do While currentcol < 12
            doVerticalTitleBox(destsheet.Cells(10, currentcol), 1, 1)
            doVerticalTitleBox(destsheet.Cells(11, currentcol), 1, 1)
            destsheet.Cells(11, currentcol).value = "'(" & index & ")"
            index += 1
            currentcol += 1
        Loop
        currentcol = MergedDateStartCol
        If endperiod > startperiod + 5 Then
            ' When the grouped span does not divide evenly, endperiod is raised by GroupingCount
            ' so the last partial group still gets a column; e.g. startperiod 0, endperiod 13 and
            ' GroupingCount 3 give (13-5) Mod 3 = 2, endperiod becomes 16, and columns for periods
            ' ending at 8, 11 and 14 appear. This changes the shared field that addTask and finish
            ' use later.
            If (endperiod - (startperiod + 5)) Mod Options.GroupingCount <> 0 Then
                endperiod += Options.GroupingCount
            End If
            For i = startperiod + 5 + Options.GroupingCount To endperiod Step Options.GroupingCount
                doVerticalTitleBox(destsheet.Cells(10, currentcol), 1, 1)
                destsheet.Cells(10, currentcol).value = FormatDate(calc.CalculationType.getLastDateForPeriod(calc.firstdate, i))
                doVerticalTitleBox(destsheet.Cells(11, currentcol), 1, 1)
                destsheet.Cells(11, currentcol).value = "'(" & index & ")"
                index += 1
                currentcol += 1
                If currentcol = ToCompleteCol Then
                    Exit For
                End If
            Next
        End If
        ' Unused grouped columns up to 15 still get heading boxes and numbers.
        Do While currentcol < ToCompleteCol
            doVerticalTitleBox(destsheet.Cells(10, currentcol), 1, 1)
            doVerticalTitleBox(destsheet.Cells(11, currentcol), 1, 1)
            destsheet.Cells(11, currentcol).value = "'(" & index & ")"
            index += 1
            currentcol += 1
        Loop
        ' One merged heading spans columns 6 to 15 above the period dates.
        doHorizontalTitleBox(destsheet.Cells(9, 6), 1, 10)
        destsheet.Cells(9, 6).value = "PLANNED VALUE (NON CUMULATIVE)"
        doVerticalTitleBox(destsheet.Cells(9, ToCompleteCol), 2, 1)
        destsheet.Cells(9, ToCompleteCol).value = "TO COMPLETE"
        doVerticalTitleBox(destsheet.Cells(11, ToCompleteCol), 1, 1)
        destsheet.Cells(11, ToCompleteCol).value = "'(14)"
        doVerticalTitleBox(destsheet.Cells(9, UndistiributedBudgetCol), 2, 1)
        destsheet.Cells(9, UndistiributedBudgetCol).value = "UNDIST BUDGET"
        doVerticalTitleBox(destsheet.Cells(11, UndistiributedBudgetCol), 1, 1)
        destsheet.Cells(11, UndistiributedBudgetCol).value = "'(15)"


        currentcol += 1
        doVerticalTitleBox(destsheet.Cells(9, TotalBudget), 2, 1)
        destsheet.Cells(9, TotalBudget).value = "TOTAL BUDGET"
        doVerticalTitleBox(destsheet.Cells(11, TotalBudget), 1, 1)
        destsheet.Cells(11, TotalBudget).value = "'(16)"
        splitWindow(destsheet, 10, 0)
        RepeatHeadingRows(destsheet, 1, 10)
        ' Task rows start at 13, leaving row 12 for finish.
        currentrow = StartRow
        Return True
    End Function
    ''' <summary>
    ''' Merges each of height rows across width columns separately, centres and wraps each merged
    ''' row, then borders the whole block; e.g. height 2 and width 3 at E5 merge E5:G5 and E6:G6, so
    ''' the caller's label and value sit in separate merged cells.
    ''' </summary>
    Private Sub doHorizontalTitleBox(topLeft As Excel.Range, height As Integer, width As Integer)
        Dim i, j As Integer
        Dim Row, Column As Integer
        Dim boxrow, boxcol As Integer
        Row = topLeft.Row
        Column = topLeft.Column
        For i = 0 To height - 1
            mergeCells(destsheet.Range(destsheet.Cells(Row + i, Column), destsheet.Cells(Row + i, Column + width - 1)))
            destsheet.Cells(Row + i, Column).HorizontalAlignment = Constants.xlCenter
            destsheet.Cells(Row + i, Column).WrapText = True
        Next
        bordercells(destsheet.Range(destsheet.Cells(Row, Column), destsheet.Cells(Row + height - 1, Column + width - 1)))
    End Sub
    ''' <summary>
    ''' Mirrors doHorizontalTitleBox but merges each of width columns down height rows; e.g. height
    ''' 2 and width 1 at D9 merge D9:D10 into one tall heading cell.
    ''' </summary>
    Private Sub doVerticalTitleBox(topLeft As Excel.Range, height As Integer, width As Integer)
        Dim i, j As Integer
        Dim Row, Column As Integer
        Dim boxrow, boxcol As Integer
        Row = topLeft.Row
        Column = topLeft.Column
        For i = 0 To width - 1
            mergeCells(destsheet.Range(destsheet.Cells(Row, (Column + i)), destsheet.Cells(Row + height - 1, (Column + i))))
            destsheet.Cells(Row, Column + i).HorizontalAlignment = Constants.xlCenter
            destsheet.Cells(Row, Column + i).WrapText = True
        Next
        bordercells(destsheet.Range(destsheet.Cells(Row, Column), destsheet.Cells(Row + height - 1, Column + width - 1)))
    End Sub
End Class
