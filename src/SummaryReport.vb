''' <summary>
''' Performance Summary Report: one worksheet per value type, listing earned value, financial and
''' earned schedule rows for each period, grouped as Metrics, Indicators and Predictors.
''' </summary>
Friend Class SummaryReport
    Inherits PeriodReportBase

    '******************* Service function to Create and add to given workbook
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal reportOptions As SummaryReportOptions, _
                                        ByVal calc As Calculation, ByVal reports As List(Of ReportBase), ByVal TaskReports As List(Of ReportBase), _
                                        ByVal newBook As Microsoft.Office.Interop.Excel.Workbook)
        ' No summary options means no summary report of any value type, so nothing is added to
        ' either list.
        If reportOptions Is Nothing Then Exit Sub
        ' A separate report and sheet is built for each value type that has items configured. The
        ' three checks are independent, so a workbook can get up to three PSR sheets.
        If reportOptions(valueType.typeCost) IsNot Nothing Then
            ' Each instance gets the whole options object plus one value type, and the constructor
            ' picks out its own item set with reportOptions(datatype). The three possible
            ' instances therefore share options and the calculation, but each prints the figures
            ' for its own value type onto its own sheet.
            Dim myReportType = New SummaryReport(GlobalOptions, calc, newBook, reportOptions, valueType.typeCost)
            ' The same instance goes into both lists: the task pass feeds it through AddTask, and
            ' the report pass calls Setup and Finish on it.
            reports.Add(myReportType)
            TaskReports.Add(myReportType)
        End If
        ' Work follows the same pattern as cost. A Nothing entry only means that no work sheet is
        ' produced, and the cost and quantity checks are unaffected. The cost, work, quantity
        ' order of these checks fixes the order in which the instances appear in both lists.
        If reportOptions(valueType.typeWork) IsNot Nothing Then
            Dim myReportType = New SummaryReport(GlobalOptions, calc, newBook, reportOptions, valueType.typeWork)
            reports.Add(myReportType)
            TaskReports.Add(myReportType)
        End If
        ' Quantity is the last of the three value types. When all three entries are Nothing, both
        ' lists are left exactly as they were passed in.
        If reportOptions(valueType.typeQty) IsNot Nothing Then
            Dim myReportType = New SummaryReport(GlobalOptions, calc, newBook, reportOptions, valueType.typeQty)
            reports.Add(myReportType)
            TaskReports.Add(myReportType)
        End If

    End Sub

