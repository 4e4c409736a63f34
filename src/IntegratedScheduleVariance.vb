' Builds an integrated schedule variance report on an Excel worksheet. On the left is a table of
' control-account tasks with start and finish variances and traffic lights. On the right is a
' period timeline where each task gets a planned (baseline) bar and an earned bar, both split at
' the status period. Initialise must run first: it sets the shared calc, progress window and row
' cursor, and lays out the legend, header row 8 and the year/month/day timeline in rows 6 to 8
' from column 16. addTask only collects tasks; finish prints them through printTask, writes a
' totals row, optionally adds a metrics block and an overlaid line chart, draws the status line
' and closes the progress window.
Imports Microsoft.Office.Interop
Imports Office = Microsoft.Office.Core

Friend Class IntegratedScheduleVariance
    Public ReportType As String
    Public destreport As Excel.Worksheet ' destination work sheet
    Public hasNoFilters As Boolean
    Private DestCTL As Excel.Worksheet  ' destination work sheet for control sheet
    Private lastrow As Integer ' holds the last row of project data for the current CA (row before the total row)
    Public heading As String ' heading for report
    ''' <summary>
    ''' Selects which measure (cost, work and so on) the PV%, EV% and SPI figures are printed for;
    ''' set in Initialise and passed to every Print call.
    ''' </summary>
    Private myDataType As valueType
    Private calc As Calculation ' so we can access from all subs
    ''' <summary>
    ''' Number of sheet rows each task uses: a label row above, the bar row, and a label row below.
    ''' </summary>
    Private rowHeight As Integer
    Private ReportQty As Boolean
    Private ReportWork As Boolean
    Private ReportCost As Boolean
    ''' <summary>
    ''' Control-account details taken from calc in Initialise; printTask reads each task's
    ''' description from it.
    ''' </summary>
    Private CAColl As OBSCollection
    Private CAInf As OBSInfo
    ''' <summary>
    ''' Row cursor shared by printTask and finish; it starts at 10 so the first task's Planned label
    ''' row lands on row 9, directly under header row 8.
    ''' </summary>
    Private currentrow As Integer
    Private ProgressForm As frmProgress
    ''' <summary>
    ''' Counts only tasks actually printed (UseTask true) and drives the progress bar.
    ''' </summary>
    Private currentTaskNum As Integer
    Private CumulativeReport As Boolean
    Private Const early As Integer = 1
    Private Const late As Integer = 2
    Private Const baseline As Integer = 3
    ''' <summary>
    ''' Column of period 0 in the timeline; period p is drawn in column 16 + p, so columns 1 to 15
    ''' stay free for the table.
    ''' </summary>
    Private Const dateStartColumn As Integer = 16
    ''' <summary>
    ''' Initialise declares a local with the same name, so its timeline loop does not change this
    ''' field.
    ''' </summary>
    Private currentPeriod As Integer
    Private lastperiod As Integer
    Private ActualLastPeriod As Integer
    Private ActualFistPeriod As Integer
    Private inputForm As frmCrossTab
    Public errorStop As Boolean
    Public noAutosize As Boolean
    ''' <summary>
    ''' Receives every task passed to addTask; finish iterates it to print rows and, unless
    ''' whole-project totals are chosen, also uses it as the source for the totals and metrics rows.
    ''' </summary>
    Private SelectedCATotals As GroupedProjectDataBase
    ''' <summary>
    ''' Holds the checkbox state converted to Integer (True becomes -1, False 0); finish tests it
    ''' with Not, which gives 0 and -1 for these values, so the chart block runs only when the box
    ''' is unchecked.
    ''' </summary>
    Private nograph As Integer

    ''' <summary>
    ''' Must be called before addTask or finish: it sets the shared calc, totals accumulator,
    ''' progress window and row cursor, then writes the legend, header row and timeline header. The
    ''' returned hasWT is left False here.
    ''' </summary>
    Public Function Initialise(ByRef destsheet As Excel.Worksheet, ByRef inpForm As frmCrossTab, ByRef DestControl As Excel.Worksheet, ByRef currentCalculation As Calculation, ByRef heading2 As String, ByVal datatype As valueType) As Boolean
        calc = currentCalculation
        SelectedCATotals = New GroupedProjectDataBase(calc)
        nograph = inpForm.chkSVIRGnoGraphs.Checked
        destreport = destsheet
        ReportType = "Integrated"
        Dim datex As Date
        Dim periodMonth As Integer
        Dim currentYear As Integer
        Dim lastYear As Integer
        Dim quarter As Integer
        Dim lastquarter As Integer
        Dim startQuarterCol As Integer
        Dim startMonthCol As Integer
        Dim currentPeriod As Integer

        Dim hasWT As Boolean = False

        ' Set up the initial values
        inputForm = inpForm
        rowHeight = 3

        destreport.Cells(2, 10).Value = "Legend"
        destreport.Cells(2, 10).Font.Bold = True

        ' Legend rows 3 to 5 show the traffic light for values 1, 0 and -1 beside the Early, On
        ' Time and Late labels; printTask draws the same symbols from BLSV and BLFV.
        AddTrafficLight(1, destreport.Cells(3, 10))
        AddTrafficLight(0, destreport.Cells(4, 10))
        AddTrafficLight(-1, destreport.Cells(5, 10))

        destreport.Cells(3, 11).Value = "Early"
        destreport.Cells(4, 11).Value = "On Time"
        destreport.Cells(5, 11).Value = "Late"

        currentrow = 10
        heading = heading2
        ProgressForm = progressWindowLocation.GetSharedInstance.NewWindow(heading)

        ProgressForm.ProgressBar1.Maximum = 100

        ProgressForm.Show()

        ' Index of the final period; finish uses it as the last timeline column when copying
        ' headers and sizing the chart.
        lastperiod = currentCalculation.lastperiod ' work out the last period

        ActualLastPeriod = -1
        ActualFistPeriod = -1
        myDataType = datatype ' set the data type

        If myDataType = valueType.typeCost Then
            ReportCost = True
        End If


        CAColl = calc.GetCACollection

        ' add the heading to the table
        destreport.Cells(8, 1).Value = "Project"
        ' Row 8 holds the table headings in columns 1 to 15; printTask fills the same columns for
        ' each task.
        destreport.Cells(8, 1).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 2).Value = "WBS"
        destreport.Cells(8, 2).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 3).Value = calc.CAtext
        destreport.Cells(8, 3).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 4).Value = "Task Description"
        destreport.Cells(8, 4).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 5).Value = "ES"
        destreport.Cells(8, 5).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 6).Value = "EF"
        destreport.Cells(8, 6).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 7).Value = "BS"
        destreport.Cells(8, 7).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 8).Value = "BF"
        destreport.Cells(8, 8).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 9).Value = "BLSV"
        destreport.Cells(8, 9).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 10).Value = "Status"
        destreport.Cells(8, 10).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 11).Value = "BLFV"
        destreport.Cells(8, 11).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 12).Value = "Status"
        destreport.Cells(8, 12).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 13).Value = "PV%"
        destreport.Cells(8, 13).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 14).Value = "EV%"
        destreport.Cells(8, 14).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 15).Value = "P/E"
        destreport.Cells(8, 15).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Range(destreport.Cells(8, 1), destreport.Cells(8, 15)).Font.Bold = True
        ' get the time span
        ' get the time scale (months)

        Dim numOfDays As Integer

        ' Number of periods between the first and last date; the loop below writes columns for
        ' periods 0 through this value inclusive, i.e. numOfDays + 1 columns.
        numOfDays = calc.CalculationType.calculateGap(calc.firstdate, calc.lastdate) ' get the gap in days

        ' this code runs for each type
        ' find the first year in the time span and place that in the leftmost cell at top of table
        destreport.Cells(6, dateStartColumn + currentPeriod).Value = Year(datex)
        destreport.Cells(6, dateStartColumn + currentPeriod).Font.Size = 10
        destreport.Cells(6, dateStartColumn + currentPeriod).Font.Bold = True
        destreport.Cells(6, dateStartColumn + currentPeriod).HorizontalAlignment = Excel.Constants.xlCenter

        ' now loop through the time span, adding cells for year, month and days
        ' the days are added once for each type, the year and month are added only once
        datex = calc.CalculationType.getFirstPeriodDay(calc.firstdate)
        ' lastYear of 0 makes the first pass write a year label, and lastquarter is still 0, so
        ' the first pass also writes a month label, because Month is always 1 to 12.
        periodMonth = 0
        quarter = 0
        startMonthCol = 0
        startQuarterCol = 0
        lastYear = 0
        datex = calc.CalculationType.getLastPeriodDay(calc.firstdate)
        ' Year bands cycle through QBColor 10, 11, 12, 13 and back to 10, so adjacent years get
        ' different fills.
        Dim colcounter As Integer = 10

        ' Each pass handles one timeline column; datex is moved to the last day of the next
        ' period, so a period's year and month are taken from its end date.
        For currentPeriod = 0 To numOfDays
            If currentPeriod > 0 Then
                datex = calc.CalculationType.getLastPeriodDay(calc.CalculationType.StartOfNextPeriod(datex))
            End If

            currentYear = Year(datex)

            ' When the year changes, the previous year's columns (startQuarterCol to currentPeriod
            ' - 1) in row 6 are merged and filled before the new label starts; on the first pass
            ' there is nothing to close.
            If currentYear > lastYear Then
                If currentPeriod > 0 Then
                    With destreport
                        .Range(.Cells(6, dateStartColumn + startQuarterCol), .Cells(6, dateStartColumn + currentPeriod - 1)).Merge()
                        .Range(.Cells(6, dateStartColumn + startQuarterCol), .Cells(6, dateStartColumn + currentPeriod - 1)).Interior.Color = QBColor(colcounter)

                        If colcounter < 13 Then
                            colcounter += 1
                        Else
                            colcounter = 10
                        End If
                    End With
                End If

                destreport.Cells(6, dateStartColumn + currentPeriod).Value = Year(datex)
                destreport.Cells(6, dateStartColumn + currentPeriod).Font.Size = 10
                destreport.Cells(6, dateStartColumn + currentPeriod).Font.Bold = True
                destreport.Cells(6, dateStartColumn + currentPeriod).HorizontalAlignment = Excel.Constants.xlCenter
                startQuarterCol = currentPeriod
                lastYear = currentYear
            End If

            ' now work out the quarter and add that in if necessary
            quarter = Month(datex)

            ' quarter holds the month number. On a change, the previous month's span in row 7 is
            ' merged and shaded grey when the new month is even; with consecutive months, going
            ' from 1 to 2 shades January, so odd months come out grey.
            If quarter <> lastquarter Then
                If currentPeriod > 0 Then
                    With destreport
                        .Range(.Cells(7, dateStartColumn + startMonthCol), .Cells(7, dateStartColumn + currentPeriod - 1)).Merge()

                        If quarter Mod 2 = 0 Then
                            .Range(.Cells(7, dateStartColumn + startMonthCol), .Cells(7, dateStartColumn + currentPeriod - 1)).Interior.Color = RGB(196, 196, 196)
                        End If
                    End With
                End If

                destreport.Cells(7, (dateStartColumn + currentPeriod)).Value = datex.ToString("MMM")
                destreport.Cells(7, (dateStartColumn + currentPeriod)).HorizontalAlignment = Excel.Constants.xlCenter
                destreport.Cells(7, (dateStartColumn + currentPeriod)).Font.Size = 10
                destreport.Cells(7, (dateStartColumn + currentPeriod)).Font.Bold = True
                startMonthCol = currentPeriod
                lastquarter = quarter
            End If


            ' under that add the days
            If calc.CalculationType.getcalculation >= periodCalculations.CalculationType.Daily Then
                ' Day numbers and narrow columns are written only for calculation types at or
                ' above Daily in the enum order; otherwise row 8 over the timeline stays empty.
                destreport.Cells(8, (dateStartColumn + currentPeriod)).ColumnWidth = 3.86
                destreport.Cells(8, (dateStartColumn + currentPeriod)).Value = Microsoft.VisualBasic.DateAndTime.Day(datex)
            End If
        Next

        'deal with the last period
        With destreport
            ' After the loop currentPeriod equals numOfDays + 1, so currentPeriod - 1 is the last
            ' timeline column. The final month and year spans are closed here, and (quarter + 1)
            ' Mod 2 = 0 is true for an odd final month, which keeps the loop's grey pattern.
            .Range(.Cells(7, dateStartColumn + startMonthCol), .Cells(7, dateStartColumn + currentPeriod - 1)).Merge()

            If ((quarter + 1) Mod 2 = 0) Then
                .Range(.Cells(7, dateStartColumn + startMonthCol), .Cells(7, dateStartColumn + currentPeriod - 1)).Interior.Color = RGB(196, 196, 196)
            End If

            .Range(.Cells(6, dateStartColumn + startQuarterCol), .Cells(6, dateStartColumn + currentPeriod - 1)).Merge()
            .Range(.Cells(6, dateStartColumn + startQuarterCol), .Cells(6, dateStartColumn + currentPeriod - 1)).Interior.Color = QBColor(colcounter)
        End With

        Return hasWT
    End Function

    ''' <summary>
    ''' Draws a task bar as up to two rectangles split at the status period: periods up to status in
    ''' QBColor 3 (planned) or 0 (earned), periods after it in 8 or 11. Planned bars fill the top
    ''' half of the row and earned bars the bottom half, so both share one row. Example: start 2,
    ''' end 7, status 4 gives one rectangle over columns 18 to 20 and one over 21 to 23.
    ''' </summary>
    Private Sub Bar(ByRef row As Integer, ByRef startPeriod As Integer, ByRef endperiod As Integer, ByRef statusPeriod As Integer, ByRef plannedBar As Boolean)
        ' row,start, end and stats are the relative plan periods (column index = period index + 16)
        ' planned bar set to true for planned bars, false for earned
        ' first draw the bar up to and including status
        Dim startRange As Excel.Range
        Dim endRange As Excel.Range

        ' The part before status exists only when the bar starts on or before status; it ends at
        ' the earlier of end and status.
        If startPeriod <= statusPeriod Then

            startRange = destreport.Cells(row, dateStartColumn + startPeriod)
            endRange = destreport.Cells(row, dateStartColumn + IIf(endperiod > statusPeriod, statusPeriod, endperiod))
            ' Width runs from the left edge of the start cell to the right edge of the end cell,
            ' so both end periods are fully covered; the height is half the cell.
            With destreport.Shapes.AddShape(Office.MsoAutoShapeType.msoShapeRectangle, CType(startRange.Left, Single), CType(IIf(plannedBar, startRange.Top, startRange.Top + startRange.Height / 2), Single), CType(endRange.Left + endRange.Width - startRange.Left, Single), CType(startRange.Height / 2, Single)).Fill
                .Solid()
                .ForeColor.RGB = QBColor(IIf(plannedBar, 3, 0))
            End With
        End If

        ' now draw the bar after status
        If endperiod >= statusPeriod Then
            ' After status the rectangle begins at the later of start and status + 1, so it does
            ' not overlap the first part.
            startRange = destreport.Cells(row, dateStartColumn + IIf(startPeriod > statusPeriod, startPeriod, statusPeriod + 1))
            endRange = destreport.Cells(row, dateStartColumn + endperiod)
            With destreport.Shapes.AddShape(Office.MsoAutoShapeType.msoShapeRectangle, CType(startRange.Left, Single), CType(IIf(plannedBar, startRange.Top, startRange.Top + startRange.Height / 2), Single), CType(endRange.Left + endRange.Width - startRange.Left, Single), CType(startRange.Height / 2, Single)).Fill
                .Solid()
                .ForeColor.RGB = QBColor(IIf(plannedBar, 8, 11))
            End With
        End If
    End Sub

    ''' <summary>
    ''' Only collects the task; nothing is written until finish prints every collected task and uses
    ''' the same collection for the CA selection totals.
    ''' </summary>
    Public Sub addTask(ByRef currenttask As CATask)
        SelectedCATotals.addItem(currenttask)
    End Sub

    ''' <summary>
    ''' Writes one task across three rows: the table and both bars on currentrow, planned PV% values
    ''' on the row above and earned EV% values on the row below, then advances currentrow by
    ''' rowHeight. Tasks with UseTask false are skipped but still update the progress bar.
    ''' </summary>
    Public Sub printTask(ByRef currenttask As CATask)
        ' go through the task data checking if we need to report it

        If currenttask.UseTask Then
            ' print the project detail table
            CAInf = CAColl.getCADetails(currenttask.ReportingField)

            Dim earlyPeriod As Integer

            earlyPeriod = lastperiod

            ' add the data to the table, top line first
            destreport.Cells(currentrow, 1).Value = calc.projectname()
            formatCells(destreport.Cells(currentrow, 1), dateStartColumn)
            destreport.Cells(currentrow, 2).Value = currenttask.WBS
            formatCells(destreport.Cells(currentrow, 2), dateStartColumn)
            destreport.Cells(currentrow, 3).Value = currenttask.ReportingField
            formatCells(destreport.Cells(currentrow, 3), dateStartColumn)
            destreport.Cells(currentrow, 4).Value = CAInf.description
            formatCells(destreport.Cells(currentrow, 4), dateStartColumn)
            destreport.Cells(currentrow, 5).Value = FormatDate(currenttask.StartDate)
            destreport.Cells(currentrow, 6).Value = FormatDate(currenttask.EndDate)
            destreport.Cells(currentrow, 7).Value = FormatDate(currenttask.baselineStartDate)
            destreport.Cells(currentrow, 8).Value = FormatDate(currenttask.baselineEndDate)
            ' BLSV and BLFV values go in columns 9 and 11, with their traffic lights in 10 and 12,
            ' using the legend's symbols.
            currenttask.printBLSV(True, destreport.Cells(currentrow, 9))
            formatdaterange(destreport.Range(destreport.Cells(currentrow, 5), destreport.Cells(currentrow, 8)))
            AddTrafficLight(currenttask.BLSV(True), destreport.Cells(currentrow, 10))
            currenttask.printBLFV(True, destreport.Cells(currentrow, 11))
            AddTrafficLight(currenttask.BLFV(True), destreport.Cells(currentrow, 12))
            ' Columns 13 and 14 show PV% and EV% for the status period alone, with start and end
            ' both set to statusPeriod.
            currenttask.PrintPVpercent(myDataType, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 13))
            currenttask.PrintEVpercent(myDataType, True, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 14))


            ' now print the bar down the page with integrated var
            ' first work out the time that the bar runs from
            ' latest planned from baseline start to baseline end, earned from start to end, till status

            Dim startcol, endcol, statuscol As Integer

            statuscol = calc.statusPeriod

            destreport.Cells(currentrow - 1, 15).Value = "Planned"
            destreport.Cells(currentrow + 1, 15).Value = "Earned"
            ' The planned bar uses baseline dates, turned into period indexes by counting periods
            ' from calc.firstdate; these indexes match the timeline columns laid out in
            ' Initialise.
            startcol = calc.CalculationType.calculateGap(calc.firstdate, currenttask.baselineStartDate)
            endcol = calc.CalculationType.calculateGap(calc.firstdate, currenttask.baselineEndDate)
            Bar(currentrow, startcol, endcol, statuscol, True)
            ' Per-period PV% is printed in the row above, starting at the bar's first column, so
            ' the figures sit over the planned bar's span.
            currenttask.PrintPVpercent(myDataType, startcol, endcol, destreport.Cells(currentrow - 1, dateStartColumn + startcol))
            destreport.Range(destreport.Cells(currentrow - 1, startcol + dateStartColumn), destreport.Cells(currentrow - 1, endcol + dateStartColumn)).Font.Size = 8
            ' The earned bar uses the current start and end dates instead of the baseline ones.
            startcol = calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate)
            endcol = calc.CalculationType.calculateGap(calc.firstdate, currenttask.EndDate)
            Bar(currentrow, startcol, endcol, statuscol, False)
            currenttask.PrintEVpercent(myDataType, True, startcol, endcol, destreport.Cells(currentrow + 1, startcol + dateStartColumn))
            destreport.Range(destreport.Cells(currentrow + 1, startcol + dateStartColumn), destreport.Cells(currentrow + 1, endcol + dateStartColumn)).Font.Size = 8
            destreport.Range(destreport.Cells(currentrow + 1, startcol + dateStartColumn), destreport.Cells(currentrow + 1, endcol + dateStartColumn)).VerticalAlignment = Excel.Constants.xlTop
            destreport.Rows(currentrow - 1).RowHeight = 19.5
            destreport.Rows(currentrow + 1).RowHeight = 19.5
            ' Example: a task at row 10 uses rows 9 to 11, and the next one is placed at 13 and
            ' uses rows 12 to 14.
            currentrow = currentrow + rowHeight
            currentTaskNum = currentTaskNum + 1

        End If

        ' Progress runs from 0 to 80 percent over the filtered CA count; finish takes it from 80
        ' to 100.
        ProgressForm.ProgressBar1.Value = CInt(currentTaskNum / calc.filteredCACollection.Count * 80)

    End Sub

    ''' <summary>
    ''' Returns the shape whose name is "Chart" followed by the highest number, or Nothing if there
    ''' is none. The text after the first five characters is converted implicitly to Integer, so
    ''' "Chart 3" gives 3, while a non-numeric suffix makes the conversion throw. Because
    ''' headingValue starts at 0, a shape numbered 0 or below is never picked.
    ''' </summary>
    Private Function getLatestChartShape(ByRef sheet As Excel.Worksheet) As Excel.Shape
        Dim counter As Integer
        Dim latestShape As Excel.Shape
        Dim testShape As Excel.Shape
        Dim headingValue As Integer
        Dim currentValue As Integer

        latestShape = Nothing
        For counter = 1 To sheet.Shapes.Count
            testShape = sheet.Shapes.Item(counter)

            If Left(testShape.Name, 5) = "Chart" Then ' if this is a chart then
                ' find the latest heading
                currentValue = Right(testShape.Name, Len(testShape.Name) - 5)

                If currentValue > headingValue Then
                    headingValue = currentValue
                    latestShape = testShape
                End If
            End If

        Next

        Return latestShape
    End Function

    ''' <summary>
    ''' Completes the report after all addTask calls: prints the tasks, writes totals, optionally
    ''' builds the metrics block and chart, then draws the status line and page headers. With
    ''' errorStop set it only closes the progress window.
    ''' </summary>
    Public Sub finish(ByRef calculateddata As Calculation)
        If errorStop = True Then
            progressWindowLocation.GetSharedInstance.CloseForm(ProgressForm)
            Exit Sub
        End If
        ' adds the totaling row then autofits
        Dim col As Integer
        Dim counter As Integer
        Dim task As CATask
        Dim maxwidth As Double
        Dim chartwidth As Double


        ' The workbook is activated first because Select works only on a sheet in the active
        ' workbook.
        CType(destreport.Parent, Excel._Workbook).Activate()

        destreport.Select()

        ' Printing happens here, so every task row is laid out before the totals row takes
        ' currentrow.
        For Each task In SelectedCATotals.Items
            printTask(task)
        Next

        ProgressForm.ProgressBar1.Value = 80

        Dim writestring As PeriodDataBase
        Dim reportgraph As Integer
        Dim row As Integer
        Dim graphObject As Excel.ChartObject
        Dim low As Integer
        Dim row1 As Integer
        Dim resizeCount As Integer


        ' Totals come either from the whole calculation or from the tasks collected by addTask;
        ' both are used through the PeriodDataBase type.
        If inputForm.optSVIRGTotalProjectValue.Checked = True Then
            writestring = calc
        Else
            writestring = SelectedCATotals
        End If

        destreport.Cells(currentrow, 1).Value = IIf(inputForm.optSVIRGTotalProjectValue.Checked, "Project Totals", "CA Selection Totals")
        destreport.Cells(currentrow, 1).Font.Bold = True

        low = calc.statusPeriod
        reportgraph = lastperiod

        ' The totals row shows status-period PV% and EV% in the same columns 13 and 14 as the task
        ' rows.
        writestring.PrintPVpercent(myDataType, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 13))
        writestring.PrintEVpercent(myDataType, True, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 14))
        ' do autofit once - do it when there is no chart
        destreport.Range(col2Str(1) & ":" & col2Str(14)).EntireColumn.AutoFit()
        ' now draw boxes around width sections - all the columns in at of the headers before the days
        ' the heading boxes runs from row 8 to currentrow in each of these we need to draw a box
        For col = 1 To 14
            ' Each of columns 1 to 14 gets one outline from the header row to the totals row, plus
            ' a separate box around its totals cell, instead of borders on every cell.
            destreport.Range(destreport.Cells(8, col), destreport.Cells(currentrow, col)).BorderAround(Excel.XlLineStyle.xlContinuous,
                                               Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            destreport.Cells(currentrow, col).BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThin,
                                             Excel.XlColorIndex.xlColorIndexAutomatic)
        Next

        If Not nograph Then
            ' now do the bar chart
            ' just put it 1 row below the total
            currentrow += 1
            ' row1 marks where the copied header starts; the six metric rows follow at row1 + 3 to
            ' row1 + 8.
            row1 = currentrow

            ' first do the heading for the bar chart
            With destreport
                ' Copies the year, month and day header (rows 6 to 8) for periods 0 to lastperiod
                ' so the metric rows get their own timeline labels.
                .Range(.Cells(6, dateStartColumn), .Cells(8, dateStartColumn + reportgraph)).Copy(.Cells(currentrow, dateStartColumn))
            End With

            currentrow += 3

            destreport.Cells(currentrow, 15).Value = "Period PV%"

            ' The row order matters: the chart below reads cumulative PV% and EV% from currentrow
            ' + 2 and currentrow + 3.
            writestring.PrintPVpercentRP(myDataType, 0, calc.lastperiod, destreport.Cells(currentrow, dateStartColumn))

            destreport.Cells(currentrow + 1, 15).Value = "Period EV%"

            writestring.PrintEVpercentRP(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow + 1, dateStartColumn))

            destreport.Cells(currentrow + 2, 15).Value = "Cum PV%"
            writestring.PrintPVpercent(myDataType, 0, calc.lastperiod, destreport.Cells(currentrow + 2, dateStartColumn))

            destreport.Cells(currentrow + 3, 15).Value = "Cum EV%"
            writestring.PrintEVpercent(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow + 3, dateStartColumn))
            destreport.Cells(currentrow + 4, 15).Value = "SPI"
            writestring.PrintSPI(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow + 4, dateStartColumn))
            destreport.Cells(currentrow + 5, 15).Value = "SPI(t)"
            writestring.PrintSPIt(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow + 5, dateStartColumn))

            destreport.Cells(currentrow + 5, 15).EntireColumn.AutoFit()

            ' first get the width of all columns

            For counter = 0 To reportgraph
                ' Each timeline column is autofitted to find the widest, then all are set to that
                ' width. Every period then has the same width, which matches the even category
                ' spacing of the line chart laid over them.
                destreport.Range(col2Str(dateStartColumn + counter) & ":" & col2Str(dateStartColumn + counter)).EntireColumn.AutoFit()
                If destreport.Range(col2Str(dateStartColumn + counter) & ":" & col2Str(dateStartColumn + counter)).ColumnWidth > maxwidth Then
                    maxwidth = destreport.Range(col2Str(dateStartColumn + counter) & ":" & col2Str(dateStartColumn + counter)).ColumnWidth
                End If
            Next counter

            ' now that we know the max width widen all the columns
            For counter = 0 To reportgraph
                destreport.Range(col2Str(dateStartColumn + counter) & ":" & col2Str(dateStartColumn + counter)).ColumnWidth = maxwidth
            Next


            ' Boxes each metric cell; rows row1 + 3 to row1 + 8 are exactly currentrow to
            ' currentrow + 5.
            For counter = 0 To reportgraph
                ' draw a box around all graph rows in the column
                For row = row1 + 3 To row1 + 8
                    destreport.Cells(row, dateStartColumn + counter).BorderAround(Excel.XlLineStyle.xlContinuous,
                                   Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                Next
            Next

            ' now put a graph on the report
            ' get the start and end dates
            Dim Chartheigh As Double
            Dim charttop As Double
            Dim chartleft As Double

            ' The chart overlays the task area: from the left of column 16 to 5 points past the
            ' start of the column after lastperiod, and from the top of row 9 to the top of row
            ' row1 - 1.
            chartwidth = destreport.Columns(dateStartColumn + reportgraph + 1).Left + 5 - destreport.Columns(dateStartColumn).Left
            chartleft = destreport.Columns(dateStartColumn).Left
            charttop = destreport.Cells(9, dateStartColumn).Top
            Chartheigh = destreport.Cells(row1 - 1, dateStartColumn).Top - destreport.Cells(9, dateStartColumn).Top

            graphObject = destreport.ChartObjects.add(Left:=chartleft, Width:=chartwidth, Top:=charttop, Height:=Chartheigh)

            With graphObject.Chart
                .ChartType = Excel.XlChartType.xlLine
                ' The source is two rows read by rows: column 15 through the last period column on
                ' currentrow + 2 (Cum PV%) and currentrow + 3 (Cum EV%), so the column 15 labels
                ' become series names. resizeCount is not assigned in this method, so it is zero
                ' here.
                .SetSourceData(EVEglobals.ExcelApp.Worksheets(destreport.Name).Range(col2Str(15) & CStr(currentrow + 2 + resizeCount) & ":" & col2Str(dateStartColumn + reportgraph) & CStr(currentrow + 2) & "," & col2Str(15) & CStr(currentrow + 3) & ":" & col2Str(dateStartColumn + reportgraph) & CStr(currentrow + 3)), Excel.XlRowCol.xlRows)
                .Location(Excel.XlChartLocation.xlLocationAsObject, destreport.Name)

                ' and format the chart - destreport is a work sheet

                .ChartArea.Fill.Visible = Office.MsoTriState.msoFalse

                ' for numeric axis it is  xlValue	An axis displaying numeric values.

                .Axes.item(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).MaximumScale = 1.0
                ' The value scale is fixed at 0 to 1 whatever the data, and both axes are then
                ' hidden.
                .Axes.item(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).MinimumScale = 0
                .HasAxis(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary) = False
                .HasAxis(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary) = False

                .HasDataTable = False
                .HasLegend = True

                .Axes.item(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).HasMajorGridlines = False

                ' Borders and fills are removed and the plot area is moved to the chart's
                ' top-left, so the task bars underneath show through the chart.
                .ChartArea.Border.LineStyle = 0
                .ChartArea.Interior.ColorIndex = Excel.Constants.xlNone

                .PlotArea.Interior.ColorIndex = Excel.Constants.xlNone
                .PlotArea.Border.LineStyle = 0
                .PlotArea.Left = 0
                .PlotArea.Top = 0


                ' Series formatting is wrapped in Try so a chart with fewer than two series does
                ' not stop the report.
                Try
                    .SeriesCollection(1).Border.Weight = Excel.XlBorderWeight.xlThick
                    .SeriesCollection(1).Border.Colorindex = 5
                    .SeriesCollection(2).Border.Weight = Excel.XlBorderWeight.xlThick
                    .SeriesCollection(2).Border.Colorindex = 10
                Catch
                End Try
                ' chartwidth becomes the span from the left of column 16 to 5 points past the
                ' right edge of the last period column; it is reused after this block to set the
                ' plot area's inside width.
                chartwidth = destreport.Cells(currentrow, dateStartColumn + reportgraph).Left + destreport.Cells(currentrow, dateStartColumn + reportgraph).Width + 5 - destreport.Cells(currentrow, dateStartColumn).Left
                .PlotArea.Width = chartwidth
                ' Moves currentrow past the metric block: with resizeCount zero this adds 8 for
                ' work data and 6 otherwise.
                currentrow = currentrow + IIf(myDataType = valueType.typeWork, 8, 6) + (resizeCount * 2) + IIf(resizeCount > 0, 1, 0)

            End With
        End If

        ' draw the status line
        If calc.statusInProject Then
            ' The line sits on the left edge of column 17 + statusPeriod, which is the right edge
            ' of the status period's column (16 + statusPeriod). It runs from the top of row 6 to
            ' the top of row currentrow + 1 and is brought in front of the bars and the chart.
            With destreport.Shapes.AddLine(destreport.Cells(currentrow, (17 + calc.statusPeriod)).Left, destreport.Cells(6, 1).Top, destreport.Cells(currentrow, (17 + calc.statusPeriod)).Left, destreport.Cells(currentrow + 1, 1).Top)
                .Line.DashStyle = Office.MsoLineDashStyle.msoLineDash
                .Line.Weight = 3
                .Line.ForeColor.RGB = RGB(255, 0, 0)
                .ZOrder(Microsoft.Office.Core.MsoZOrderCmd.msoBringToFront)
            End With
        End If

        Dim pageSetup As Excel.PageSetup


        pageSetup = destreport.PageSetup
        addPageHeaders(pageSetup, calculateddata.projectname(), True, destreport)
        destreport.Cells(1, 1).Select()

        Try
            ' Makes the plot area's inside width equal chartwidth, since Width - InsideWidth is
            ' the margin around the plot interior. When the sheet has no chart, ChartObjects(1)
            ' fails and the Catch skips this step.
            With destreport.ChartObjects(1).Chart.PlotArea
                .Width = .Width - .InsideWidth + chartwidth
            End With
        Catch
            ' could be no graph
        End Try


        ProgressForm.ProgressBar1.Value = 100
        progressWindowLocation.GetSharedInstance.CloseForm(ProgressForm)

    End Sub

End Class
