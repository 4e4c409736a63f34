' Builds an earned-value "integrated" report on an Excel worksheet. It has a table of cost
' accounts with BAC and EAC values, weights, PV% and EV%, beside a Gantt-style period grid with
' planned and actual bars, and can add a per-period table with a column chart and a cumulative
' line chart laid over the task rows. The caller runs Initialise first, which writes the heading
' rows and the period timeline from the shared Calculation. It then calls addtask for each
' selected task so SelectedTaskTotals accumulates, and finally finish, which prints every
' accumulated task through Printtask, writes totals, builds the charts and closes the progress
' window. Period p of the calculation is placed in column 13+p, and rows are placed by currentrow,
' which each step advances. The frmCrossTab options for spent columns, total basis and no graphs
' are read at each stage and set how many columns, rows and chart series appear.
Option Explicit On

Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports assist = EVEngine.Utils
''' <summary>
''' Holds the state of one report run; Initialise, addtask and finish are called in that order on
''' one instance, and the fields carry the sheet, the calculation and the running row between those
''' calls.
''' </summary>
Friend Class IntegratedReport

#Region "report properties"
    ''' <summary>
    ''' Set to "Integrated" by Initialise.
    ''' </summary>
    Public ReportType As String
#End Region

#Region "private member variables"
    ''' <summary>
    ''' Sheet the report is written to; it is assigned in Initialise and every later call draws on
    ''' it.
    ''' </summary>
    Public destreport As Excel.Worksheet
    Public hasNoFilters As Boolean
    Dim DestCTL As Excel.Worksheet
    Dim lastrow As Integer 'this stores the last , complete/finalised row
    Public heading As String 'the heading is the label in the type column
    Dim myDataType As valueType
    Dim CAColl As OBSCollection 'this is set to the Cost account sort code to report on.
    Dim CAInf As OBSInfo 'this si the details of the CA
    ''' <summary>
    ''' Main row of the task being written. It starts at 10, so the first task's Planned row is 9,
    ''' directly under heading row 8. It grows by rowHeight for each printed task and by the table
    ''' rows in finish.
    ''' </summary>
    Dim currentrow As Integer
    Dim calc As Calculation 'the calculateddata passed form the first form.
    ''' <summary>
    ''' Base of 3 rows (Planned, main, Earned) plus one for each spent checkbox, set in Initialise;
    ''' with both checked a task block takes 5 rows.
    ''' </summary>
    Private rowHeight As Integer 'number of rows used by a CATASK output
    ''' <summary>
    ''' Filled only by addtask. finish iterates it to print the tasks and, when the selection basis
    ''' is chosen, uses it as the denominator for weights and as the source of totals and charts.
    ''' </summary>
    Dim SelectedTaskTotals As GroupedProjectDataBase 'This accumulates totals for the selected tasks.
    Dim ReportQty As Boolean
    Dim ReportWork As Boolean
    Dim ReportCost As Boolean
    Dim ProgressForm As frmProgress
    Dim currentTaskNum As Integer
    Dim CumulativeReport As Boolean
    Const early = 1, late = 2, baseline = 3
    Dim currentPeriod As Integer
    Dim lastperiod As Integer
    Dim ActualLastPeriod As Integer
    Dim ActualFistPeriod As Integer
    Dim inputForm As frmCrossTab
    Dim tasknum As Integer
    Public errorStop As Boolean
    Public noAutosize As Boolean
    ''' <summary>
    ''' Holds CInt of the no-graphs checkbox, which in VB is -1 when checked and 0 when not; finish
    ''' builds the period table and charts only when it is 0.
    ''' </summary>
    Private nograph As Integer
#End Region

    ''' <summary>
    ''' Stores the calculation, form and sheet for the later calls, sizes rowHeight from the spent
    ''' checkboxes and opens a progress window. It writes the fixed column headings in row 8, then
    ''' lays out the timeline from column 13: merged year cells in row 6, merged month cells in row
    ''' 7 and, for some calculation types, day numbers in row 8. addtask and finish rely on calc,
    ''' inputForm, destreport and SelectedTaskTotals being set here.
    ''' </summary>
    Public Function Initialise(ByRef destsheet As Excel.Worksheet, ByRef inpForm As frmCrossTab, ByRef DestControl As Excel.Worksheet, ByRef currentCalculation As Calculation, ByRef heading2 As String, ByVal datatype As valueType) As Boolean

        calc = currentCalculation
        ReportType = "Integrated"

        Dim firstd As Integer 'Note this is the day of the month FOR Period 1 so that it can be printed in the calacreport table
        ' The first and last months and years covered by the calacreport
        Dim ff As Date

        Dim NoError As Boolean = False
        inputForm = inpForm
        rowHeight = 3
        ' Created empty here, so running Initialise again on the same instance discards any
        ' selection already added through addtask.
        SelectedTaskTotals = New GroupedProjectDataBase(calc)
        nograph = CInt(inpForm.chkIRGnoGraphs.Checked)

        ' Each spent option adds one row to every task block; with both, the block is Planned,
        ' main, Earned, SPT1, SPT2.
        If inputForm.chkIRGSPT1.Checked Then rowHeight += 1
        If inputForm.chkIRGSPT2.Checked Then rowHeight += 1

        currentrow = 10
        heading = heading2

        ' This window is closed only at the end of finish, on both its normal and its errorStop
        ' path.
        ProgressForm = progressWindowLocation.GetSharedInstance.NewWindow(heading)
        ProgressForm.Show()
        lastperiod = currentCalculation.lastperiod
        ActualLastPeriod = -1
        ActualFistPeriod = -1
        destreport = destsheet

        myDataType = datatype
        If myDataType = valueType.typeCost Then ReportCost = True

        ' CAColl supplies the description for each task's reporting field in Printtask.
        CAColl = calc.GetCACollection

        'start of calacreport
        'printout type downwards and sig figs across - heading  a title for the type in row 8.
        'format cells here as you want them all the same.
        destreport.Cells(8, 1).value = calc.CAtext
        destreport.Cells(8, 1).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 2).value = "Description"
        destreport.Cells(8, 2).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 3).value = "BAC Value"
        destreport.Cells(8, 3).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 4).value = "EAC Value"
        destreport.Cells(8, 4).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 5).value = "BAC Weight"
        destreport.Cells(8, 5).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 6).value = "EAC Weight"
        destreport.Cells(8, 6).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 7).value = "PV%"
        destreport.Cells(8, 7).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        destreport.Cells(8, 8).value = "EV%"
        destreport.Cells(8, 8).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        ' The spent headings fill column 9 first. With only %Spent(EAC) chosen it moves into
        ' column 9, so columns 9 and 10 hold whichever options are selected, BAC before EAC;
        ' Printtask and finish place values the same way.
        If inputForm.chkIRGSPT1.Checked Then
            destreport.Cells(8, 9).value = "%Spent(BAC)"
            destreport.Cells(8, 9).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        End If
        If inputForm.chkIRGSPT2.Checked Then
            If inputForm.chkIRGSPT1.Checked Then
                destreport.Cells(8, 10).value = "%Spent(EAC)"
                destreport.Cells(8, 10).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            Else
                destreport.Cells(8, 9).value = "%Spent(EAC)"
                destreport.Cells(8, 9).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            End If
        End If

        ' Bolds columns 1 to 10 of the heading row whether or not the spent columns are present.
        destreport.Range(destreport.Cells(8, 1), destreport.Cells(8, 10)).Font.Bold = True
        ' For work reports only the two value headings written above are reworded; the weight and
        ' percent headings stay the same.
        If myDataType = valueType.typeWork Then
            destreport.Cells(8, 3).value = "Budget Hours"
            destreport.Cells(8, 4).value = "EAC Hours"
        End If

        'get begin and end dates for cursors
        Dim gap As Integer = calc.CalculationType.calculateGap(calc.firstdate, calc.lastdate)

        'merge years and months
        destreport.Cells(6, 13 + firstd).value = ff.Year
        destreport.Cells(6, 13 + firstd).Font.Size = 10
        destreport.Cells(6, 13 + firstd).Font.Bold = True
        destreport.Cells(6, 13 + firstd).HorizontalAlignment = Excel.Constants.xlCenter

        Dim bdate As Date = calc.CalculationType.getFirstPeriodDay(calc.firstdate) 'starting month
        Dim lastmonth As Integer = 0
        Dim monthstartcol As Integer = 0
        Dim lastyear As Integer = 0
        Dim yearstartcol As Integer = 0
        Dim nextcolcount As Integer
        Dim nmonth As Integer
        Dim month As Integer
        ' edate starts as the last day of the first period; from the second iteration the loop
        ' steps it one period at a time, so iteration n holds the last day of period n.
        Dim edate As Date = calc.CalculationType.getLastPeriodDay(calc.firstdate)
        ' Year bands take QBColor indexes 10 to 15 in turn, wrapping back to 10 after 15.
        Dim firstcolour As Integer = 10

        ' Runs gap+1 times, one column per period, with period n in column 13+n. A year or month
        ' heading is written where it first appears and is merged back over its run when the next
        ' one starts. Example: periods ending Nov, Dec, Jan, Feb across a year change give gap 3;
        ' at Jan, row 6 columns 13 to 14 are merged in colour 10 and the new year is written in
        ' column 15.
        For nextcolcount = 0 To gap

            'number of periods currently supported is monthly and weekly
            If nextcolcount > 0 Then
                edate = calc.CalculationType.getLastPeriodDay(calc.CalculationType.StartOfNextPeriod(edate))
            End If

            nmonth = edate.Year
            ' lastyear starts at 0, so the first period always opens a year group; lastmonth
            ' starts at 0 in the same way for the month test below.
            If nmonth > lastyear Then
                If nextcolcount > 0 Then  'can't do merge on first entry
                    'Merge Previous Group on years
                    'link colours ro merged areas of years
                    With destreport
                        ' The merge covers the finished year group, from its first column to the
                        ' column just before the current one.
                        .Range(.Cells(6, 13 + yearstartcol), .Cells(6, 13 + nextcolcount - 1)).Merge()
                        .Range(.Cells(6, 13 + yearstartcol), .Cells(6, 13 + nextcolcount - 1)).Interior.Color = QBColor(firstcolour)
                    End With
                    If firstcolour < 15 Then
                        firstcolour += 1
                    Else
                        firstcolour = 10
                    End If
                End If

                destreport.Cells(6, 13 + nextcolcount).value = edate.Year
                destreport.Cells(6, 13 + nextcolcount).Font.Size = 10
                destreport.Cells(6, 13 + nextcolcount).Font.Bold = True
                destreport.Cells(6, 13 + nextcolcount).HorizontalAlignment = Excel.Constants.xlCenter
                yearstartcol = nextcolcount
                lastyear = nmonth

            End If

            month = edate.Month
            ' The finished month group is shaded grey when the new month is even. Groups for
            ' January to November therefore alternate, odd months grey and even months plain, and
            ' a December group stays plain because January is odd. Example: reaching Feb shades
            ' the Jan group.
            If month <> lastmonth Then
                If nextcolcount > 0 Then 'can't do merge on first entry before it is filled. 
                    'Merge Previous Month Group
                    With destreport
                        .Range(.Cells(7, 13 + monthstartcol), .Cells(7, 13 + nextcolcount - 1)).Merge()
                        If (month Mod 2) = 0 Then .Range(.Cells(7, 13 + monthstartcol), .Cells(7, 13 + nextcolcount - 1)).Interior.Color = RGB(196, 196, 196)
                    End With
                End If

                destreport.Cells(7, 13 + nextcolcount).value = edate.ToString("MMM")
                destreport.Cells(7, 13 + nextcolcount).HorizontalAlignment = Excel.Constants.xlCenter
                destreport.Cells(7, 13 + nextcolcount).Font.Size = 10
                destreport.Cells(7, 13 + nextcolcount).Font.Bold = True
                monthstartcol = nextcolcount
                lastmonth = month
            End If

            ' When getcalculation returns 1 or more, each period column is narrowed to 3.86 and
            ' row 8 shows the day of the period's last day, so several periods inside one month
            ' can be told apart; otherwise row 8 stays empty over the timeline.
            If calc.CalculationType.getcalculation >= 1 Then
                destreport.Cells(8, 13 + nextcolcount).ColumnWidth = 3.86
                destreport.Cells(8, 13 + nextcolcount).value = edate.Day
            End If

        Next

        'Merge Ending Month and Year Rows
        With destreport
            ' After the For loop nextcolcount equals gap+1, so nextcolcount-1 is the last period
            ' column. These lines close the final month and year groups, which no later heading
            ' merged inside the loop.
            .Range(.Cells(7, 13 + monthstartcol), .Cells(7, 13 + nextcolcount - 1)).Merge()
            ' (month+1) Mod 2 = 0 holds when the last month is odd, the same shading choice the
            ' loop makes for an odd month's group.
            If (month + 1) Mod 2 = 0 Then .Range(.Cells(7, 13 + monthstartcol), .Cells(6, 13 + nextcolcount - 1)).Interior.Color = RGB(196, 196, 196)
            .Range(.Cells(6, 13 + yearstartcol), .Cells(6, 13 + nextcolcount - 1)).Merge()
            .Range(.Cells(6, 13 + yearstartcol), .Cells(6, 13 + nextcolcount - 1)).Interior.Color = QBColor(firstcolour)
        End With

        Return NoError

    End Function

    ''' <summary>
    ''' Draws up to two half-height rectangles on a task row, one for the part up to the status
    ''' period and one for the part after it, in different colours. plannedBar puts them in the top
    ''' half of the row in colours 3 then 8; otherwise they go in the bottom half in colours 0 then
    ''' 11. Periods are column offsets from 13. Example: start 2, end 6, status 4 gives a shape over
    ''' columns 15 to 17 and another over columns 18 to 19. A bar ending before the status period
    ''' gets only the first shape, and one starting after it gets only the second.
    ''' </summary>
    Private Sub Bar(ByRef row As Integer, ByRef startPeriod As Integer, ByRef endperiod As Integer, ByRef statusPeriod As Integer, ByRef plannedBar As Boolean)
        Dim startr, endr As Excel.Range
        If startPeriod <= statusPeriod Then
            startr = destreport.Cells(row, 13 + startPeriod)
            endr = destreport.Cells(row, 13 + IIf(endperiod > statusPeriod, statusPeriod, endperiod))
            ' Width runs from the left edge of the start cell to the right edge of the end cell,
            ' so a one-period bar covers exactly one column.
            With destreport.Shapes.AddShape(Core.MsoAutoShapeType.msoShapeRectangle, CSng(startr.Left), CSng(IIf(plannedBar, startr.Top, startr.Top + (startr.Height / 2))), CSng((endr.Left + endr.Width) - startr.Left), CSng(startr.Height / 2)).Fill
                .Solid()
                .ForeColor.RGB = QBColor(CInt(IIf(plannedBar, 3, 0)))
            End With
        End If
        If endperiod >= statusPeriod Then
            startr = destreport.Cells(row, 13 + IIf(startPeriod > statusPeriod, startPeriod, statusPeriod + 1))
            endr = destreport.Cells(row, 13 + endperiod)
            With destreport.Shapes.AddShape(Core.MsoAutoShapeType.msoShapeRectangle, CSng(startr.Left), CSng(IIf(plannedBar, startr.Top, startr.Top + (startr.Height / 2))), CSng((endr.Left + endr.Width) - startr.Left), CSng(startr.Height / 2)).Fill
                .Solid()
                .ForeColor.RGB = QBColor(CInt(IIf(plannedBar, 8, 11)))
            End With
        End If

    End Sub

    ''' <summary>
    ''' Only accumulates; nothing reaches the sheet until finish replays SelectedTaskTotals.Items
    ''' through Printtask. The selection totals used as weight denominators are therefore complete
    ''' before any task row is printed.
    ''' </summary>
    Public Sub addtask(ByVal currenttask As CATask)
        SelectedTaskTotals.addItem(currenttask)
    End Sub
    'This prints the appropriate details of a task to the report and also totals up the tasks values
    Public Sub Printtask(ByVal currenttask As CATask)
        ' A task is printed only when UseTask is set and it carries data of the report's value
        ' type. And binds tighter than Or, so each has-flag is paired with its own type test.
        ' Neither operator short-circuits, so the casts to task run for every task, printed or
        ' not. Skipped tasks still advance the progress counter at the end.
        If currenttask.UseTask And (CType(currenttask, task).hasEVCost And myDataType = valueType.typeCost Or _
        CType(currenttask, task).hasWork And myDataType = valueType.typeWork Or _
        CType(currenttask, task).hasQty And myDataType = valueType.typeQty) Then 'only print wanted tasks with data of the requested type

            ' The cost-account details found by the task's reporting field supply the description
            ' in column 2.
            CAInf = CAColl.getCADetails(currenttask.ReportingField) 'THIS pick up the cainfo from a task's sort code.

            destreport.Cells(currentrow, 1).value = currenttask.ReportingField
            assist.formatCells(destreport.Cells(currentrow, 1), 32)
            destreport.Cells(currentrow, 2).value = CAInf.description
            ' Passing the status period as both start and end makes each summary cell show the
            ' value at the status period.
            currenttask.PrintBAC(myDataType, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 3))
            currenttask.PrintEAC(myDataType, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 4))
            currenttask.PrintPVpercent(myDataType, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 7))
            currenttask.PrintEVpercent(myDataType, True, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 8))
            ' With the total-project option the weight is taken against the whole calculation;
            ' otherwise it is taken against SelectedTaskTotals, the sum of the tasks passed to
            ' addtask.
            If inputForm.optIRGTotalProjectValue.Checked Then
                currenttask.PrintBACWieght(myDataType, calc, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 5))
            Else
                currenttask.PrintBACWieght(myDataType, SelectedTaskTotals, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 5))
            End If
            If inputForm.optIRGTotalProjectValue.Checked Then
                currenttask.PrintEACWieght(myDataType, calc, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 6))
            Else
                currenttask.PrintEACWieght(myDataType, SelectedTaskTotals, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 6))
            End If

            'reduce font size on numbers
            destreport.Range(destreport.Cells(currentrow, 1), destreport.Cells(currentrow, 8)).Font.Size = 10
            destreport.Range(destreport.Cells(currentrow, 1), destreport.Cells(currentrow, 2)).Font.Bold = True

            'Have added the extra bits here to insert percentSpent
            If inputForm.chkIRGSPT1.Checked Then currenttask.PrintPercentSpentBAC(myDataType, True, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 9))
            ' Uses the same column placement as the headings written in Initialise.
            If inputForm.chkIRGSPT2.Checked Then
                If inputForm.chkIRGSPT1.Checked Then
                    currenttask.PrintPercentSpentEAC(myDataType, True, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 10))
                Else
                    currenttask.PrintPercentSpentEAC(myDataType, True, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 9))
                End If
            End If
            'end of added bits

            destreport.Cells(currentrow - 1, 12).value = "Planned"  'these next bits are the gantt bar
            destreport.Cells(currentrow + 1, 12).value = "Earned"
            If inputForm.chkIRGSPT1.Checked Then destreport.Cells(currentrow + 2, 12).value = "SPT1"
            If inputForm.chkIRGSPT2.Checked Then destreport.Cells(currentrow + (rowHeight - 2), 12).value = "SPT2"

            'print Planned BAR
            With destreport

                ' The planned bar uses the baseline dates and the actual bar the current dates,
                ' each turned into a period offset from calc.firstdate by calculateGap. Both are
                ' drawn on currentrow, one in each half of the row.
                Bar(currentrow, calc.CalculationType.calculateGap(calc.firstdate, currenttask.baselineStartDate), calc.CalculationType.calculateGap(calc.firstdate, currenttask.baselineEndDate), calc.statusPeriod, True)
                Bar(currentrow, calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate), calc.CalculationType.calculateGap(calc.firstdate, currenttask.EndDate), calc.statusPeriod, False)

            End With
            ' Per-period PV% for the baseline span goes into the Planned row, starting at the
            ' column of the baseline start period, so the figures sit above the planned bar. The
            ' EV% and spent figures below use the current start period in the same way.
            currenttask.PrintPVpercent(myDataType, calc.CalculationType.calculateGap(calc.firstdate, currenttask.baselineStartDate), calc.CalculationType.calculateGap(calc.firstdate, currenttask.baselineEndDate), destreport.Cells(currentrow - 1, calc.CalculationType.calculateGap(calc.firstdate, currenttask.baselineStartDate) + 13))
            'adjust font size for below cels lso they fit better
            destreport.Range(destreport.Cells(currentrow - 1, calc.CalculationType.calculateGap(calc.firstdate, currenttask.baselineStartDate) + 13), destreport.Cells(currentrow - 1, calc.CalculationType.calculateGap(calc.firstdate, currenttask.baselineEndDate) + 13)).Font.Size = 8
            'printEV% on actuals
            currenttask.PrintEVpercent(myDataType, True, calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate), calc.CalculationType.calculateGap(calc.firstdate, currenttask.EndDate), destreport.Cells(currentrow + 1, calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate) + 13))
            'adjust font size for below cels lso they fit better
            destreport.Range(destreport.Cells(currentrow + 1, calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate) + 13), destreport.Cells(currentrow + 1, calc.CalculationType.calculateGap(calc.firstdate, currenttask.EndDate) + 13)).Font.Size = 8
            destreport.Range(destreport.Cells(currentrow + 1, calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate) + 13), destreport.Cells(currentrow + 1, calc.CalculationType.calculateGap(calc.firstdate, currenttask.EndDate) + 13)).VerticalAlignment = Excel.Constants.xlTop
            If inputForm.chkIRGSPT1.Checked Then
                currenttask.PrintPercentSpentBAC(myDataType, True, calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate), calc.CalculationType.calculateGap(calc.firstdate, currenttask.EndDate), destreport.Cells(currentrow + 2, calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate) + 13))
                'adjust font size for below cels lso they fit better
                destreport.Range(destreport.Cells(currentrow + 2, calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate) + 13), destreport.Cells(currentrow + 2, calc.CalculationType.calculateGap(calc.firstdate, currenttask.EndDate) + 13)).Font.Size = 8
            End If
            If inputForm.chkIRGSPT2.Checked Then
                currenttask.PrintPercentSpentEAC(myDataType, True, calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate), calc.CalculationType.calculateGap(calc.firstdate, currenttask.EndDate), destreport.Cells(currentrow + rowHeight - 2, calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate) + 13))
                'adjust font size for below cels lso they fit better
                destreport.Range(destreport.Cells(currentrow + rowHeight - 2, calc.CalculationType.calculateGap(calc.firstdate, currenttask.StartDate) + 13), destreport.Cells(currentrow + rowHeight - 2, calc.CalculationType.calculateGap(calc.firstdate, currenttask.EndDate) + 13)).Font.Size = 8
            End If

            ' Only the Planned and Earned rows are made taller, to fit their small-font period
            ' figures.
            destreport.Rows(currentrow - 1).RowHeight = 19.5
            destreport.Rows(currentrow + 1).RowHeight = 19.5
            currentrow += rowHeight
            tasknum += 1
        End If

        currentTaskNum += 1
        ' Advances for every task considered, printed or not, filling up to 80 percent of the bar;
        ' finish sets 80 and then 100 for the remaining work. Example: the 5th of 10 tasks sets
        ' 40.
        ProgressForm.ProgressBar1.Value = CInt((currentTaskNum / calc.filteredCACollection.Count) * 80)

    End Sub

    ''' <summary>
    ''' Returns the shape named "Chart" plus the largest number, or Nothing if no such shape has a
    ''' number above 0; finish uses it to reach the chart it has just added. Example: for "Chart 3"
    ''' and "Chart 12", Right strips the prefix, CInt reads " 12" as 12, and the second shape is
    ''' returned. A name starting with "Chart" but not followed by a number makes CInt throw.
    ''' </summary>
    Private Function getLatestChartShape(ByRef sheet As Excel.Worksheet) As Excel.Shape
        'locate the last chart added to a report so that it can be manipulated
        Dim shapeNum As Integer
        Dim retval As Excel.Shape = Nothing 'holds the last shape found.  Nothing == none found
        Dim sid As Integer 'holds the id of the last chart found

        Dim shr As Excel.Shape
        For shapeNum = 1 To sheet.Shapes.Count
            shr = sheet.Shapes.Item(shapeNum)
            'get shape name
            'strip name of Chart
            'get chart value
            If Left(shr.Name, 5) = "Chart" Then
                Dim tempsid As Integer = CInt(Right(shr.Name, Len(shr.Name) - 5))
                ' sid starts at 0, so only numbers above 0 are taken.
                If tempsid > sid Then
                    sid = tempsid
                    retval = shr
                End If
            End If
        Next
        Return retval
    End Function

    ''' <summary>
    ''' Prints each accumulated task, writes the totals row and borders the table. Unless no graphs
    ''' was chosen, it then builds a period table under the Gantt area, a column chart above that
    ''' table and a transparent cumulative line chart over the task rows. Last come the status line,
    ''' page headers and final widths, and the progress window is closed. calculateddata is used
    ''' only for the project name in the page headers.
    ''' </summary>
    Public Sub finish(ByRef calculateddata As Calculation)
        ' errorStop set by the caller skips the whole report and only closes the progress
        ' window.
        If errorStop Then
            progressWindowLocation.GetSharedInstance.CloseForm(ProgressForm)
            Exit Sub
        End If
        Dim count As Integer
        Dim col As Integer
        Dim tempcount As Integer = 1
        Dim chartwidth As Double
        Dim reportwidth As Double

        ' Tasks are printed in the order they were added.
        For Each task As CATask In SelectedTaskTotals.Items
            Printtask(task) 'do the tasks in Gantt Chart format
        Next
        ProgressForm.ProgressBar1.Value = 80
        ' Range.Select needs the sheet to be active, so the workbook is activated and the sheet
        ' selected before the later selection of cell A1.
        CType(destreport.Parent, Excel.Workbook).Activate()
        destreport.Select()

        ' TsumValue feeds the totals row and every period table and chart: the whole calculation
        ' under the total-project option, otherwise the selected tasks' sums, both used through
        ' the same PeriodDataBase methods.
        Dim TsumValue As PeriodDataBase
        If inputForm.optIRGTotalProjectValue.Checked Then
            TsumValue = calc
        Else
            TsumValue = SelectedTaskTotals
        End If
        'print out totals for this ca
        destreport.Cells(currentrow, 1).value = IIf(inputForm.optIRGTotalProjectValue.Checked, "Project Totals", "CA Selection Totals")
        destreport.Cells(currentrow, 1).Font.Bold = True

        ' count holds lastperiod for the heading copy below and is later reused as the period loop
        ' counter.
        count = lastperiod

        ' percentSpentRows counts the chosen spent options, 0, 1 or 2, and sets how many spent
        ' columns, table rows, chart series and key entries follow.
        Dim percentSpentRows As Byte = 0
        If inputForm.chkIRGSPT1.Checked And inputForm.chkIRGSPT2.Checked Then
            percentSpentRows = 2
        ElseIf inputForm.chkIRGSPT1.Checked Or inputForm.chkIRGSPT2.Checked Then
            percentSpentRows = 1
        End If

        ' Totals go on currentrow, which after the last task block leaves one empty row above the
        ' totals; with no printed tasks they land on row 10 under an empty row 9.
        TsumValue.PrintBAC(myDataType, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 3))
        TsumValue.PrintEAC(myDataType, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 4))
        TsumValue.PrintPVpercent(myDataType, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 7))
        TsumValue.PrintEVpercent(myDataType, True, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 8))
        If inputForm.chkIRGSPT1.Checked Then TsumValue.PrintPercentSpentBAC(myDataType, True, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 9))
        If inputForm.chkIRGSPT2.Checked Then TsumValue.PrintPercentSpentEAC(myDataType, True, calc.statusPeriod, calc.statusPeriod, destreport.Cells(currentrow, 9 + IIf(inputForm.chkIRGSPT1.Checked, 1, 0)))
        'Autofit columns
        destreport.Range(assist.col2Str(1) & ":" & assist.col2Str(8 + percentSpentRows)).EntireColumn.AutoFit()
        'add Borders
        For col = 1 To 8
            ' Each of columns 1 to 8 gets an outline from the heading row to the totals row, plus
            ' a separate box round its totals cell.
            destreport.Range(destreport.Cells(8, col), destreport.Cells(currentrow, col)).BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            destreport.Cells(currentrow, col).BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
        Next
        If inputForm.chkIRGSPT1.Checked Then
            destreport.Range(destreport.Cells(8, 9), destreport.Cells(currentrow, 9)).BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            destreport.Cells(currentrow, 9).BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
        End If
        If inputForm.chkIRGSPT2.Checked Then
            destreport.Range(destreport.Cells(8, 9 + IIf(inputForm.chkIRGSPT1.Checked, 1, 0)), destreport.Cells(currentrow, 9 + IIf(inputForm.chkIRGSPT1.Checked, 1, 0))).BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            destreport.Cells(currentrow, 9 + IIf(inputForm.chkIRGSPT1.Checked, 1, 0)).BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
        End If

        'add graph on first page
        If nograph = 0 Then
            ' Moves 13 rows below the totals. The 12 rows from copytop-12 to copytop-1 are left
            ' for the column chart and its key, and copytop receives the copied heading rows.
            currentrow += 13
            Dim copytop As Integer = currentrow
            With destreport
                ' Copies heading rows 6 to 8 for periods 0 to lastperiod, so the period table has
                ' its own timeline in the same columns.
                .Range(.Cells(6, 13), .Cells(8, 13 + count)).Copy(.Cells(currentrow, 13))
            End With
            currentrow += 3
            ' toptext is the first table row; the column chart reads from here, and currentrow is
            ' reset to it after the table is written.
            Dim toptext As Integer = currentrow
            destreport.Cells(currentrow, 11).value = "Period PV%"
            ' Each of these calls fills one row from column 13, one cell per period from 0 to
            ' lastperiod; the chart source ranges below count on that layout.
            TsumValue.PrintPVpercentRP(myDataType, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
            currentrow += 1
            destreport.Cells(currentrow, 11).value = "Period EV%"
            TsumValue.PrintEVpercentRP(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
            currentrow += 1
            If inputForm.chkIRGSPT1.Checked Then
                destreport.Cells(currentrow, 11).value = "Period %Spent(BAC)"
                TsumValue.PrintPercentSpentBACrp(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
                currentrow += 1
            End If
            If inputForm.chkIRGSPT2.Checked Then
                destreport.Cells(currentrow, 11).value = "Period %Spent(EAC)"
                TsumValue.PrintPercentSpentEACrp(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
                currentrow += 1
            End If
            destreport.Cells(currentrow, 11).value = "Cum PV%"
            TsumValue.PrintPVpercent(myDataType, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
            currentrow += 1
            destreport.Cells(currentrow, 11).value = "Cum EV%"
            TsumValue.PrintEVpercent(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
            currentrow += 1
            If inputForm.chkIRGSPT1.Checked Then
                destreport.Cells(currentrow, 11).value = "Cum %Spent(BAC)"
                TsumValue.PrintPercentSpentBAC(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
                currentrow += 1
            End If
            If inputForm.chkIRGSPT2.Checked Then
                destreport.Cells(currentrow, 11).value = "Cum %Spent(EAC)"
                TsumValue.PrintPercentSpentEAC(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
                currentrow += 1
            End If
            ' Only the label changes with the value type; the same PrintCPI call fills the row.
            If myDataType = valueType.typeCost Then
                destreport.Cells(currentrow, 11).value = "CPI"
            ElseIf myDataType = valueType.typeWork Then
                destreport.Cells(currentrow, 11).value = "WPI"
            ElseIf myDataType = valueType.typeQty Then
                destreport.Cells(currentrow, 11).value = "QPI"
            End If
            TsumValue.PrintCPI(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
            currentrow += 1
            destreport.Cells(currentrow, 11).value = "SPI"
            TsumValue.PrintSPI(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
            currentrow += 1
            destreport.Cells(currentrow, 11).value = "SPI(t)"
            TsumValue.PrintSPIt(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
            currentrow += 1
            If myDataType = valueType.typeWork Then
                destreport.Cells(currentrow, 11).value = "Planned Labour"
                TsumValue.PrintPVrp(myDataType, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
                currentrow += 1
                destreport.Cells(currentrow, 11).value = "Earned Labour"
                TsumValue.PrintEVrp(myDataType, True, 0, calc.lastperiod, destreport.Cells(currentrow, 13))
                currentrow += 1
                destreport.Cells(currentrow, 11).value = "Actual Labour"
                ' Actual labour stops at the status period, and the forecast row starts at the
                ' column of period status+1, so the two rows together cover every period without
                ' overlap.
                TsumValue.PrintACrp(myDataType, True, 0, calc.statusPeriod, destreport.Cells(currentrow, 13))
                currentrow += 1
                If calc.statusPeriod < calc.lastperiod Then
                    destreport.Cells(currentrow, 11).value = "Forecast Labour"
                    TsumValue.PrintACrp(myDataType, True, calc.statusPeriod + 1, calc.lastperiod, destreport.Cells(currentrow, 13 + calc.statusPeriod + 1))
                    currentrow += 1
                End If
            End If

            ' cornerstext keeps the last table row, which bounds the cell borders and sets where
            ' currentrow ends after the charts.
            Dim cornerstext As Integer = currentrow - 1
            currentrow = toptext  'reset
            destreport.Range(assist.col2Str(11) & ":" & assist.col2Str(11)).EntireColumn.AutoFit()
            Dim maxsize As Double = 0
            ' Each period column is AutoFit and then all are set to the widest, so periods are
            ' evenly spaced and the bars, table and charts line up. Example: widths 4, 6.5 and 5
            ' all become 6.5.
            For count = 0 To lastperiod
                destreport.Range(assist.col2Str(13 + count) & ":" & assist.col2Str(13 + count)).EntireColumn.AutoFit()
                If destreport.Range(assist.col2Str(13 + count) & ":" & assist.col2Str(13 + count)).ColumnWidth > maxsize Then maxsize = destreport.Range(assist.col2Str(13 + count) & ":" & assist.col2Str(13 + count)).ColumnWidth
            Next
            For count = 0 To lastperiod
                destreport.Range(assist.col2Str(13 + count) & ":" & assist.col2Str(13 + count)).ColumnWidth = maxsize
            Next
            For count = 0 To lastperiod
                For tempcount = toptext To cornerstext
                    destreport.Cells(tempcount, 13 + count).BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                Next
            Next
            'graphic
            Dim chrt As Excel.ChartObject = destreport.ChartObjects.add(Left:=CDbl(destreport.Cells(copytop - 12, 12).Left), Width:=CDbl((destreport.Cells(currentrow, 13 + lastperiod).Left + destreport.Cells(currentrow, 13 + lastperiod).Width + 5) - destreport.Cells(currentrow, 12).Left), Top:=CDbl(destreport.Cells(copytop - 12, 13).Top), Height:=CDbl(destreport.Cells(copytop, 13).Top - destreport.Cells(copytop - 12, 13).Top))

            ' The column chart created above spans from column 12 to 5 points past the last period
            ' column, and from row copytop-12 down to copytop, filling the rows left empty
            ' earlier.
            chrt.Chart.ChartType = Excel.XlChartType.xlColumnClustered
            ' currentrow was reset to toptext, so the source rows run from toptext to
            ' toptext+1+percentSpentRows. Only the per-period PV%, EV% and spent rows are plotted,
            ' one series per row; with percentSpentRows 1 three rows are plotted.
            chrt.Chart.SetSourceData(EVEglobals.ExcelApp.Worksheets(destreport.Name).Range(assist.col2Str(13) & (copytop + 3).ToString & ":" & assist.col2Str(13 + lastperiod) & (currentrow + 1 + percentSpentRows).ToString), Excel.XlRowCol.xlRows)

            chrt.Chart.Axes(Excel.XlAxisType.xlCategory).HasMajorGridlines = True
            With chrt.Chart
                .HasAxis(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary) = False
                .HasAxis(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary) = True
            End With
            chrt.Chart.HasDataTable = False
            chrt.Chart.HasLegend = False
            ' For Excel version numbers below 12 the plot area is moved to the chart's top left
            ' corner.
            If CInt(Left(EVEglobals.ExcelApp.Version, 2)) < 12 Then
                chrt.Chart.PlotArea.Left = 0
                chrt.Chart.PlotArea.Top = 0
            End If
            chrt.Chart.Location(Excel.XlChartLocation.xlLocationAsObject, destreport.Name)

            Dim xcale, ycale As Double
            ' Ratios of the intended width and height to the size of the latest chart shape, which
            ' is this chart. ScaleWidth and ScaleHeight with msoFalse scale from its current size,
            ' so the chart ends at the intended size.
            xcale = ((destreport.Cells(currentrow, 13 + lastperiod).Left + destreport.Cells(currentrow, 13 + lastperiod).Width + 5) - destreport.Cells(currentrow, 12).Left) / getLatestChartShape(destreport).Width
            ycale = (destreport.Cells(copytop, 13).Top - destreport.Cells(copytop - 12, 13).Top) / getLatestChartShape(destreport).Height
            chrt.ShapeRange.ScaleWidth(xcale, Core.MsoTriState.msoFalse)
            chrt.ShapeRange.ScaleHeight(ycale, Core.MsoTriState.msoFalse)

            ' The axis maximum is written into the column after the last period, with the axis
            ' label format and font size. AutoFit then sizes that column to the widest axis label,
            ' and its width is read as labelWidth before the cell is cleared.
            destreport.Cells(currentrow, 13 + lastperiod + 1).value = chrt.Chart.Axes(Excel.XlAxisType.xlValue).MaximumScale
            chrt.Chart.Axes(Excel.XlAxisType.xlValue).TickLabels.AutoScaleFont = False
            destreport.Cells(currentrow, 13 + lastperiod + 1).NumberFormat = chrt.Chart.Axes(Excel.XlAxisType.xlValue).TickLabels.NumberFormat

            destreport.Cells(currentrow, 13 + lastperiod + 1).Font.Size = chrt.Chart.Axes(Excel.XlAxisType.xlValue).TickLabels.Font.Size
            destreport.Range(assist.col2Str(13 + lastperiod + 1) & ":" & assist.col2Str(13 + lastperiod + 1)).EntireColumn.AutoFit()

            ' Series follow the source row order: 1 is PV%, 2 is EV%, then the spent rows. The
            ' line chart uses the same colour indexes for its lines.
            chrt.Chart.SeriesCollection(1).Interior.Colorindex = 5 'PV
            chrt.Chart.SeriesCollection(2).Interior.Colorindex = 10 'EV

            If percentSpentRows > 0 Then
                chrt.Chart.SeriesCollection(3).Interior.Colorindex = 53 '%Spent(BAC)
                If percentSpentRows = 2 Then
                    chrt.Chart.SeriesCollection(4).Interior.Colorindex = 11 '%Spent(EAC
                End If
            End If

            Dim labelWidth As Double
            labelWidth = CDbl(destreport.Cells(currentrow, 13 + lastperiod + 1).Width)
            destreport.Cells(currentrow, 13 + lastperiod + 1).value = ""
            ' chartwidth is kept for the plot-area adjustment made after the page headers are
            ' added.
            chartwidth = CDbl(destreport.Range(assist.col2Str(13) & (copytop + 3).ToString & ":" & assist.col2Str(13 + lastperiod) & (currentrow + 1).ToString).Width + labelWidth)
            chrt.Chart.PlotArea.Width = CDbl(destreport.Range(assist.col2Str(13) & (copytop + 3).ToString & ":" & assist.col2Str(13 + lastperiod) & (currentrow + 1).ToString).Width + labelWidth)

            'key for the line chart
            Dim keyCell As Excel.Range
            ' The key uses rows copytop-4 to copytop-1, inside the column chart's band, with
            ' labels in column 10 and a swatch in column 11. Each swatch's fill is read back from
            ' its chart series, so the colours match.
            destreport.Cells(copytop - 4, 10).value = "PV%"
            destreport.Cells(copytop - 4, 10).HorizontalAlignment = Excel.Constants.xlRight
            destreport.Cells(copytop - 4, 10).Font.Bold = True
            keyCell = destreport.Cells(copytop - 4, 11)
            With destreport.Shapes.AddShape(Core.MsoAutoShapeType.msoShapeRectangle, CSng(keyCell.Left), CSng(keyCell.Top), CSng(keyCell.Height), CSng(keyCell.Height / 2)).Fill
                .Solid()
                .ForeColor.RGB = CInt(CType(chrt.Chart.SeriesCollection(1), Excel.Series).Interior.Color)
            End With
            destreport.Cells(copytop - 3, 10).value = "EV%"
            destreport.Cells(copytop - 3, 10).HorizontalAlignment = Excel.Constants.xlRight
            destreport.Cells(copytop - 3, 10).Font.Bold = True
            keyCell = destreport.Cells(copytop - 3, 11)
            With destreport.Shapes.AddShape(Core.MsoAutoShapeType.msoShapeRectangle, CSng(keyCell.Left), CSng(keyCell.Top), CSng(keyCell.Height), CSng(keyCell.Height / 2)).Fill
                .Solid()
                .ForeColor.RGB = CInt(CType(chrt.Chart.SeriesCollection(2), Excel.Series).Interior.Color)
            End With
            ' With one spent option the third series is whichever option is checked, so the label
            ' follows the checkbox.
            If percentSpentRows = 1 Then
                If inputForm.chkIRGSPT1.Checked Then
                    destreport.Cells(copytop - 2, 10).value = "%Spent(BAC)"
                Else
                    destreport.Cells(copytop - 2, 10).value = "%Spent(EAC)"
                End If
                destreport.Cells(copytop - 2, 10).HorizontalAlignment = Excel.Constants.xlRight
                destreport.Cells(copytop - 2, 10).Font.Bold = True
                keyCell = destreport.Cells(copytop - 2, 11)
                With destreport.Shapes.AddShape(Core.MsoAutoShapeType.msoShapeRectangle, CSng(keyCell.Left), CSng(keyCell.Top), CSng(keyCell.Height), CSng(keyCell.Height / 2)).Fill
                    .Solid()
                    .ForeColor.RGB = CInt(CType(chrt.Chart.SeriesCollection(3), Excel.Series).Interior.Color)
                End With
            End If
            If percentSpentRows = 2 Then
                destreport.Cells(copytop - 2, 10).value = "%Spent(BAC)"
                destreport.Cells(copytop - 2, 10).Font.Bold = True
                destreport.Cells(copytop - 2, 10).HorizontalAlignment = Excel.Constants.xlRight
                keyCell = destreport.Cells(copytop - 2, 11)
                With destreport.Shapes.AddShape(Core.MsoAutoShapeType.msoShapeRectangle, CSng(keyCell.Left), CSng(keyCell.Top), CSng(keyCell.Height), CSng(keyCell.Height / 2)).Fill
                    .Solid()
                    .ForeColor.RGB = CInt(CType(chrt.Chart.SeriesCollection(3), Excel.Series).Interior.Color)
                End With
                destreport.Cells(copytop - 1, 10).value = "%Spent(EAC)"
                destreport.Cells(copytop - 1, 10).Font.Bold = True
                destreport.Cells(copytop - 1, 10).HorizontalAlignment = Excel.Constants.xlRight
                keyCell = destreport.Cells(copytop - 1, 11)
                With destreport.Shapes.AddShape(Core.MsoAutoShapeType.msoShapeRectangle, CSng(keyCell.Left), CSng(keyCell.Top), CSng(keyCell.Height), CSng(keyCell.Height / 2)).Fill
                    .Solid()
                    .ForeColor.RGB = CInt(CType(chrt.Chart.SeriesCollection(4), Excel.Series).Interior.Color)
                End With
            End If

            'cumulative line chart
            Dim lineChart As Excel.ChartObject = destreport.ChartObjects.add(Left:=CDbl(destreport.Cells(copytop - 12, 13).Left), Width:=CDbl((destreport.Cells(currentrow, 13 + lastperiod).Left + destreport.Cells(currentrow, 13 + lastperiod).Width + 5) - destreport.Cells(currentrow, 13).Left), Top:=CDbl(destreport.Cells(9, 13).Top), Height:=CDbl(destreport.Cells(copytop - 12, 13).Top - destreport.Cells(9, 13).Top))
            ' The line chart created above covers column 13 to past the last period, from row 9
            ' down to the top of the column chart band, that is over the task rows. Its
            ' transparent areas and hidden axes below let the Gantt bars show through.
            lineChart.Chart.ChartType = Excel.XlChartType.xlLine
            ' Column 11 plus columns 13 to 13+lastperiod, over the cumulative rows only; the
            ' column 11 labels give the series their legend names. Example: with percentSpentRows
            ' 1 and toptext T, the period rows are T to T+2 and the range covers rows T+3 to T+5.
            lineChart.Chart.SetSourceData(EVEglobals.ExcelApp.Worksheets(destreport.Name).Range(assist.col2Str(11) & (currentrow + 2 + percentSpentRows).ToString & ":" & assist.col2Str(11) & (currentrow + 3 + percentSpentRows * 2).ToString & "," & assist.col2Str(13) & (currentrow + 2 + percentSpentRows).ToString & ":" & assist.col2Str(13 + lastperiod) & (currentrow + 3 + percentSpentRows * 2).ToString), Excel.XlRowCol.xlRows)
            lineChart.Chart.Location(Excel.XlChartLocation.xlLocationAsObject, destreport.Name)
            lineChart.Chart.ChartArea.Fill.Visible = Core.MsoTriState.msoFalse
            ' The axis runs from 0 to at least 1, raised to the final-period value from
            ' PercentACval and to the final spent values of the chosen options.
            Dim maxScale As Double = Math.Max(1, TsumValue.PercentACval(calc.lastperiod, myDataType, True))
            If inputForm.chkIRGSPT1.Checked Then maxScale = Math.Max(maxScale, TsumValue.percentSpentBACValue(myDataType, True, calc.lastperiod))
            If inputForm.chkIRGSPT2.Checked Then maxScale = Math.Max(maxScale, TsumValue.percentSpentEACValue(myDataType, True, calc.lastperiod))
            lineChart.Chart.Axes(Excel.XlAxisType.xlValue).MaximumScale = maxScale
            lineChart.Chart.Axes(Excel.XlAxisType.xlValue).MinimumScale = 0
            With lineChart.Chart
                .HasAxis(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary) = False
                .HasAxis(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary) = False
            End With
            lineChart.Chart.HasDataTable = False
            lineChart.Chart.HasLegend = True
            lineChart.Chart.Axes(Excel.XlAxisType.xlValue).HasMajorGridlines = False
            lineChart.Chart.ChartArea.Border.LineStyle = 0
            lineChart.Chart.ChartArea.Interior.ColorIndex = Excel.Constants.xlNone
            lineChart.Chart.PlotArea.Interior.ColorIndex = Excel.Constants.xlNone
            lineChart.Chart.PlotArea.Border.LineStyle = 0
            lineChart.Chart.PlotArea.Left = 0
            lineChart.Chart.PlotArea.Top = 0
            ' Each Try ignores the error when a series is missing or can't be formatted, leaving
            ' that line in its default style.
            Try
                lineChart.Chart.SeriesCollection(1).Border.Weight = Excel.XlBorderWeight.xlThick
                CType(lineChart.Chart.SeriesCollection(1), Excel.Series).Border.ColorIndex = 5 'PV
                lineChart.Chart.SeriesCollection(2).Border.Weight = Excel.XlBorderWeight.xlThick
                CType(lineChart.Chart.SeriesCollection(2), Excel.Series).Border.ColorIndex = 10 'EV
            Catch
            End Try
            If percentSpentRows > 0 Then
                Try
                    lineChart.Chart.SeriesCollection(3).Border.Weight = Excel.XlBorderWeight.xlThick
                    CType(lineChart.Chart.SeriesCollection(3), Excel.Series).Border.ColorIndex = 53 '%Spent(BAC)
                Catch
                End Try
                If percentSpentRows = 2 Then
                    Try
                        lineChart.Chart.SeriesCollection(4).Border.Weight = Excel.XlBorderWeight.xlThick
                        CType(lineChart.Chart.SeriesCollection(4), Excel.Series).Border.ColorIndex = 11 '%Spent(EAC)
                    Catch
                    End Try
                End If
            End If

            'retrictor graphic giving correct graphic size
            reportwidth = CDbl(((destreport.Cells(currentrow, 13 + lastperiod).Left + destreport.Cells(currentrow, 13 + lastperiod).Width + 5) - destreport.Cells(currentrow, 13).Left))
            ' reportwidth is kept for the final plot-area adjustment.
            lineChart.Chart.PlotArea.Width = reportwidth

            ' Steps to the last row of the graph table, plus 1 if any spent option is chosen.
            currentrow = cornerstext + IIf(percentSpentRows > 0, 1, 0)
        End If
        'add status line
        If calc.statusInProject Then
            With destreport
                ' Draws a dashed red vertical line at the left edge of column 14+statusPeriod, the
                ' right edge of the status period's column, from the top of heading row 8 to the
                ' top of row currentrow+1. With graphs, currentrow was moved to the end of the
                ' period table, so the line runs through it; without graphs the line stops below
                ' the totals row.
                Dim objLine As Excel.Shape = .Shapes.AddLine(.Cells(currentrow, 14 + calc.statusPeriod).Left, .Cells(8, 1).Top, .Cells(currentrow, 14 + calc.statusPeriod).Left, .Cells(currentrow + 1, 1).Top)
                objLine.Line.DashStyle = Core.MsoLineDashStyle.msoLineDash
                objLine.Line.Weight = 3
                objLine.Line.ForeColor.RGB = RGB(255, 0, 0)
                objLine.ZOrder(Core.MsoZOrderCmd.msoBringToFront)
            End With
        End If
        ' Halves column 11 after its earlier AutoFit.
        destreport.Range(assist.col2Str(11) & ":" & assist.col2Str(11)).ColumnWidth = destreport.Range(assist.col2Str(11) & ":" & assist.col2Str(11)).ColumnWidth / 2
        addPageHeaders(destreport.PageSetup, calculateddata.projectname, True, destreport)

        destreport.Cells(1, 1).Select()
        Try
            ' Width minus InsideWidth is the space the plot area uses outside its inner area, so
            ' adding chartwidth makes the inner area span the period columns plus the axis label
            ' column. When no graphs were drawn the chart lookup can fail, and the Catch ignores
            ' it.
            With destreport.ChartObjects(1).Chart.PlotArea
                .Width = .Width - .InsideWidth + chartwidth
            End With
        Catch

        End Try
        Try
            With destreport.ChartObjects(2).Chart.PlotArea
                ' Same adjustment for the second chart, sized to reportwidth.
                .Width = .Width - .InsideWidth + reportwidth
            End With
        Catch
        End Try

        'narrow the unused '%spent cols'
        If percentSpentRows < 2 Then
            ' With one spent option its values sit in column 9, so only column 10 is narrowed;
            ' with none, columns 9 and 10 are both narrowed to 2.57.
            destreport.Activate()
            If percentSpentRows = 1 Then
                destreport.Columns(10).ColumnWidth = 2.57
            Else
                destreport.Range("I:J").ColumnWidth = 2.57
            End If
            destreport.Cells(1, 1).Select()
        End If

        ' Completes the bar and closes the window opened in Initialise.
        ProgressForm.ProgressBar1.Value = 100
        progressWindowLocation.GetSharedInstance.CloseForm(ProgressForm)

    End Sub

End Class