#Region "   Class Variables"
    ''' <summary>
    ''' Assigned in Setup and read at the end of Finish, so Setup has to run before Finish for the
    ''' bar update and the close call to find a form.
    ''' </summary>
    Protected progressForm As frmProgress
    ''' <summary>
    ''' First period shown on the sheet. Period startPeriod is written in column DateStartCol, and
    ''' later periods go one column to the right each.
    ''' </summary>
    Protected startPeriod As Integer

    ''' <summary>
    ''' The whole options object is kept, not only this value type's items, because Setup and Finish
    ''' both read its StatusToEnd flag to place the period columns.
    ''' </summary>
    Protected myReportOptions As SummaryReportOptions
    ''' <summary>
    ''' The value type this instance reports. It is passed to most Print calls and to the label
    ''' helpers such as strAC_E, so the same row layout shows the figures and wording for that type.
    ''' </summary>
    Protected mydatatype As valueType
    ''' <summary>
    ''' The flags in this item set decide which sections and rows Finish writes. Indicies_E and
    ''' Indicies_L control the earned value section, ProfitIndicies_E and ProfitIndicies_L the
    ''' financial section, and ESIndicies_E and ESIndicies_L the earned schedule section.
    ''' </summary>
    Protected myReportItems As SummaryReportItems
    ''' <summary>
    ''' Column of the first period value. Column 1 holds the merged group label, column 2 the long
    ''' row name and column 3 the short code.
    ''' </summary>
    Public Const DateStartCol As Integer = 4
    ''' <summary>
    ''' Root of the WBS grouping. Every task is added here, and every row is printed from its
    ''' totals.
    ''' </summary>
    Protected toplevel As Grouping
#End Region

#Region "   Methods Carried forward to concrete classes derived from here"

    ''' <summary>
    ''' Must run for every task before Finish, because Finish prepares and prints the tree only
    ''' once.
    ''' </summary>
    Public Overrides Sub AddTask(currentTask As PeriodDataBase)
        'Internal structure uses a classic EV arrangement.
        toplevel.addtask(currentTask)
    End Sub

    ''' <summary>
    ''' Called only from initialise in this file, once for each value type whose entry in
    ''' reportoptions is not Nothing. That is what lets myReportItems be read below without a check.
    ''' </summary>
    Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, ByVal DestBook As Microsoft.Office.Interop.Excel.Workbook, ByVal reportoptions As SummaryReportOptions, ByVal datatype As valueType)
        ' The base is always given ByWBS, whatever the options say, so rows are totals over the
        ' WBS root.
        MyBase.New(GlobalOptions, Calc, DestBook, PeriodReportType.ByWBS)  'Pass options to parent constructor that actually does some work.
        myReportOptions = reportoptions
        mydatatype = datatype
        ' The options indexer is read again with the same value type that initialise checked, so
        ' for instances built there this item set is never Nothing.
        myReportItems = myReportOptions(mydatatype)
        ' The empty stack and the None field make this the root node with no parent.
        toplevel = New Grouping(New Stack(Of CAfieldType), CAfieldType.None, "", 0, Nothing, Calc.datafile, Calc)    'create root level task in WBS.
        ' The sheet and report settings are made before AppendDataTypeSuffix and
        ' FinaliseReportName, which come last and work on the names set here.
        HideGridlines = False
        ' All three instances start from the same base sheet name and report name. Only the suffix
        ' step below gives each value type its own name.
        DestSheetName = "PSR"
        ReportName = "Performance Summary Report"
        ' The suffix has to be added before FinaliseReportName so that the sheets for cost, work
        ' and quantity end up with different names.
        AppendDataTypeSuffix(datatype)
        FinaliseReportName()
    End Sub

    ''' <summary>
    ''' Sheets are created here, before any period columns are worked out. The progress window
    ''' opened here is closed only at the end of Finish.
    ''' </summary>
    Public Overrides Sub Setup()
        ' The sheets exist before the progress window opens. DestSheet is used by every write in
        ' Finish.
        CreateWorkSheets()
        ' StatusToEnd drops the periods before the status period, so the columns run from the
        ' status period to the last period. Otherwise they start at period 0.
        If myReportOptions.StatusToEnd Then
            ' Example: with status period 6, period 6 lands in column 4, period 7 in column 5, and
            ' so on up to the last period.
            startPeriod = Calc.statusPeriod
        Else
            ' Example: counted from period 0, status period 6 lands in column 4 + 6 = 10. Every
            ' period up to the last one gets a column.
            startPeriod = 0
        End If

        ' ReportName already carries the value type suffix from the constructor, so each of the
        ' three possible reports gets a window with its own title.
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        ' The form stays open for the whole Finish pass and is closed only at the end of Finish,
        ' through the same shared window manager.
        progressForm.Show()
        ' Finish sets the bar straight to this maximum when it is done.
        progressForm.ProgressBar1.Maximum = 4  'The number of steps in the progress report.
    End Sub

#End Region

#Region "   Methods unique to this class"

    ''' <summary>
    ''' Writes up to three sections: earned value, financial and earned schedule. Each section is
    ''' written only when its E or L flag is set. Within a section, rows follow the flags in a fixed
    ''' order. Every row in a group advances `row` by one, and the group bands are worked out from
    ''' how far `row` moved.
    ''' </summary>
    Public Overrides Sub Finish()
        ' The totals in the tree must be prepared before the first Print call. AddTask must not be
        ' called after this point.
        toplevel.prepareForUse()
        ' The first section header goes on row 8, which is also the row passed to splitWindow at
        ' the end.
        Dim row As Integer = 8
        ' TopRow is the first row of the current colour group, SubTotalTopRow is the title row of
        ' the current section, and TempRow holds the row just past a section's last data row when
        ' its border is drawn.
        Dim TopRow As Integer, TempRow As Integer, SubTotalTopRow As Integer
        ' A section's outer border runs from its header row down to its last data row.
        SubTotalTopRow = row
        ' Or on two Booleans is true when either the early or the late flag is set. Each of the
        ' three sections gets its title only when at least one of its own pair of flags is on.
        If myReportItems.Indicies_E Or myReportItems.Indicies_L Then
            ' The section title goes in column 2, the long-name column, so it lines up with the
            ' row names under it.
            DestSheet.Cells(row, 2).Value = "Earned Value Performance Measurement"
            Dim TempRange As Microsoft.Office.Interop.Excel.Range = DestSheet.Cells(row, 2)
            ' Only the single title cell is formatted. The data rows keep their default format
            ' apart from the bands and the border added later.
            Utils.formatCells(TempRange, 1)
            ' The date header sits on the same row as the section title, over the period columns.
            CreateDates(row, DateStartCol, startPeriod, Calc.lastperiod)
            ' The title row is done, so the first data row is written directly under it. Example:
            ' title on row 8, PV on row 9.
            row = row + 1
        End If
        ' TopRow marks the first data row of the current group, so the section title row is never
        ' inside a group band.
        TopRow = row
        ' Despite its name, this is the last period to print. Every Print call covers startPeriod
        ' through reportStart.
        Dim reportStart As Integer = Calc.lastperiod

        ' PV has no early or late variant, so there is one row whichever of the two flags is set.
        If myReportItems.Indicies_E Or myReportItems.Indicies_L Then
            ' Every Print call gets the period-column cell of the current row as its anchor,
            ' together with the range of periods to fill. Example: periods 0 to 12 starting at
            ' column 4 fill columns 4 to 16.
            toplevel.PrintPV(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            ' Column 3 takes the short code and column 2 the long name, as laid out by
            ' DateStartCol. The same pattern is repeated for every row below.
            DestSheet.Cells(row, 3).Value = "PV"
            DestSheet.Cells(row, 2).Value = "Planned Value"
            row = row + 1
        End If
        If myReportItems.Indicies_E Or myReportItems.Indicies_L Then
            ' PV% shares PV's condition, so the two always appear together.
            toplevel.PrintPVpercent(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "PV%"
            DestSheet.Cells(row, 2).Value = "Planned Value Percent"
            row = row + 1
        End If

        ' The Boolean argument picks the variant. True goes with the plain label and False with
        ' the label marked (L). Every early and late pair in this method follows this pattern.
        If myReportItems.Indicies_E Then
            toplevel.PrintEV(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "EV"
            DestSheet.Cells(row, 2).Value = "Earned Value"
            row = row + 1
        End If
        ' The late row follows straight after the early one. With only Indicies_L set it takes the
        ' row the early row would have used, so no gap is left.
        If myReportItems.Indicies_L Then
            toplevel.PrintEV(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "EV(L)"
            DestSheet.Cells(row, 2).Value = "Earned Value (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' Percent complete against BAC, early variant. Like EV, it covers every period from
            ' startPeriod through the last period.
            toplevel.PrintPercentCompleteBAC(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "EV% (BAC) "
            DestSheet.Cells(row, 2).Value = "Earned Value Percent (Percent Complete (BAC))"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintPercentCompleteBAC(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "EV% (BAC) (L)"
            DestSheet.Cells(row, 2).Value = "Earned Value Percent (Percent Complete (BAC)) (Late)"
            row = row + 1
        End If
        ' Actual cost example: status period 6, counted from period 0, fills periods 0 to 6 in
        ' columns 4 to 10. Later periods are left empty on this row.
        If myReportItems.Indicies_E Then
            ' Actuals are printed only up to the status period. The periods after it are shown on
            ' the ETC row below.
            toplevel.PrintAC(mydatatype, True, startPeriod, Calc.statusPeriod, DestSheet.Cells(row, DateStartCol))
            ' The AC labels come from helper functions that take the value type, unlike the fixed
            ' text used for most rows, so the code and name change between cost, work and quantity
            ' sheets.
            DestSheet.Cells(row, 3).Value = strAC_E(mydatatype)
            DestSheet.Cells(row, 2).Value = strlAC_E(mydatatype)
            ' Advancing here puts the ETC row, when there is one, directly under its AC row.
            row = row + 1
            ' The ETC row is written only when there are periods after the status period. If the
            ' status period is the last one, the row is left out completely.
            If Calc.statusPeriod < Calc.lastperiod Then
                Dim tempRange As Microsoft.Office.Interop.Excel.Range
                ' The ETC values must line up under the period statusPeriod + 1. Example with
                ' status period 6: counted from period 0, that is column 4 + 7 = 11. With
                ' StatusToEnd the sheet starts at period 6, so it is column 4 + 1 = 5.
                If Not myReportOptions.StatusToEnd Then
                    tempRange = DestSheet.Cells(row, DateStartCol + Calc.statusPeriod + 1)
                Else
                    tempRange = DestSheet.Cells(row, DateStartCol + 1)
                End If
                ' This is the same AC call, but for the remaining periods through the last period,
                ' which gives the estimate to complete.
                toplevel.PrintAC(mydatatype, True, Calc.statusPeriod + 1, reportStart, tempRange)
                DestSheet.Cells(row, 3).Value = "ETC"
                DestSheet.Cells(row, 2).Value = "Estimate To Complete"
                ' The row only advances when the ETC row was written. When the status period is
                ' the last period, the next row takes its place.
                row = row + 1
            End If
        End If
        ' Late actuals cover the same period range, startPeriod through the status period, as the
        ' early AC row.
        If myReportItems.Indicies_L Then
            ' The False flag selects the late variant. The anchor is again the first period
            ' column, because the late AC row starts at startPeriod like every full row.
            toplevel.PrintAC(mydatatype, False, startPeriod, Calc.statusPeriod, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strAC_L(mydatatype)
            DestSheet.Cells(row, 2).Value = strlAC_L(mydatatype)
            row = row + 1
            ' Late-variant ETC follows the same column rule as the early-variant ETC above.
            If Calc.statusPeriod < Calc.lastperiod Then
                Dim tempRange As Microsoft.Office.Interop.Excel.Range
                If Not myReportOptions.StatusToEnd Then
                    tempRange = DestSheet.Cells(row, DateStartCol + Calc.statusPeriod + 1)
                Else
                    tempRange = DestSheet.Cells(row, DateStartCol + 1)

                End If
                toplevel.PrintAC(mydatatype, False, Calc.statusPeriod + 1, reportStart, tempRange)
                DestSheet.Cells(row, 3).Value = "ETC(L)"
                DestSheet.Cells(row, 2).Value = "Estimate To Complete (Late)"
                row = row + 1
            End If
        End If
        ' These percent-spent labels take their value type from myReportItems.dataType, not from
        ' mydatatype as the AC, CV and CPI labels do.
        If myReportItems.Indicies_E Then
            toplevel.PrintPercentSpentBAC(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strPercentSPENT_BAC_E(myReportItems.dataType)
            DestSheet.Cells(row, 2).Value = strlPercentSPENT_BAC_E(myReportItems.dataType)
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintPercentSpentBAC(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strPercentSPENT_BAC_L(myReportItems.dataType)
            DestSheet.Cells(row, 2).Value = strlPercentSPENT_BAC_L(myReportItems.dataType)
            row = row + 1
        End If
        ' Percent spent against EAC, early variant. It follows the BAC pair, so both percent-spent
        ' pairs appear in the same order in every report.
        If myReportItems.Indicies_E Then
            toplevel.PrintPercentSpentEAC(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strPercentSPENT_EAC_E(myReportItems.dataType)
            DestSheet.Cells(row, 2).Value = strlPercentSPENT_EAC_E(myReportItems.dataType)
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintPercentSpentEAC(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strPercentSPENT_EAC_L(myReportItems.dataType)
            DestSheet.Cells(row, 2).Value = strlPercentSPENT_EAC_L(myReportItems.dataType)
            row = row + 1
        End If
        ' These rows have no early and late forms, so one row is written when either flag is set.
        If myReportItems.Indicies_E Or myReportItems.Indicies_L Then
            ' Report period PV is printed only here. The financial section does not repeat it,
            ' even when this section is off.
            toplevel.PrintPVrp(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "PV(RP)"
            DestSheet.Cells(row, 2).Value = "Report Period Planned Value"
            row = row + 1
            ' BAC and EAC close the Metrics group. Their position matters, because the group band
            ' below runs from TopRow down to the row written last.
            toplevel.PrintBAC(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "BAC"
            DestSheet.Cells(row, 2).Value = "Budget At Completion"
            row = row + 1
            ' EAC is the last Metrics row. Example with both flags on and status period before the
            ' last period: the 17 rows run from 9 to 25, so row ends at 26.
            toplevel.PrintEAC(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "EAC"
            DestSheet.Cells(row, 2).Value = "Estimate At Completion"
            row = row + 1
        End If
        'Group Metrics
        If row <> TopRow Then
            ' The band is skipped when the group wrote no rows. Otherwise row - 1 would be above
            ' TopRow and the merge would go upwards into the previous group.
            Dim tempRange = DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 1))
            ' The merge turns column 1 of the whole group into one cell, and the label is written
            ' into its top-left cell, TopRow. Example: Metrics rows 9 to 25 merge column 1 from 9
            ' to 25.
            Utils.mergeCells(tempRange)
            ' The label is written after the merge, into the top cell of the merged range.
            DestSheet.Cells(TopRow, 1).Value = "Metrics"
            ' The last column is 4 + lastperiod - startPeriod. Example: periods 0 to 12 end in
            ' column 16. With StatusToEnd and status period 9, they end in column 7. Every band
            ' and border in this method uses this same bound.
            DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 4 + Calc.lastperiod - startPeriod)).Interior.ColorIndex = 4
            ' The next group starts right after this one, so groups never overlap.
            TopRow = row
        End If
        ' The Indicators group starts at the row where Metrics ended. Example continuing from
        ' above: SV on row 26.
        If myReportItems.Indicies_E Then
            toplevel.PrintSV(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SV"
            DestSheet.Cells(row, 2).Value = "Schedule Variance"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintSV(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SV(L)"
            DestSheet.Cells(row, 2).Value = "Schedule Variance (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' Schedule variance percent, early variant, printed over the full period range like
            ' SV.
            toplevel.PrintSVPercent(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SV%"
            DestSheet.Cells(row, 2).Value = "Schedule Variance Percent"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintSVPercent(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SV%(L)"
            DestSheet.Cells(row, 2).Value = "Schedule Variance Percent (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' Cost variance takes its labels from the value-type helpers, like AC does.
            toplevel.PrintCV(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strCV_E(mydatatype)
            DestSheet.Cells(row, 2).Value = strlCV_E(mydatatype)
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintCV(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strCV_L(mydatatype)
            DestSheet.Cells(row, 2).Value = strlCV_L(mydatatype)
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' The CV% labels use the same value-type helpers as CV, so both rows are worded for
            ' the sheet's value type.
            toplevel.PrintCVPercent(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strCVpercent_E(mydatatype)
            DestSheet.Cells(row, 2).Value = strlCVPercent_E(mydatatype)
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintCVPercent(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strCVpercent_L(mydatatype)
            DestSheet.Cells(row, 2).Value = strlCVPercent_L(mydatatype)
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' Spending variance pair, early then late, in the same early-then-late order as the
            ' other pairs.
            toplevel.PrintSPV(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SPV"
            DestSheet.Cells(row, 2).Value = "Spending Variance"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintSPV(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SPV(L)"
            DestSheet.Cells(row, 2).Value = "Spending Variance (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' Spending variance percent follows the SPV pair, so a variance row always comes
            ' before its percent row.
            toplevel.PrintSPVPercent(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SPV%"
            DestSheet.Cells(row, 2).Value = "Spending Variance Percent"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintSPVPercent(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SPV%(L)"
            DestSheet.Cells(row, 2).Value = "Spending Variance Percent (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Or myReportItems.Indicies_L Then
            ' VAC and VAC% have no early or late variant. One row each is written when either flag
            ' is set.
            toplevel.PrintVAC(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "VAC"
            DestSheet.Cells(row, 2).Value = "Variance At Completion"
            row = row + 1
            toplevel.PrintVACpercent(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "VAC%"
            DestSheet.Cells(row, 2).Value = "Variance At Completion Percent"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' CPI labels also come from the value-type helpers. SPI and SRI below use fixed text.
            toplevel.PrintCPI(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strCPI_E(mydatatype)
            DestSheet.Cells(row, 2).Value = strlCPI_E(mydatatype)
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintCPI(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strCPI_L(mydatatype)
            DestSheet.Cells(row, 2).Value = strlCPI_L(mydatatype)
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' Schedule performance index pair, early first. The late call differs only in its
            ' False flag and its (L) labels.
            toplevel.PrintSPI(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SPI"
            DestSheet.Cells(row, 2).Value = "Schedule Performance Index"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintSPI(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SPI(L)"
            DestSheet.Cells(row, 2).Value = "Schedule Performance Index (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' Spending rate index pair.
            toplevel.PrintSRI(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SRI"
            DestSheet.Cells(row, 2).Value = "Spending Rate Index"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintSRI(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SRI(L)"
            DestSheet.Cells(row, 2).Value = "Spending Rate Index (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' TCPI against BAC, then TCPI against EAC. Each has its own early and late rows.
            toplevel.PrintTCPIbac(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "TCPI(BAC)"
            DestSheet.Cells(row, 2).Value = "To Complete Performance Index (BAC)"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintTCPIbac(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "TCPI(BAC)(L)"
            DestSheet.Cells(row, 2).Value = "To Complete Performance Index (BAC) (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            toplevel.PrintTCPIeac(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "TCPI(EAC)"
            DestSheet.Cells(row, 2).Value = "To Complete Performance Index (EAC)"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintTCPIeac(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "TCPI(EAC)(L)"
            DestSheet.Cells(row, 2).Value = "To Complete Performance Index (EAC) (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' Schedule conversion closes Indicators. Example with both flags on: the 26 Indicators
            ' rows run from 26 to 51, so row ends at 52.
            toplevel.PrintSC(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SC"
            DestSheet.Cells(row, 2).Value = "Schedule Conversion"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintSC(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SC(L)"
            DestSheet.Cells(row, 2).Value = "Schedule Conversion (Late)"
            row = row + 1
        End If
        ' Same guard as for Metrics. When neither flag is set no Indicators rows exist, and the
        ' merge and band are skipped.
        If row <> TopRow Then
            ' The merge spans column 1 only. The colour band below spans every column up to the
            ' last period column.
            Dim tempRange = DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 1))
            Utils.mergeCells(tempRange)
            DestSheet.Cells(TopRow, 1).Value = "Indicators"
            ' Each kind of group uses the same colour index in all three sections, so Metrics,
            ' Indicators and Predictors look the same wherever they appear.
            DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 4 + Calc.lastperiod - startPeriod)).Interior.ColorIndex = 36
            ' The next group starts right after Indicators, so the bands of the three groups share
            ' no rows.
            TopRow = row
        End If
        ' IEAC1 starts the Predictors group. The six IEAC variants follow in numeric order, each
        ' with an early and a late row.
        If myReportItems.Indicies_E Then
            toplevel.PrintIEAC1(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC1"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (CPI)"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintIEAC1(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC1(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (CPI) (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' The long name spells out the weighting shown in it, 0.8 on CPI and 0.2 on SPI. The
            ' code shows only the number.
            toplevel.PrintIEAC2(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC2"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (0.8CPI + 0.2SPI)"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintIEAC2(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC2(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (0.8CPI + 0.2SPI) (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' IEAC3, the CPI-average variant. It uses the same period range as the other
            ' predictors.
            toplevel.PrintIEAC3(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC3"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (CPI Average)"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintIEAC3(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC3(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (CPI Average) (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' IEAC4 combines CPI and SPI as its long name states. The code IEAC4 is the only short
            ' name.
            toplevel.PrintIEAC4(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC4"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (CPI * SPI)"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintIEAC4(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC4(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (CPI * SPI) (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' IEAC5 and IEAC6 are the SPI-based variants, plain and averaged.
            toplevel.PrintIEAC5(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC5"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (SPI)"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintIEAC5(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC5(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (SPI) (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            toplevel.PrintIEAC6(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC6"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (SPI Average)"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintIEAC6(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC6(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (SPI Average) (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' MEAC pair, after all six IEAC variants.
            toplevel.PrintMEAC(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "MEAC"
            DestSheet.Cells(row, 2).Value = "Mathematical Estimate At Completion"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintMEAC(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "MEAC(L)"
            DestSheet.Cells(row, 2).Value = "Mathematical Estimate At Completion (Late)"
            row = row + 1
        End If
        If myReportItems.Indicies_E Then
            ' IEAC(Date) closes Predictors. Example with both flags on: the 16 Predictors rows run
            ' from 52 to 67, so row ends at 68.
            toplevel.PrintIEACdate(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC(Date)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (Date)"
            row = row + 1
        End If
        If myReportItems.Indicies_L Then
            toplevel.PrintIEACdate(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC(Date)(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (Date) (Late)"
            row = row + 1
        End If

        ' The Predictors band gets colour index 37, the same index used for Predictors in the
        ' earned schedule section.
        If row <> TopRow Then
            Dim tempRange = DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 1))
            Utils.mergeCells(tempRange)
            ' In this group the colour is set before the label. Since one writes the interior and
            ' the other the value, the order makes no difference to the result.
            DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 4 + Calc.lastperiod - startPeriod)).Interior.ColorIndex = 37
            DestSheet.Cells(TopRow, 1).Value = "Predictors"
            ' TopRow is moved past Predictors, although the financial section resets it again
            ' before its first group.
            TopRow = row
        End If

        ' The section border is drawn only when this section wrote something. Row then skips two
        ' lines, so the next section starts after one blank row.
        If (myReportItems.Indicies_E Or myReportItems.Indicies_L) Then
            ' Row is one past the last data row, so TempRow - 1 is the bottom row the border must
            ' reach.
            TempRow = row
            ' TempRow - 1 is the last data row of the section, and SubTotalTopRow is its title
            ' row.
            Dim TempRange = DestSheet.Range(DestSheet.Cells(SubTotalTopRow, 1), DestSheet.Cells(TempRow - 1, 4 + Calc.lastperiod - startPeriod))
            ' The border rectangle runs from column 1 to the last period column. Example: title
            ' row 8 to data row 67 with periods 0 to 12 gives A8 through column 16 of row 67.
            Utils.bordercells(TempRange, 25)
            ' Skipping two rows leaves one blank row. Example: after data ending on row 67, row 68
            ' stays blank and the next title goes on row 69.
            row = row + 2
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '  Put Profit Indicators underneath
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L Then
            ' SubTotalTopRow is reset only when this section is written. Otherwise the border test
            ' below is false, and the stale value is never used.
            SubTotalTopRow = row
            ' The financial section has its own title and date header, so it can stand alone when
            ' the earned value section is off.
            DestSheet.Cells(row, 2).Value = "Financial Performance Measurement"
            Dim TempRange As Microsoft.Office.Interop.Excel.Range = DestSheet.Cells(row, 2)
            Utils.formatCells(TempRange, 1)
            ' CreateDates is called with the same start and end periods as for the first section,
            ' so the headers of all sections cover the same columns.
            CreateDates(row, DateStartCol, startPeriod, Calc.lastperiod)
            ' Moving past the title row puts the first financial data row directly under it.
            row = row + 1
        End If
        ' TopRow is reset even when the financial section is skipped, so the band checks below see
        ' no rows and do nothing.
        TopRow = row
        ' The base rows PV, EV, AC/ETC, BAC and EAC are printed again here only when the earned
        ' value section above did not already print them, so no figure appears twice on the sheet.
        ' Each variant is checked separately: an E row is repeated only when Indicies_E is off,
        ' and the same goes for the L rows.
        If (myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L) And Not (myReportItems.Indicies_E Or myReportItems.Indicies_L) Then
            ' PV has no variant, so it is repeated only when neither earned value flag is set.
            toplevel.PrintPV(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "PV"
            DestSheet.Cells(row, 2).Value = "Planned Value"
            row = row + 1
        End If

        ' Example: with Indicies_E and ProfitIndicies_L both on and Indicies_L off, this EV row is
        ' skipped because the section above already showed it. EV(L) below is still printed, but
        ' PV above is not.
        If myReportItems.ProfitIndicies_E And Not myReportItems.Indicies_E Then
            toplevel.PrintEV(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "EV"
            DestSheet.Cells(row, 2).Value = "Earned Value"
            row = row + 1
        End If
        ' The late base rows are tied to the late flags only, so they can appear here even when
        ' early rows were already shown above.
        If myReportItems.ProfitIndicies_L And Not myReportItems.Indicies_L Then
            toplevel.PrintEV(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "EV(L)"
            DestSheet.Cells(row, 2).Value = "Earned Value (Late)"
            row = row + 1
        End If
        ' The ETC row follows the same column rule as in the earned value section.
        If myReportItems.ProfitIndicies_E And Not myReportItems.Indicies_E Then
            ' Actuals here again stop at the status period, exactly as in the earned value
            ' section.
            toplevel.PrintAC(mydatatype, True, startPeriod, Calc.statusPeriod, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strAC_E(mydatatype)
            DestSheet.Cells(row, 2).Value = strlAC_E(mydatatype)
            row = row + 1
            ' As in the section above, ETC is written only when there are periods after the status
            ' period.
            If Calc.statusPeriod < Calc.lastperiod Then
                Dim tempRange As Microsoft.Office.Interop.Excel.Range
                If Not myReportOptions.StatusToEnd Then
                    tempRange = DestSheet.Cells(row, DateStartCol + Calc.statusPeriod + 1)
                Else
                    tempRange = DestSheet.Cells(row, DateStartCol + 1)
                End If
                ' The remaining periods start at statusPeriod + 1 and run through the last period,
                ' into the cell chosen above.
                toplevel.PrintAC(mydatatype, True, Calc.statusPeriod + 1, reportStart, tempRange)
                DestSheet.Cells(row, 3).Value = "ETC"
                DestSheet.Cells(row, 2).Value = "Estimate To Complete"
                row = row + 1
            End If
        End If
        If myReportItems.ProfitIndicies_L And Not myReportItems.Indicies_L Then
            ' The late AC row and its ETC row use the same column rule and period ranges as the
            ' early pair.
            toplevel.PrintAC(mydatatype, False, startPeriod, Calc.statusPeriod, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = strAC_L(mydatatype)
            DestSheet.Cells(row, 2).Value = strlAC_L(mydatatype)
            row = row + 1
            If Calc.statusPeriod < Calc.lastperiod Then
                Dim tempRange As Microsoft.Office.Interop.Excel.Range
                If Not myReportOptions.StatusToEnd Then
                    tempRange = DestSheet.Cells(row, DateStartCol + Calc.statusPeriod + 1)
                Else
                    tempRange = DestSheet.Cells(row, DateStartCol + 1)
                End If
                toplevel.PrintAC(mydatatype, False, Calc.statusPeriod + 1, reportStart, tempRange)
                DestSheet.Cells(row, 3).Value = "ETC(L)"
                DestSheet.Cells(row, 2).Value = "Estimate To Complete (Late)"
                row = row + 1
            End If
        End If
        If myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L Then
            ' None of the sell price and profit calls is passed mydatatype.
            toplevel.PrintPSP(startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            ' Value and value are the same property, because Visual Basic names are not case
            ' sensitive.
            DestSheet.Cells(row, 3).value = "PSP"
            DestSheet.Cells(row, 2).value = "Planned Sell Price"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L Then
            ' PSP% follows PSP, both printed once whichever profit flag is set.
            toplevel.PrintPSPpercent(startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PSP%"
            DestSheet.Cells(row, 2).value = "Planned Sell Price Percent"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            ' The sell price calls take only the early or late flag and the period range.
            toplevel.PrintESP(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "ESP"
            DestSheet.Cells(row, 2).value = "Earned Sell Price"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintESP(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "ESP(L)"
            DestSheet.Cells(row, 2).value = "Earned Sell Price (Late)"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            ' Earned sell price percent pair, early first.
            toplevel.PrintESPpercent(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "ESP%"
            DestSheet.Cells(row, 2).value = "Earned Sell Price Percent"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintESPpercent(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "ESP%(L)"
            DestSheet.Cells(row, 2).value = "Earned Sell Price Percent (Late)"
            row = row + 1
        End If

        ' BAC and EAC come after the sell price rows and before SP, so the Metrics band of this
        ' section stays one block of rows.
        If (myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L) And Not (myReportItems.Indicies_E Or myReportItems.Indicies_L) Then
            ' These repeat the earned value section's BAC and EAC under the same rule as PV above,
            ' when neither earned value flag is set.
            toplevel.PrintBAC(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "BAC"
            DestSheet.Cells(row, 2).Value = "Budget At Completion"
            row = row + 1
            toplevel.PrintEAC(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "EAC"
            DestSheet.Cells(row, 2).Value = "Estimate At Completion"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L Then
            ' SP is the last Metrics row of this section, written whenever either profit flag is
            ' set.
            toplevel.PrintSP(startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "SP"
            DestSheet.Cells(row, 2).value = "Sell Price At Completion"
            row = row + 1
        End If

        ' This group runs from the first financial data row through SP. PV(RP) is not repeated
        ' here.
        If row <> TopRow Then
            ' The financial Metrics band uses colour index 4, the same index as the earned value
            ' Metrics band.
            Dim tempRange = DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 1))
            Utils.mergeCells(tempRange)
            DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 4 + Calc.lastperiod - startPeriod)).Interior.ColorIndex = 4
            DestSheet.Cells(TopRow, 1).Value = "Metrics"
        End If
        ' TopRow is reset outside the check. When the group was empty, row is still equal to
        ' TopRow, so the value does not change.
        TopRow = row

        'Group Metrics
        If myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L Then
            ' PPAC starts the financial Indicators group at the row TopRow was just reset to.
            toplevel.PrintPPAC(startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PPAC"
            DestSheet.Cells(row, 2).value = "Planned Profit At Completion"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L Then
            toplevel.PrintPPACpercent(startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PPAC%"
            DestSheet.Cells(row, 2).value = "Planned Profit At Completion Percent"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L Then
            ' Profit at completion and its percent, each printed once for either profit flag.
            toplevel.PrintPAC(startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PAC"
            DestSheet.Cells(row, 2).value = "Profit At Completion"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L Then
            toplevel.PrintPACpercent(startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PAC%"
            DestSheet.Cells(row, 2).value = "Profit At Completion Percent"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L Then
            ' Profit variance at completion pair, before the first early and late pairs of the
            ' group.
            toplevel.PrintPVAC(startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PVAC"
            DestSheet.Cells(row, 2).value = "Profit Variance At Completion"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L Then
            toplevel.PrintPVACpercent(startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PVAC%"
            DestSheet.Cells(row, 2).value = "Profit Variance At Completion Percent"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            ' From SPSV on, rows come in early and late pairs again, tied to ProfitIndicies_E and
            ' ProfitIndicies_L.
            toplevel.PrintSPSV(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "SPSV"
            DestSheet.Cells(row, 2).value = "Sell Price Schedule Variance"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintSPSV(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "SPSV(L)"
            DestSheet.Cells(row, 2).value = "Sell Price Schedule Variance (Late)"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            toplevel.PrintSPSVpercent(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "SPSV%"
            DestSheet.Cells(row, 2).value = "Sell Price Schedule Variance Percent"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintSPSVpercent(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "SPSV%(L)"
            DestSheet.Cells(row, 2).value = "Sell Price Schedule Variance Percent (Late)"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            ' Sell price schedule performance index pair.
            toplevel.PrintSPSPI(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "SPSPI"
            DestSheet.Cells(row, 2).value = "Sell Price Schedule Performance Index"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintSPSPI(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "SPSPI(L)"
            DestSheet.Cells(row, 2).value = "Sell Price Schedule Performance Index (Late)"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            ' Planned profit pair, followed by its percent pair.
            toplevel.PrintPP(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PP"
            DestSheet.Cells(row, 2).value = "Planned Profit"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintPP(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PP(L)"
            DestSheet.Cells(row, 2).value = "Planned Profit (Late)"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            toplevel.PrintPPpercent(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PP%"
            DestSheet.Cells(row, 2).value = "Planned Profit Percent"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintPPpercent(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PP%(L)"
            DestSheet.Cells(row, 2).value = "Planned Profit Percent (Late)"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            ' Profit pair and its percent pair, P then P%.
            toplevel.PrintP(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "P"
            DestSheet.Cells(row, 2).value = "Profit"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintP(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "P(L)"
            DestSheet.Cells(row, 2).value = "Profit (Late)"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            toplevel.PrintPpercent(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "P%"
            DestSheet.Cells(row, 2).value = "Profit Percent"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintPpercent(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "P%(L)"
            DestSheet.Cells(row, 2).value = "Profit Percent (Late)"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            ' Profit performance index pair.
            toplevel.PrintPPI(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PPI"
            DestSheet.Cells(row, 2).value = "Profit Performance Index"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintPPI(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "PPI(L)"
            DestSheet.Cells(row, 2).value = "Profit Performance Index (Late)"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            ' Profit variance pair. Its percent pair is the last row of the financial Indicators
            ' group.
            toplevel.PrintPVAR(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "Pvar"
            DestSheet.Cells(row, 2).value = "Profit Variance"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintPVAR(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "Pvar(L)"
            DestSheet.Cells(row, 2).value = "Profit Varaicne (Late)"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_E Then
            ' Example: with both profit flags on, Indicators holds 6 single rows plus 9 pairs, so
            ' 24 rows in all.
            toplevel.PrintPVARpercent(True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "Pvar%"
            DestSheet.Cells(row, 2).value = "Profit Variance Percent"
            row = row + 1
        End If
        If myReportItems.ProfitIndicies_L Then
            toplevel.PrintPVARpercent(False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).value = "Pvar%(L)"
            DestSheet.Cells(row, 2).value = "Profit Variance Percent (Late)"
            row = row + 1
        End If
        'Group Indicators
        If row <> TopRow Then
            ' Financial Indicators band, colour index 36, the same as the earned value Indicators
            ' band.
            Dim tempRange = DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 1))
            Utils.mergeCells(tempRange)
            DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 4 + Calc.lastperiod - startPeriod)).Interior.ColorIndex = 36
            DestSheet.Cells(TopRow, 1).Value = "Indicators"
            ' TopRow moves past the group. The earned schedule section still resets it before use.
            TopRow = row
        End If
        ' The border covers both the Metrics and Indicators groups of the financial section. This
        ' section has no Predictors group.
        If myReportItems.ProfitIndicies_E Or myReportItems.ProfitIndicies_L Then
            ' SubTotalTopRow was set to this section's title row only when a profit flag is on,
            ' and this same condition guards the border.
            TempRow = row
            Dim TempRange = DestSheet.Range(DestSheet.Cells(SubTotalTopRow, 1), DestSheet.Cells(TempRow - 1, 4 + Calc.lastperiod - startPeriod))
            ' The border covers the financial title, Metrics and Indicators rows.
            Utils.bordercells(TempRange, 25)
            ' As before, two steps leave one blank row before the earned schedule title.
            row = row + 2
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '   Put Time Performance Indicators underneath
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If myReportItems.ESIndicies_E Or myReportItems.ESIndicies_L Then
            ' The earned schedule section gets its own title and date header row, so its columns
            ' are labelled even when the sections above are not shown.
            SubTotalTopRow = row
            ' The earned schedule section title goes in column 2 like the other titles.
            DestSheet.Cells(row, 2).Value = "Earned Schedule Performance Measurement"
            Dim TempRange As Microsoft.Office.Interop.Excel.Range = DestSheet.Cells(row, 2)
            Utils.formatCells(TempRange, 1)
            ' This section's date header covers the same columns as the others, whether or not
            ' they were written.
            CreateDates(row, DateStartCol, startPeriod, Calc.lastperiod)
            row = row + 1
        End If
        ' Reset after the optional title row. When neither ES flag is set, no rows are written,
        ' and all three band checks below do nothing.
        TopRow = row
        If myReportItems.ESIndicies_E Then
            ' Scheduled start pair begins the earned schedule Metrics group.
            toplevel.PrintSS(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SS"
            DestSheet.Cells(row, 2).Value = "Scheduled Start"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintSS(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SS(L)"
            DestSheet.Cells(row, 2).Value = "Scheduled Start (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' Scheduled finish pair, early first.
            toplevel.PrintSF(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SF"
            DestSheet.Cells(row, 2).Value = "Scheduled Finish"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintSF(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SF(L)"
            DestSheet.Cells(row, 2).Value = "Scheduled Finish (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' Estimated duration pair. Its long name gives the unit as calendar days.
            toplevel.PrintED(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "ED"
            DestSheet.Cells(row, 2).Value = "Estimated Duration (Cal. Days)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintED(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "ED(L)"
            DestSheet.Cells(row, 2).Value = "Estimated Duration (Cal. Days) (Late)"
            row = row + 1
        End If
        ' Baseline start, finish and duration have no late form, so one row each is written when
        ' either ES flag is set.
        If myReportItems.ESIndicies_E Or myReportItems.ESIndicies_L Then
            ' Baseline start comes first of the three baseline rows, then baseline finish and
            ' planned duration.
            toplevel.PrintBS(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "BS"
            DestSheet.Cells(row, 2).Value = "Planned Start (Baseline)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Or myReportItems.ESIndicies_L Then
            toplevel.PrintBF(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "BF"
            DestSheet.Cells(row, 2).Value = "Planned Finish (Baseline)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Or myReportItems.ESIndicies_L Then
            ' Planned duration is in calendar days, like the other duration rows of this section.
            toplevel.PrintPD(mydatatype, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "PD"
            DestSheet.Cells(row, 2).Value = "Planned Duration (Baseline) (Cal. Days)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' Cumulative earned schedule pair, in calendar days.
            toplevel.PrintES(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "ES(cum)"
            DestSheet.Cells(row, 2).Value = "Earned Schedule (Cal. Days)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintES(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "ES(cum)(L)"
            DestSheet.Cells(row, 2).Value = "Earned Schedule (Cal. Days) (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Or myReportItems.ESIndicies_L Then
            ' Only one AT row is written, whichever ES flag is set, and it always uses the early
            ' flag.
            toplevel.PrintAT(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            ' The AT row sits between the ES(cum) pair and the ES(Date) pair.
            DestSheet.Cells(row, 3).Value = "AT(cum)"
            DestSheet.Cells(row, 2).Value = "Actual Time (Cal. Days)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' Earned schedule date pair closes the Metrics group. Example with both ES flags on:
            ' 14 rows in this group.
            toplevel.PrintESDate(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "ES(Date)"
            DestSheet.Cells(row, 2).Value = "Earned Schedule (Date)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintESDate(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "ES(Date)(L)"
            DestSheet.Cells(row, 2).Value = "Earned Schedule (Date) (Late)"
            row = row + 1
        End If
        ' The Metrics group of this section ends at ES(Date). Variances and indices from SV(t) on
        ' form the Indicators group.
        If row <> TopRow Then
            ' Earned schedule Metrics band, colour index 4, the same as the Metrics bands of the
            ' other two sections.
            Dim tempRange = DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 1))
            Utils.mergeCells(tempRange)
            DestSheet.Cells(TopRow, 1).Value = "Metrics"
            DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 4 + Calc.lastperiod - startPeriod)).Interior.ColorIndex = 4
            TopRow = row
        End If
        'Group Metrics
        If myReportItems.ESIndicies_E Then
            ' SV(t) starts the earned schedule Indicators group at the row where Metrics ended.
            toplevel.PrintSVt(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SV(t)"
            DestSheet.Cells(row, 2).Value = "Schedule Variance (Cal. Days)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintSVt(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SV(t)(L)"
            DestSheet.Cells(row, 2).Value = "Schedule Variance (Cal. Days) (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' SV(t) percent pair follows the SV(t) pair.
            toplevel.PrintSVtPercent(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SV(t)%"
            DestSheet.Cells(row, 2).Value = "Schedule Variance (Percent)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintSVtPercent(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SV(t)%(L)"
            DestSheet.Cells(row, 2).Value = "Schedule Variance (Percent) (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' SPI(t) pair. Its long names match those of the SPI rows in the earned value section,
            ' and only the short codes tell them apart.
            toplevel.PrintSPIt(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SPI(t)"
            DestSheet.Cells(row, 2).Value = "Schedule Performance Index"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintSPIt(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "SPI(t)(L)"
            DestSheet.Cells(row, 2).Value = "Schedule Performance Index (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' TSPI against planned duration, then against estimated duration, each with early and
            ' late rows.
            toplevel.PrintTSPIpd(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "TSPI (PD)"
            DestSheet.Cells(row, 2).Value = "To Complete Schedule Performance Index (PD)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintTSPIpd(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "TSPI(PD)(L)"
            DestSheet.Cells(row, 2).Value = "To Complete Schedule Performance Index (PD) (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            toplevel.PrintTSPIed(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "TSPI (ED)"
            DestSheet.Cells(row, 2).Value = "To Complete Schedule Performance Index (ED)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintTSPIed(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "TSPI(ED)(L)"
            DestSheet.Cells(row, 2).Value = "To Complete Schedule Performance Index (ED) (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' The p Factor rows use the same text for the short code and the long name.
            toplevel.PrintPfactor(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "p Factor"
            DestSheet.Cells(row, 2).Value = "p Factor"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintPfactor(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "p Factor(L)"
            DestSheet.Cells(row, 2).Value = "p Factor(L)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' VAC(t) pair closes the Indicators group.
            toplevel.PrintVACt(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "VAC(t)"
            DestSheet.Cells(row, 2).Value = "Variance At Completion (Cal. Days)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintVACt(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "VAC(t)(L)"
            DestSheet.Cells(row, 2).Value = "Variance At Completion (Cal. Days) (Late)"
            row = row + 1
        End If
        ' Same guard pattern. When neither ES flag is set, row still equals TopRow and no band is
        ' drawn.
        If row <> TopRow Then
            Dim tempRange = DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 1))
            Utils.mergeCells(tempRange)
            DestSheet.Cells(TopRow, 1).Value = "Indicators"
            ' The Indicators band spans every column up to the last period column, the same width
            ' as all other bands.
            DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 4 + Calc.lastperiod - startPeriod)).Interior.ColorIndex = 36
            TopRow = row
        End If
        'Group Indicators
        If myReportItems.ESIndicies_E Then
            ' IEAC1(Days) starts the earned schedule Predictors group.
            toplevel.PrintIEACt(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC1(Days)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (Cal. Days)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintIEACt(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC1(Days)(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (Cal. Days) (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' The date form of the IEAC1 estimate comes right after its calendar-day form.
            toplevel.PrintIEACTdate(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC1(t)(Date)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (Date)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintIEACTdate(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC1(t)(Date)(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (Date) (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' IEAC1(t) through IEAC4(t) follow in numeric order. Each long name gives the index
            ' the estimate is based on.
            toplevel.PrintIEAC1t(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC1(t)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (SPI(t))"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintIEAC1t(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC1(t)(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (SPI(t)) (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' IEAC2(t) uses the 0.8 and 0.2 weighting given in its long name, with SPI(t) in place
            ' of SPI.
            toplevel.PrintIEAC2t(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC2(t)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (0.8CPI + 0.2SPI(t))"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintIEAC2t(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC2(t)(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (0.8CPI + 0.2SPI(t)) (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' SPI(t) average variant, early then late.
            toplevel.PrintIEAC3t(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC3(t)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (SPI(t) Average)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintIEAC3t(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC3(t)(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (SPI(t) Average) (Late)"
            row = row + 1
        End If
        If myReportItems.ESIndicies_E Then
            ' IEAC4(t) pair is the last Predictors row of the sheet.
            toplevel.PrintIEAC4t(mydatatype, True, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC4(t)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (CPI * SPI(t))"
            row = row + 1
        End If
        If myReportItems.ESIndicies_L Then
            toplevel.PrintIEAC4t(mydatatype, False, startPeriod, reportStart, DestSheet.Cells(row, DateStartCol))
            DestSheet.Cells(row, 3).Value = "IEAC4(t)(L)"
            DestSheet.Cells(row, 2).Value = "Independent Estimate At Completion (CPI * SPI(t)) (Late)"
            row = row + 1
        End If
        'Group Predictors
        If row <> TopRow Then
            ' Predictors band, colour index 37, the same as the earned value Predictors band.
            Dim tempRange = DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 1))
            Utils.mergeCells(tempRange)
            DestSheet.Range(DestSheet.Cells(TopRow, 1), DestSheet.Cells(row - 1, 4 + Calc.lastperiod - startPeriod)).Interior.ColorIndex = 37
            DestSheet.Cells(TopRow, 1).Value = "Predictors"
            TopRow = row
        End If
        ' The border spans the whole earned schedule section, from its title row down to its last
        ' Predictors row.
        If (myReportItems.ESIndicies_E Or myReportItems.ESIndicies_L) Then
            ' TempRow - 1 is the last earned schedule row, so the border ends exactly at the
            ' bottom of the Predictors band.
            TempRow = row
            Dim TempRange = DestSheet.Range(DestSheet.Cells(SubTotalTopRow, 1), DestSheet.Cells(TempRow - 1, 4 + Calc.lastperiod - startPeriod))
            ' The same border style number, 25, is used for every section's border.
            Utils.bordercells(TempRange, 25)
            ' Row still advances by two as after the other sections, but nothing further is
            ' written below it in this method.
            row = row + 2
        End If
        ' Row 8 matches the row where the first section starts.
        Utils.splitWindow(DestSheet, 8, 2)

        ' All rows have been written by this point, so everything FinishReport does applies to the
        ' finished sheet.
        FinishReport()

        ' The bar is filled before the shared window manager closes the form opened in Setup.
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
        ' The form is closed through the shared window manager that opened it in Setup.
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub
#End Region

End Class
