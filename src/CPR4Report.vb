Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Builds the CPR format 4 worksheet. Initialise must run first, then addTask once per task, then
''' finish. Initialise sets options, calc, the period range, the progress window and the first data
''' row, and the other methods depend on all of them.
''' </summary>
Class CPR4Report

    Dim progressForm As frmProgress
    Public destsheet As Excel.Worksheet
    Public heading As String
    Dim currentrow As Integer
    Dim endperiod As Integer
    Dim startperiod As Integer
    ''' <summary>
    ''' Headings use rows 5 and 6, column numbers go in row 7, and task rows start at row 8.
    ''' </summary>
    Const HeadingStartRow As Integer = 5
    Const CACol As Integer = 3
    Dim calc As Calculation
    Dim col As Integer
    ''' <summary>
    ''' Columns 7 to 12 hold up to six single forecast periods, 13 to 16 hold grouped periods, 17 is
    ''' TO COMPLETE and 18 is ESTIMATE AT COMPLETION. The heading merges assume this 18-column
    ''' layout.
    ''' </summary>
    Const MergedDateStartCol As Integer = 13
    Const ToCompleteCol As Integer = 17

    Public Sub finish()
        Dim cumtodate As Double
        Dim cape As Integer

        ' This uses the same cape formula as fillFields, so the total row fills TO COMPLETE under
        ' exactly the same condition as the task rows.
        cape = startperiod + 6 + (options.GroupingCount * 4) - 1

        With destsheet
            col = 1
            Dim tempRange As Excel.Range
            .Cells(currentrow, 1).value = "TOTAL DIRECT"
            tempRange = .Cells(currentrow, col)
            bordercells(tempRange, 2)
            ' When no task was added, currentrow - 1 is 7, so this range covers rows 7 and 8 and
            ' also borders the column-number row.
            tempRange = .Range(.Cells(firstrow, col), .Cells(currentrow - 1, col))
            bordercells(tempRange, 2)
            col = col + 1
            tempRange = .Range(.Cells(firstrow, col), .Cells(currentrow - 1, col + 1))
            bordercells(tempRange, 2)
            tempRange = .Range(.Cells(currentrow, col), .Cells(currentrow, col + 1))
            bordercells(tempRange, 2)

            col = 4
            calc.PrintPVrp(valueType.typeWork, startperiod, startperiod, .Cells(currentrow, col))
            tempRange = .Cells(currentrow, col)
            bordercells(tempRange, 2)
            tempRange = .Range(.Cells(firstrow, col), .Cells(currentrow - 1, col))
            bordercells(tempRange, 2)
            col = col + 1
            calc.PrintACrp(valueType.typeWork, True, startperiod, startperiod, .Cells(currentrow, col))
            tempRange = .Cells(currentrow, col)
            bordercells(tempRange, 2)
            tempRange = .Range(.Cells(firstrow, col), .Cells(currentrow - 1, col))
            bordercells(tempRange, 2)
            col = col + 1
            calc.PrintAC(valueType.typeWork, True, startperiod, startperiod, .Cells(currentrow, col))
            tempRange = .Cells(currentrow, col)
            bordercells(tempRange, 2)
            tempRange = .Range(.Cells(firstrow, col), .Cells(currentrow - 1, col))
            bordercells(tempRange, 2)
            col = col + 1
            calc.PrintACrp(valueType.typeWork, True, startperiod + 1, _
                Math.Min(endperiod, startperiod + 6), .Cells(currentrow, col))
            ' From column 7, this only draws borders for the single forecast columns. The values
            ' came from the single call above.
            For i As Integer = startperiod To Math.Min(endperiod, startperiod + 5)
                tempRange = .Cells(currentrow, col)
                bordercells(tempRange, 2)
                tempRange = .Range(.Cells(firstrow, col), .Cells(currentrow - 1, col))
                bordercells(tempRange, 2)
                col = col + 1
            Next
            ' Heading not important
            ' Outside grouping regions
            While col < MergedDateStartCol
                tempRange = .Cells(currentrow, col)
                bordercells(tempRange, 2)
                tempRange = .Range(.Cells(firstrow, col), .Cells(currentrow - 1, col))
                bordercells(tempRange, 2)
                col = col + 1
            End While


            ' Reset the count to the merged Date start column
            col = MergedDateStartCol
            Dim myoptions As DoD4Options
            myoptions = options
            ' In here is where we start incrementing the columns regions of work,
            ' non so good material, non critical material, non critical labour, non critical other
            ' We are now moving the report period that last 6 months in the past
            ' to the next set of X headings ... ie moving an extra 6 into the report.
            ' If there any need to group into quartely periods we print them here until we hit 
            ' the report period given

            If endperiod > startperiod + 6 Then
                ' The grouped totals are recomputed from calc with the same loop bounds as
                ' fillFields. They therefore match the task columns, including the endperiod
                ' raised in Initialise.
                For j As Integer = startperiod + (6 + myoptions.GroupingCount) To endperiod Step myoptions.GroupingCount
                    cumtodate = 0
                    For k As Integer = 0 To myoptions.GroupingCount - 1
                        cumtodate = cumtodate + calc.ACrpVal(j - k, valueType.typeWork, True)
                    Next
                    .Cells(currentrow, col).value = cumtodate
                    tempRange = .Cells(currentrow, col)
                    FormatWorkRange(tempRange)
                    tempRange = .Cells(currentrow, col)
                    bordercells(tempRange, 2)
                    tempRange = .Range(.Cells(firstrow, col), .Cells(currentrow - 1, col))
                    bordercells(tempRange, 2)
                    col = col + 1
                    If (col = ToCompleteCol) Then
                        Exit For
                    End If
                    ' Print this till the current report that will be printed
                Next
            End If
            ' blank until to complete
            While col < ToCompleteCol
                tempRange = .Cells(currentrow, col)
                bordercells(tempRange, 2)
                tempRange = .Range(.Cells(firstrow, col), .Cells(currentrow - 1, col))
                bordercells(tempRange, 2)
                col = col + 1
            End While

            ' endperiod here may already have been raised by Initialise.
            If cape < endperiod Then
                calc.PrintACtc(valueType.typeWork, True, cape + 1, cape + 1, .Cells(currentrow, col))
            End If

            tempRange = .Cells(currentrow, col)
            bordercells(tempRange, 2)
            tempRange = .Range(.Cells(firstrow, col), .Cells(currentrow - 1, col))
            bordercells(tempRange, 2)
            col = col + 1

            calc.PrintEAC(valueType.typeWork, startperiod, startperiod, .Cells(currentrow, col))
            tempRange = .Cells(currentrow, col)
            bordercells(tempRange, 2)
            tempRange = .Range(.Cells(firstrow, col), .Cells(currentrow - 1, col))
            bordercells(tempRange, 2)
            ' AutoFit runs after the totals are written so the column widths include them.
            .Columns.AutoFit()
        End With
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum


        addPageHeaders(destsheet.PageSetup, calc.projectname(), True, destsheet)

        ' The progress window is closed last, after page headers are set, so it stays up for the
        ' whole build.
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)

    End Sub
    Private Sub createTaskLine(ByRef currenttask As PeriodDataBase)

        Dim tempRange As Excel.Range
        destsheet.Cells(currentrow, 1).value = currenttask.task_Renamed
        tempRange = destsheet.Cells(currentrow, 1)
        formatCells(tempRange, 32)
        destsheet.Cells(currentrow, 2).value = currenttask.WBS
        tempRange = destsheet.Cells(currentrow, 2)
        formatCells(tempRange, 32)
        destsheet.Cells(currentrow, 3).value = currenttask.ReportingField
        tempRange = destsheet.Cells(currentrow, 3)
        formatCells(tempRange, 32)


    End Sub
    Private Sub fillFields(ByRef currenttask As PeriodDataBase)
        Dim cumtodate As Double
        Dim cape As Integer

        ' cape is taken as the last period before the grouped columns run out. For example, with
        ' startperiod 4 and GroupingCount 3, cape = 4 + 6 + 12 - 1 = 21, so to-complete is written
        ' only when endperiod is beyond 21.
        cape = startperiod + 6 + (options.GroupingCount * 4) - 1

        With destsheet
            currenttask.PrintPVrp(valueType.typeWork, startperiod, startperiod, .Cells(currentrow, col))
            col = col + 1
            currenttask.PrintACrp(valueType.typeWork, True, startperiod, startperiod, .Cells(currentrow, col))
            col = col + 1
            currenttask.PrintAC(valueType.typeWork, True, startperiod, startperiod, .Cells(currentrow, col))
            col = col + 1
            ' The six periods after the status period go in columns 7 to 12, under the dates that
            ' Initialise writes.
            currenttask.PrintACrp(valueType.typeWork, True, startperiod + 1, _
                Math.Min(endperiod, startperiod + 6), .Cells(currentrow, col))


            col = MergedDateStartCol
            ' In here is where we start incrementing the columns regions of work,
            ' non so good material, non critical material, non critical labour, non critical other
            ' We are now moving the report period that last 6 months in the past
            ' to the next set of X headings ... ie moving an extra 6 into the report.
            ' If there any need to group into quartely periods we print them here until we hit 
            ' the report period given

            If endperiod > startperiod + 6 Then

                ' This loop must mirror the heading loop in Initialise, with the same start, step
                ' and cap, so each sum lands under the date that labels it.
                For j As Integer = startperiod + (6 + options.GroupingCount) To endperiod Step options.GroupingCount
                    cumtodate = 0
                    For k As Integer = 0 To options.GroupingCount - 1
                        ' This sums the actual work of periods j - GroupingCount + 1 through j.
                        ' For example, with startperiod 4 and GroupingCount 3, the first column (j
                        ' = 13) adds periods 11, 12 and 13.
                        cumtodate = cumtodate + currenttask.ACrpVal(j - k, valueType.typeWork, True)
                    Next
                    .Cells(currentrow, col).value = cumtodate
                    Dim tempRange As Excel.Range
                    tempRange = .Cells(currentrow, col)
                    FormatWorkRange(tempRange)
                    col = col + 1
                    If (col = ToCompleteCol) Then
                        Exit For
                    End If
                    ' Print this till the current report that will be printed
                Next
            End If


            ' Jumping straight to column 17 keeps TO COMPLETE and EAC fixed, whether zero or four
            ' grouped columns were written.
            col = ToCompleteCol
            If cape < endperiod Then
                ' Print this till the current report that will be printed
                currenttask.PrintACtc(valueType.typeWork, True, cape + 1, cape + 1, .Cells(currentrow, col))
            End If

            col = col + 1

            currenttask.PrintEAC(valueType.typeWork, startperiod, startperiod, .Cells(currentrow, col))
        End With

    End Sub
    Public Sub addTask(ByRef currenttask As PeriodDataBase)
        createTaskLine(currenttask)
        ' col is a shared field left at 18 by the previous row, so it must be reset to the first
        ' value column before filling.
        col = 4
        fillFields(currenttask)
        progressForm.ProgressBar1.PerformStep()
        ' The row only advances after the task is written. finish then writes the totals on this
        ' next row and borders rows firstrow to currentrow - 1.
        currentrow = currentrow + 1

    End Sub

    Public Sub Initialise(ByVal opts As DoD4Options, ByRef destBook As Excel.Workbook, ByRef currentCalculation As EVEngine.Calculation)
        Dim rTemp As Excel.Range
        Dim col As Integer
        Dim value As Integer
        Dim value2 As Integer
        Dim i As Integer
        Me.options = opts
        calc = currentCalculation
        destsheet = addWorksheet(destBook, "CPR4")

        If hasSharepoint Then
            destBook.ServerViewableItems.Add(destsheet)
        End If

        endperiod = calc.lastperiod
        startperiod = calc.statusPeriod()

        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(heading)
        progressForm.Show()
        ' The extra step beyond the task count is used by finish, which sets the bar to its
        ' maximum.
        progressForm.ProgressBar1.Maximum = calc.calculatedTasks + 1
        progressForm.ProgressBar1.Step = 1
        With destsheet
            .Cells(1, 1).value = "CONTRACT PERFORMANCE REPORT - STAFF LOADINGS - FORMAT 4"
            rTemp = .Range(.Cells(1, 1), .Cells(1, 18))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(1, 1), .Cells(1, 18))
            bordercells(rTemp, 2)
            .Cells(1, 1).HorizontalAlignment = Excel.Constants.xlCenter

            .Cells(2, 1).value = "CONTRACTOR:"
            .Cells(2, 2).value = opts.Common.Contractor
            rTemp = .Range(.Cells(2, 2), .Cells(2, 4))
            mergeCells(rTemp)
            .Cells(3, 1).value = "Location:"
            .Cells(3, 2).value = opts.Common.Location
            rTemp = .Range(.Cells(3, 2), .Cells(3, 4))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(2, 1), .Cells(3, 4))
            bordercells(rTemp, 2)
            .Cells(4, 1).value = "DEVELOPMENT [" & IIf(opts.Common.phase = DoDProjectPhase.Development, "X", " ").ToString + "]"
            .Cells(4, 2).value = "PRODUCTION [" & IIf(opts.Common.phase = DoDProjectPhase.Production, "X", " ").ToString + "]"
            rTemp = .Range(.Cells(4, 2), .Cells(4, 4))
            mergeCells(rTemp)
            .Cells(4, 1).HorizontalAlignment = Excel.Constants.xlCenter
            .Cells(4, 2).HorizontalAlignment = Excel.Constants.xlCenter
            rTemp = .Range(.Cells(4, 1), .Cells(4, 4))
            bordercells(rTemp, 2)
            ' Contrat type 
            .Cells(2, 5).value = "CONTRACT TYPE/NUMBER"
            .Cells(3, 5).value = opts.Common.contractNumber
            rTemp = .Range(.Cells(2, 5), .Cells(2, 7))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(3, 5), .Cells(4, 7))
            mergeCells(rTemp)
            .Cells(2, 5).HorizontalAlignment = Excel.Constants.xlCenter
            .Cells(3, 5).HorizontalAlignment = Excel.Constants.xlCenter

            rTemp = .Range(.Cells(2, 5), .Cells(4, 7))
            bordercells(rTemp, 2)
            'Program name/no
            .Cells(2, 8).value = "PROGRAM NAME/NUMBER"
            .Cells(3, 8).value = opts.Common.programNumber
            rTemp = .Range(.Cells(2, 8), .Cells(2, 10))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(3, 8), .Cells(4, 10))
            mergeCells(rTemp)
            .Cells(2, 10).HorizontalAlignment = Excel.Constants.xlCenter
            .Cells(3, 10).HorizontalAlignment = Excel.Constants.xlCenter
            rTemp = .Range(.Cells(2, 8), .Cells(4, 10))
            bordercells(rTemp, 2)
            'CERIFICATION SIGNATURE / TITLE / DATE
            .Cells(2, 11).value = "SIGNATURE"
            .Cells(3, 11).value = "TITLE"
            .Cells(4, 11).value = "DATE"
            rTemp = .Range(.Cells(2, 11), .Cells(2, ToCompleteCol))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(3, 11), .Cells(3, ToCompleteCol))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(4, 11), .Cells(4, ToCompleteCol))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(2, 11), .Cells(4, ToCompleteCol))
            bordercells(rTemp, 2)
            'Report peroiod values
            'Report period
            .Cells(2, 18).value = "REPORT PERIOD"
            ' Row 3 shows the first day of the status period as text, and row 4 holds the status
            ' date itself as a date value.
            .Cells(3, 18).value = FormatDate(calc.CalculationType.getFirstPeriodDay(calc.statusdate())) & " to"
            .Cells(4, 18).value = calc.statusdate()
            rTemp = .Cells(4, 18)
            formatdaterange(rTemp)
            .Cells(2, 18).HorizontalAlignment = Excel.Constants.xlCenter
            .Cells(3, 18).HorizontalAlignment = Excel.Constants.xlCenter
            .Cells(4, 18).HorizontalAlignment = Excel.Constants.xlCenter
            rTemp = .Range(.Cells(2, 18), .Cells(4, 18))
            bordercells(rTemp, 2)

            rTemp = .Range(.Cells(1, 1), .Cells(4, 18))
            formatCells(rTemp, 1)

            col = 1
            'Add activity
            .Cells(HeadingStartRow, col).value = "Activity"
            .Cells(HeadingStartRow, col).Font.Bold = True
            rTemp = .Range(.Cells(HeadingStartRow, col), .Cells(HeadingStartRow + 1, col))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(HeadingStartRow, col), .Cells(HeadingStartRow + 1, col))
            bordercells(rTemp, 2)
            rTemp = .Range(.Cells(HeadingStartRow + 2, col), .Cells(HeadingStartRow + 2, col))
            bordercells(rTemp, 2)
            ' The leading apostrophe makes Excel store "(1)" as text. Without it Excel would read
            ' the bracketed number as -1.
            .Cells(HeadingStartRow + 2, col).value = "'(1)"
            'Add WBS
            col = col + 1
            .Cells(HeadingStartRow, col).value = "WBS"
            .Cells(HeadingStartRow, col).Font.Bold = True
            rTemp = .Range(.Cells(HeadingStartRow, col), .Cells(HeadingStartRow + 1, col))
            mergeCells(rTemp)
            .Cells(HeadingStartRow + 2, col).value = "'(1a)"

            'Add reporting field
            col = col + 1
            .Cells(HeadingStartRow, col).value = calc.CAtext
            .Cells(HeadingStartRow, col).Font.Bold = True

            rTemp = .Range(.Cells(HeadingStartRow, col), .Cells(HeadingStartRow + 1, col))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(HeadingStartRow, col - 1), .Cells(HeadingStartRow + 1, col))
            bordercells(rTemp, 2)
            rTemp = .Range(.Cells(HeadingStartRow + 2, col - 1), .Cells(HeadingStartRow + 2, col))
            bordercells(rTemp, 2)
            .Cells(HeadingStartRow + 2, col).value = "'(1b)"


            ' Add reporting period

            col = col + 1
            .Cells(HeadingStartRow, col).value = "REPORT PERIOD"
            rTemp = .Range(.Cells(HeadingStartRow, col), .Cells(HeadingStartRow, col + 1))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(HeadingStartRow, col), .Cells(HeadingStartRow, col + 1))
            bordercells(rTemp, 2)
            .Cells(HeadingStartRow, col).Font.Bold = True
            .Cells(HeadingStartRow + 1, col).value = "PV"
            .Cells(HeadingStartRow + 1, col).Font.Bold = True
            rTemp = .Cells(HeadingStartRow + 1, col)
            bordercells(rTemp, 2)
            rTemp = .Range(.Cells(HeadingStartRow + 2, col), .Cells(HeadingStartRow + 2, col))
            bordercells(rTemp, 2)

            .Cells(HeadingStartRow + 2, col).value = "'(2)"

            col = col + 1
            .Cells(HeadingStartRow + 1, col).value = "AW"
            .Cells(HeadingStartRow + 1, col).Font.Bold = True
            rTemp = .Cells(HeadingStartRow + 1, col)
            bordercells(rTemp, 2)

            rTemp = .Range(.Cells(HeadingStartRow + 2, col), .Cells(HeadingStartRow + 2, col))
            bordercells(rTemp, 2)

            .Cells(HeadingStartRow + 2, col).value = "'(3)"

            col = col + 1
            .Cells(HeadingStartRow, col).value = "CUM TO DATE"
            .Cells(HeadingStartRow, col).Font.Bold = True

            rTemp = .Range(.Cells(HeadingStartRow, col), .Cells(HeadingStartRow + 1, col))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(HeadingStartRow, col), .Cells(HeadingStartRow + 1, col))
            bordercells(rTemp, 2)

            rTemp = .Range(.Cells(HeadingStartRow + 2, col), .Cells(HeadingStartRow + 2, col))
            bordercells(rTemp, 2)

            .Cells(HeadingStartRow + 2, col).value = "'(4)"

            col = col + 1
            ' value remembers the first forecast column (7) so the forecast heading can later be
            ' merged from here to the last grouped column.
            value = col
            .Cells(HeadingStartRow, col).value = "FORECAST (NON CUMULATIVE)"
            .Cells(HeadingStartRow, col).Font.Bold = True
            ' Column numbers continue from (5) through every column from 7 to 16, including blank
            ' ones, so TO COMPLETE is always (15) and EAC (16).
            value2 = 5
            ' This writes one column per period from startperiod + 1 to startperiod + 6, the six
            ' periods after the status period that the forecast values cover, or fewer if endperiod
            ' comes first. Any unused columns up to 12 are filled by the loop below.
            For i = startperiod + 1 To Math.Min(endperiod, startperiod + 6)
                rTemp = .Cells(HeadingStartRow + 1, col)
                bordercells(rTemp, 2)
                .Cells(HeadingStartRow + 1, col).value = FormatDate(calc.CalculationType.getLastDateForPeriod(calc.firstdate, i))
                rTemp = .Cells(HeadingStartRow + 2, col)
                bordercells(rTemp, 2)
                .Cells(HeadingStartRow + 2, col).value = "'(" & value2 & ")"
                value2 = value2 + 1
                col = col + 1
            Next
            'Heading not important
            'Outside grouping regions
            While col < MergedDateStartCol
                rTemp = .Cells(HeadingStartRow + 1, col)
                bordercells(rTemp, 2)
                rTemp = .Cells(HeadingStartRow + 2, col)
                bordercells(rTemp, 2)
                .Cells(HeadingStartRow + 2, col).value = "'(" & value2 & ")"
                value2 = value2 + 1
                col = col + 1
            End While

            ' Reset the count to the merged Date start column
            col = MergedDateStartCol
            Dim myoptions As DoD4Options
            ' In here is where we start incrementing the columns regions of work,
            ' non so good material, non critical material, non critical labour, non critical other
            ' We are now moving the report period that last 6 months in the past
            ' to the next set of X headings ... ie moving an extra 6 into the report.
            ' If there any need to group into quartely periods we print them here until we hit 
            ' the report period given
            ' AS we get to each reporting period we iterate through this until we get to the reporting period
            ' EndPeriod is moved to the next report period
            If endperiod > startperiod + 6 Then

                ' Make say start+4 end is 10 then we increment endperiod to 13 add 3 to 4, 10  to 13 increments
                If ((endperiod - (startperiod + 6)) Mod (options.GroupingCount)) <> 0 Then
                    ' This pushes endperiod up so a partial last group still gets a column. For
                    ' example, with startperiod 4, endperiod 11 and GroupingCount 3, (11 - 10) Mod
                    ' 3 is 1, so endperiod becomes 14 and the loop below writes one column for
                    ' period 13. Without the bump it would write none. endperiod is a field, so
                    ' fillFields and finish also use the raised value. GroupingCount must be at
                    ' least 1 because it is the Mod divisor here and the loop step.
                    endperiod = endperiod + options.GroupingCount
                End If
                myoptions = options
                ' Each grouped column is labelled with the last date of period i, the final period
                ' of its group. The first group ends at startperiod + 6 + GroupingCount, directly
                ' after the six single-period columns.
                For i = startperiod + (6 + myoptions.GroupingCount) To endperiod Step myoptions.GroupingCount
                    rTemp = .Cells(HeadingStartRow + 1, col)
                    bordercells(rTemp, 2)
                    .Cells(HeadingStartRow + 1, col).value = FormatDate(calc.CalculationType.getLastDateForPeriod(calc.firstdate, i))
                    rTemp = .Cells(HeadingStartRow + 2, col)
                    bordercells(rTemp, 2)
                    .Cells(HeadingStartRow + 2, col).value = "'(" & value2 & ")"
                    value2 = value2 + 1
                    col = col + 1
                    ' Stopping at ToCompleteCol allows at most four grouped columns (13 to 16),
                    ' however far endperiod reaches. fillFields and finish apply the same cap, so
                    ' data stays under its headings.
                    If (col = ToCompleteCol) Then
                        Exit For
                    End If
                Next
            End If

            While col < ToCompleteCol ' blank until to complete
                rTemp = .Cells(HeadingStartRow + 1, col)
                bordercells(rTemp, 2)
                rTemp = .Cells(HeadingStartRow + 2, col)
                bordercells(rTemp, 2)
                .Cells(HeadingStartRow + 2, col).value = "'(" & value2 & ")"
                value2 = value2 + 1
                col = col + 1
            End While
            ' merge for the forecast
            rTemp = .Range(.Cells(5, value), .Cells(5, col - 1))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(5, value), .Cells(5, col - 1))
            bordercells(rTemp, 2)

            ' The row 5 height is doubled below so the wrapped forecast heading can show on two
            ' lines.
            .Cells(HeadingStartRow, value).WrapText = True
            .Cells(HeadingStartRow, col).value = "TO COMPLETE"
            .Cells(HeadingStartRow, col).Font.Bold = True


            ' Excel treats the two corners in either order, so this covers rows 5 and 6.
            rTemp = .Range(.Cells(HeadingStartRow + 1, col), .Cells(HeadingStartRow, col))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(HeadingStartRow + 1, col), .Cells(HeadingStartRow, col))
            bordercells(rTemp, 2)

            rTemp = .Range(.Cells(HeadingStartRow + 2, col), .Cells(HeadingStartRow + 2, col))
            bordercells(rTemp, 2)

            .Cells(HeadingStartRow + 2, col).value = "'(15)"

            col = col + 1


            .Cells(HeadingStartRow, col).value = "ESTIMATE AT COMPLETION"
            .Cells(HeadingStartRow, col).Font.Bold = True
            rTemp = .Range(.Cells(HeadingStartRow + 1, col), .Cells(HeadingStartRow, col))
            mergeCells(rTemp)
            rTemp = .Range(.Cells(HeadingStartRow + 1, col), .Cells(HeadingStartRow, col))
            bordercells(rTemp, 2)

            rTemp = .Range(.Cells(HeadingStartRow + 2, col), .Cells(HeadingStartRow + 2, col))
            bordercells(rTemp, 2)

            .Cells(HeadingStartRow + 2, col).value = "'(16)"


            col = col + 1
            .Rows(5).RowHeight = CDbl(.Rows(5).RowHeight) * 2

        End With
        ' firstrow fixes the top of the data block that finish borders. The split and the repeated
        ' print rows both cover header rows 1 to 7.
        currentrow = 8
        firstrow = currentrow
        splitWindow(destsheet, currentrow - 1, 0)
        RepeatHeadingRows(destsheet, 1, currentrow - 1)

    End Sub

    Sub New()
        byCA = False
    End Sub

    Dim firstrow As Integer
    Dim options As DoD4Options
    Public byCA As Boolean
End Class
