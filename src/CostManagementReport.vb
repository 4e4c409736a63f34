''' <summary>
''' Builds an Excel sheet of earned-value figures, one row per task, arranged under a tree of
''' groupings with group header rows, group total rows and a final Totals row. AddTask only files
''' tasks into TopLevelGrouping, and nothing is written until Finish walks the tree through
''' PrintGroup. Every row is laid out by testing the same option flags in the same order while
''' advancing the shared cursor col, so task, actual, reserve and totals rows line up column for
''' column. The first task row also writes the row-8 headings and records each section's column
''' span, which Finish uses for borders, widths and shading. Setup must run before Finish.
''' </summary>
Friend Class Costmanagementreport
    Inherits PeriodReportBase
    ''' <summary>
    ''' Column cursor shared by every writer in the class. Each writer reads it for its target cell
    ''' and adds one per enabled item whether or not it printed a value, which is what keeps rows of
    ''' different kinds aligned. Callers reset it to startCol before each row.
    ''' </summary>
    Dim col As Integer
    ''' <summary>
    ''' Set True by the constructor and cleared at the end of the first AddTaskValue call. While
    ''' True the section writers also write headings into row 8 and AddTaskValue records section
    ''' spans. Group header, actual and reserve rows do not clear it, so headings come from the
    ''' first task or total row whenever that is printed.
    ''' </summary>
    Dim firstrow As Boolean
    ''' <summary>
    ''' Chooses which identity columns and which metric sections appear. Indexing it with a
    ''' valueType gives the item set for cost, work or quantity; when that set is Nothing the
    ''' matching writer returns at once and adds no columns, so that type simply has no block.
    ''' </summary>
    Protected myReportOptions As CostManagementReportOptions
    ''' <summary>
    ''' Root of the grouping tree, built in the constructor from the configured grouping stack at
    ''' level 0. It receives every task through AddTask, and it is also passed to the section
    ''' writers in Finish to produce the bottom Totals row.
    ''' </summary>
    Protected TopLevelGrouping As Grouping

    ''' <summary>
    ''' Maps a sheet row number to the grouping level of the group header or group total written on
    ''' it. Finish shades each listed row by level. Dictionary.Add would throw on a repeated row,
    ''' but CurrentRow always moves on after each entry, so keys stay distinct.
    ''' </summary>
    Protected RowColours As New Dictionary(Of Integer, Integer)


    ''' <summary>
    ''' Every row writer sets col back to this value first, so the Project column, when shown, lands
    ''' in column 1.
    ''' </summary>
    Const startCol As Integer = 1 'Column position to start putting data in
    ''' <summary>
    ''' Highest last column reached by any task or total row, kept as Math.Max of itself and col - 1
    ''' at the end of AddTaskValue.
    ''' </summary>
    Dim lastcol As Integer = 0

    'Column numbers to handle styling
    Const tablestartrow As Integer = 8 'Row which contains the column headings
    ''' <summary>
    ''' Row 8 also appears as a literal in every heading write of the section writers and in Setup's
    ''' splitWindow call, so moving the heading row means changing those together with these
    ''' constants.
    ''' </summary>
    Const headingrow As Integer = 8 'rownum of heading row of report table
    ''' <summary>
    ''' Setup starts CurrentRow here, so the first group header or task row sits directly under the
    ''' headings at row 9.
    ''' </summary>
    Const startrow As Integer = 9 'rownum of first row of report table

    ''' <summary>
    ''' Columns of the Start and End dates, set by addheading on every row when dates are shown.
    ''' Left at 0 when dates are off, which makes the Createborders call for them do nothing.
    ''' </summary>
    Dim DateStart As Integer = 0
    Dim DateEnd As Integer = 0
    ''' <summary>
    ''' Each Start/End pair below is recorded only while firstrow is True: Start is col before a
    ''' section writer runs and End is col - 1 after it. A writer that adds nothing yields End one
    ''' less than Start, e.g. Start 12 and End 11, and Createborders then skips the block. Pairs
    ''' stay 0 when their whole section is switched off, and are skipped the same way.
    ''' </summary>
    Dim PreviousMetricsCostStart As Integer = 0
    Dim PreviousMetricsCostEnd As Integer = 0
    Dim PreviousMetricsWorkStart As Integer = 0
    Dim PreviousMetricsWorkEnd As Integer = 0
    Dim PreviousMetricsQtyStart As Integer = 0
    Dim PreviousMetricsQtyEnd As Integer = 0
    Dim AtCompletionMetricsCostStart As Integer = 0
    Dim AtCompletionMetricsCostEnd As Integer = 0
    Dim AtCompletionMetricsWorkStart As Integer = 0
    Dim AtCompletionMetricsWorkEnd As Integer = 0
    Dim AtCompletionMetricsQtyStart As Integer = 0
    Dim AtCompletionMetricsQtyEnd As Integer = 0
    Dim AtCompletionProfitIndicatorsCostStart As Integer = 0
    Dim AtCompletionProfitIndicatorsCostEnd As Integer = 0
    Dim AtCompletionIndicatorsCostStart As Integer = 0
    Dim AtCompletionIndicatorsCostEnd As Integer = 0
    Dim AtCompletionIndicatorsWorkStart As Integer = 0
    Dim AtCompletionIndicatorsWorkEnd As Integer = 0
    Dim AtCompletionIndicatorsQtyStart As Integer = 0
    Dim AtCompletionIndicatorsQtyEnd As Integer = 0
    Dim ThisPeriodMetricsCostStart As Integer = 0
    Dim ThisPeriodMetricsCostEnd As Integer = 0
    Dim ThisPeriodMetricsWorkStart As Integer = 0
    Dim ThisPeriodMetricsWorkEnd As Integer = 0
    Dim ThisPeriodMetricsQtyStart As Integer = 0
    Dim ThisPeriodMetricsQtyEnd As Integer = 0
    Dim ThisPeriodIndicatorsCostStart As Integer = 0
    Dim ThisPeriodIndicatorsCostEnd As Integer = 0
    Dim ThisPeriodIndicatorsWorkStart As Integer = 0
    Dim ThisPeriodIndicatorsWorkEnd As Integer = 0
    Dim ThisPeriodIndicatorsQtyStart As Integer = 0
    Dim ThisPeriodIndicatorsQtyEnd As Integer = 0
    Dim CumulativeMetricsCostStart As Integer = 0
    Dim CumulativeMetricsCostEnd As Integer = 0
    Dim CumulativeMetricsWorkStart As Integer = 0
    Dim CumulativeMetricsWorkEnd As Integer = 0
    Dim CumulativeMetricsQtyStart As Integer = 0
    Dim CumulativeMetricsQtyEnd As Integer = 0
    Dim CumulativeIndicatorsCostStart As Integer = 0
    Dim CumulativeIndicatorsCostEnd As Integer = 0
    Dim CumulativeIndicatorsWorkStart As Integer = 0
    Dim CumulativeIndicatorsWorkEnd As Integer = 0
    Dim CumulativeIndicatorsQtyStart As Integer = 0
    Dim CumulativeIndicatorsQtyEnd As Integer = 0
    Dim CumulativePredictorsCostStart As Integer = 0
    Dim CumulativePredictorsCostEnd As Integer = 0
    Dim CumulativePredictorsWorkStart As Integer = 0
    Dim CumulativePredictorsWorkEnd As Integer = 0
    Dim CumulativePredictorsQtyStart As Integer = 0
    Dim CumulativePredictorsQtyEnd As Integer = 0
    Dim ToCompleteMetricsCostStart As Integer = 0
    Dim ToCompleteMetricsCostEnd As Integer = 0
    Dim ToCompleteMetricsWorkStart As Integer = 0
    Dim ToCompleteMetricsWorkEnd As Integer = 0
    Dim ToCompleteMetricsQtyStart As Integer = 0
    Dim ToCompleteMetricsQtyEnd As Integer = 0
    Dim ToCompleteIndicatorsCostStart As Integer = 0
    Dim ToCompleteIndicatorsCostEnd As Integer = 0
    Dim ToCompleteIndicatorsWorkStart As Integer = 0
    Dim ToCompleteIndicatorsWorkEnd As Integer = 0
    Dim ToCompleteIndicatorsQtyStart As Integer = 0
    Dim ToCompleteIndicatorsQtyEnd As Integer = 0
    ''' <summary>
    ''' Column of each identity field, set by addheading when that field is included and otherwise
    ''' left 0. Finish borders each as its own block; colwbs stands for both the WBS column and the
    ''' UID column written right after it.
    ''' </summary>
    Dim colProject As Integer = 0
    Dim colwbs As Integer = 0
    Dim colDescription As Integer = 0
    Dim ColCA As Integer = 0
    Dim ColOBS As Integer = 0
    Dim ColResource As Integer = 0
    Dim ColStage As Integer = 0
    Dim ColArea As Integer = 0
    Dim ColUser1 As Integer = 0
    Dim ColUser2 As Integer = 0
    Dim ColUnits As Integer = 0


    ''' <summary>
    ''' Creates the report only when reportoptions is supplied; with Nothing it returns without
    ''' adding anything. The new report is always a ByWBS period report and is added both to the
    ''' general report list and to the by-task list.
    ''' </summary>
    Public Shared Sub initalise(ByVal GlobalOptions As GlobalReportOptions, ByVal reportoptions As CostManagementReportOptions, ByVal calcdata As Calculation, ByVal reports As List(Of ReportBase), ByVal ByTask As List(Of ReportBase), ByVal ByCA As List(Of ReportBase), ByVal ByProject As List(Of ReportBase), ByVal ByCAByProject As List(Of ReportBase), ByVal wb As Microsoft.Office.Interop.Excel.Workbook)
        'add cost management report to reportlist
        If reportoptions Is Nothing Then Exit Sub
        Dim NewReport As New Costmanagementreport(GlobalOptions, calcdata, wb, reportoptions, PeriodReportType.ByWBS)
        reports.Add(NewReport)
        ByTask.Add(NewReport)
    End Sub

    ''' <summary>
    ''' Writes the previous-period BAC, EAC and SP columns, reading one period before the status
    ''' period, e.g. status period 5 reads period 4. Each enabled flag uses exactly one column even
    ''' when Calc.haveHistoric is False; the cell is then left blank but the heading is still
    ''' written and later columns keep their place.
    ''' </summary>
    Private Sub AddPreviousPeriodMetrics(ByVal currenttask As PeriodDataBase, ByVal items As CostManagemetReportItems)
        Dim valtype As String = ""
        If items Is Nothing Then Exit Sub
        ' Cost leaves valtype empty, Work gives "(W)" and Qty gives "(Q)", so the three passes
        ' AddTaskValue makes produce distinct headings such as "BAC(PRP)", "BAC(W)(PRP)" and
        ' "BAC(Q)(PRP)". The section writers below use the same suffix rule.
        Select Case items.dataType
            Case valueType.typeWork
                valtype = "(W)"
            Case valueType.typeQty
                valtype = "(Q)"
        End Select
        'Previous period metrics
        If Not items.hasPreviousPeriodMetrics Then Exit Sub
        If items.BAC Then
            If Calc.haveHistoric Then currenttask.PrintBAC(items.dataType, Calc.statusPeriod - 1, Calc.statusPeriod - 1, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "BAC" & valtype & "(PRP)"
            col = col + 1
        End If
        If items.EAC Then
            If Calc.haveHistoric Then currenttask.PrintEAC(items.dataType, Calc.statusPeriod - 1, Calc.statusPeriod - 1, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EAC" & valtype & "(PRP)"
            col = col + 1
        End If
        If items.SP Then
            If Calc.haveHistoric Then currenttask.PrintSP(Calc.statusPeriod - 1, Calc.statusPeriod - 1, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SP" & valtype & "(PRP)"
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Row counterpart of AddPreviousPeriodMetrics for unassigned actual rows. It tests the same
    ''' three flags in the same order and only advances col, so these cells stay blank and the
    ''' actual row stays aligned with task rows for every later column. No headings are written
    ''' here.
    ''' </summary>
    Private Sub AddPreviousPeriodMetricsActual(ByVal currenttask As ActualGrouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'Previous period metrics
        If Not items.hasPreviousPeriodMetrics Then Exit Sub
        If items.BAC Then
            col = col + 1
        End If
        If items.EAC Then
            col = col + 1
        End If
        If items.SP Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Same stepping as the actual version, used for management reserve rows: the previous-period
    ''' columns are skipped and left blank, keeping later reserve values under the right headings.
    ''' </summary>
    Private Sub AddPreviousPeriodMetricsManagementReserve(ByVal currenttask As Grouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'Previous period metrics
        If Not items.hasPreviousPeriodMetrics Then Exit Sub
        If items.BAC Then
            col = col + 1
        End If
        If items.EAC Then
            col = col + 1
        End If
        If items.SP Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Writes up to fourteen at-completion columns in a fixed order. Most read Calc.statusPeriod,
    ''' while BACorig, AV, MR and the two RMR3 columns read Calc.lastperiod. The order here must
    ''' match AddAtCompletionMetricsActual and AddAtCompletionMetricsManagementReserve exactly,
    ''' since those rows rely on it to put their few values in the right columns.
    ''' </summary>
    Private Sub AddAtCompletionMetrics(ByVal currenttask As PeriodDataBase, ByVal items As CostManagemetReportItems)
        Dim valtype As String = ""
        If items Is Nothing Then Exit Sub
        Select Case items.dataType
            Case valueType.typeWork
                valtype = "(W)"
            Case valueType.typeQty
                valtype = "(Q)"
        End Select
        'At completion metrics
        If Not items.hasAtCompletionMetrics Then Exit Sub
        If items.ACOM Then
            currenttask.PrintACOM(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "ACOM" & valtype
            col = col + 1
        End If
        If items.PCOM Then
            currenttask.PrintPCOM(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PCOM" & valtype
            col = col + 1
        End If
        ' SCOM_E and SCOM_L call the same print method, passing True and False respectively; the
        ' False column's heading carries "(L)". The other _E/_L pairs in this class follow the
        ' same pattern.
        If items.SCOM_E Then
            currenttask.PrintSCOM(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SCOM" & valtype
            col = col + 1
        End If
        If items.SCOM_L Then
            currenttask.PrintSCOM(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SCOM(L)" & valtype
            col = col + 1
        End If
        If items.BACorig Then
            currenttask.PrintBACorig(items.dataType, Calc.lastperiod, Calc.lastperiod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "BAC(orig)" & valtype
            col = col + 1
        End If
        ' AV is printed only when Calc.haveHistoric is True, but the column and its heading are
        ' kept either way so the rest of the row does not shift.
        If items.AV Then
            If Calc.haveHistoric Then currenttask.PrintAV(items.dataType, Calc.lastperiod, Calc.lastperiod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "AV" & valtype
            col = col + 1
        End If
        If items.BAC Then
            currenttask.PrintBAC(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "BAC" & valtype
            col = col + 1
        End If
        If items.BAC2 Then
            currenttask.PrintBAC2(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "BAC2" & valtype
            col = col + 1
        End If
        If items.BACdelta Then
            currenttask.PrintBACdelta(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "BAC Delta" & valtype
            col = col + 1
        End If
        If items.EAC Then
            currenttask.PrintEAC(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EAC" & valtype
            col = col + 1
        End If
        ' Reserve columns here read Calc.lastperiod, whereas the cumulative section's reserve
        ' columns read Calc.statusPeriod.
        If items.ManagementReserve Then
            currenttask.PrintMR(Calc.lastperiod, Calc.lastperiod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "MR" & valtype
            col = col + 1
        End If
        If items.RMR3_E Then
            currenttask.PrimtRMR3(True, Calc.lastperiod, Calc.lastperiod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "MR - AV + CV" & valtype
            col = col + 1
        End If
        If items.RMR3_L Then
            currenttask.PrimtRMR3(False, Calc.lastperiod, Calc.lastperiod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "MR - AV + CV(L)" & valtype
            col = col + 1
        End If
        If items.SP Then
            currenttask.PrintSP(Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SP" & valtype
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Walks the same fourteen at-completion flags as AddAtCompletionMetrics, in the same order,
    ''' for an unassigned actual row. Only the EAC column receives a value; every other enabled item
    ''' just moves col on by one.
    ''' </summary>
    Private Sub AddAtCompletionMetricsActual(ByVal currenttask As ActualGrouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'At completion metrics
        If Not items.hasAtCompletionMetrics Then Exit Sub
        If items.ACOM Then
            col = col + 1
        End If
        If items.PCOM Then
            col = col + 1
        End If
        If items.SCOM_E Then
            col = col + 1
        End If
        If items.SCOM_L Then
            col = col + 1
        End If
        If items.BACorig Then
            col = col + 1
        End If
        If items.AV Then
            col = col + 1
        End If
        If items.BAC Then
            col = col + 1
        End If
        If items.BAC2 Then
            col = col + 1
        End If
        If items.BACdelta Then
            col = col + 1
        End If
        If items.EAC Then
            currenttask.PrintEAC(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            col = col + 1
        End If
        If items.ManagementReserve Then
            col = col + 1
        End If
        If items.RMR3_E Then
            col = col + 1
        End If
        If items.RMR3_L Then
            col = col + 1
        End If
        If items.SP Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Walks the at-completion flags for a management reserve row. The MR, RMR3_E and RMR3_L
    ''' columns each receive the value from PrintMR at Calc.lastperiod; every other enabled item
    ''' only advances col.
    ''' </summary>
    Private Sub AddAtCompletionMetricsManagementReserve(ByVal currenttask As Grouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'At completion metrics
        If Not items.hasAtCompletionMetrics Then Exit Sub
        If items.ACOM Then
            col = col + 1
        End If
        If items.PCOM Then
            col = col + 1
        End If
        If items.SCOM_E Then
            col = col + 1
        End If
        If items.SCOM_L Then
            col = col + 1
        End If
        If items.BACorig Then
            col = col + 1
        End If
        If items.AV Then
            col = col + 1
        End If
        If items.BAC Then
            col = col + 1
        End If
        If items.BAC2 Then
            col = col + 1
        End If
        If items.BACdelta Then
            col = col + 1
        End If
        If items.EAC Then
            col = col + 1
        End If
        If items.ManagementReserve Then
            currenttask.PrintMR(Calc.lastperiod, Calc.lastperiod, DestSheet.Cells(CurrentRow, col))
            col = col + 1
        End If
        If items.RMR3_E Then
            currenttask.PrintMR(Calc.lastperiod, Calc.lastperiod, DestSheet.Cells(CurrentRow, col))
            col = col + 1
        End If
        If items.RMR3_L Then
            currenttask.PrintMR(Calc.lastperiod, Calc.lastperiod, DestSheet.Cells(CurrentRow, col))
            col = col + 1
        End If
        If items.SP Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Writes the profit columns P and PP, both at Calc.lastperiod with True as first argument.
    ''' Callers pass only the cost item set here, so there is a single profit block rather than
    ''' three, and the headings carry no type suffix.
    ''' </summary>
    Private Sub AddAtCompletionProfitIndicators(ByVal currenttask As PeriodDataBase, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'At completion profit indicators
        If Not items.hasAtCompletionProfitIndicators Then Exit Sub
        If items.P Then
            currenttask.PrintP(True, Calc.lastperiod, Calc.lastperiod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "P"
            col = col + 1
        End If
        If items.PP Then
            currenttask.PrintPP(True, Calc.lastperiod, Calc.lastperiod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PP"
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Skips the P and PP columns for an actual row so the at-completion indicators that follow
    ''' stay aligned.
    ''' </summary>
    Private Sub AddAtCompletionProfitIndicatorsActual(ByVal currenttask As ActualGrouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'At completion profit indicators
        If Not items.hasAtCompletionProfitIndicators Then Exit Sub
        If items.P Then
            col = col + 1
        End If
        If items.PP Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Skips the P and PP columns for a reserve row in the same way as the actual version.
    ''' </summary>
    Private Sub AddAtCompletionProfitIndicatorsManagementReserve(ByVal currenttask As Grouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'At completion profit indicators
        If Not items.hasAtCompletionProfitIndicators Then Exit Sub
        If items.P Then
            col = col + 1
        End If
        If items.PP Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Writes up to eight at-completion variance columns at Calc.statusPeriod. Every column except
    ''' VAC and VAC% needs Calc.haveHistoric to get a value; without it the cell stays blank while
    ''' the column and heading remain, preserving alignment.
    ''' </summary>
    Private Sub AddAtCompletionIndicators(ByVal currenttask As PeriodDataBase, ByVal items As CostManagemetReportItems)
        Dim valtype As String = ""
        If items Is Nothing Then Exit Sub
        Select Case items.dataType
            Case valueType.typeWork
                valtype = "(W)"
            Case valueType.typeQty
                valtype = "(Q)"
        End Select
        'At completion indicators
        If Not items.hasAtCompletionIndicators Then Exit Sub
        If items.BACvar Then
            If Calc.haveHistoric Then currenttask.PrintBACvar(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "BAC var" & valtype
            col = col + 1
        End If
        If items.EACvar Then
            If Calc.haveHistoric Then currenttask.PrintEACvar(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EAC var" & valtype
            col = col + 1
        End If
        If items.SPvar Then
            If Calc.haveHistoric Then currenttask.PrintSPvar(Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SP var" & valtype
            col = col + 1
        End If
        If items.VAC Then
            currenttask.PrintVAC(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "VAC" & valtype
            col = col + 1
        End If
        If items.BACvar_PERCENT Then
            If Calc.haveHistoric Then currenttask.PrintBACvarPercent(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "BAC var%" & valtype
            col = col + 1
        End If
        If items.EACvar_PERCENT Then
            If Calc.haveHistoric Then currenttask.PrintEACvarPercent(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EAC var%" & valtype
            col = col + 1
        End If
        If items.SPvar_PERCENT Then
            If Calc.haveHistoric Then currenttask.PrintSPvarPercent(Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SP var%" & valtype
            col = col + 1
        End If
        If items.VAC_PERCENT Then
            currenttask.PrintVACpercent(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "VAC%" & valtype
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Skips the eight at-completion indicator columns for an actual row, in the same order as
    ''' AddAtCompletionIndicators.
    ''' </summary>
    Private Sub AddAtCompletionIndicatorsActual(ByVal currenttask As ActualGrouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'At completion indicators
        If Not items.hasAtCompletionIndicators Then Exit Sub
        If items.BACvar Then
            col = col + 1
        End If
        If items.EACvar Then
            col = col + 1
        End If
        If items.SPvar Then
            col = col + 1
        End If
        If items.VAC Then
            col = col + 1
        End If
        If items.BACvar_PERCENT Then
            col = col + 1
        End If
        If items.EACvar_PERCENT Then
            col = col + 1
        End If
        If items.SPvar_PERCENT Then
            col = col + 1
        End If
        If items.VAC_PERCENT Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Skips the eight at-completion indicator columns for a reserve row, in the same order as
    ''' AddAtCompletionIndicators.
    ''' </summary>
    Private Sub AddAtCompletionIndicatorsManagementReserve(ByVal currenttask As Grouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'At completion indicators
        If Not items.hasAtCompletionIndicators Then Exit Sub
        If items.BACvar Then
            col = col + 1
        End If
        If items.EACvar Then
            col = col + 1
        End If
        If items.SPvar Then
            col = col + 1
        End If
        If items.VAC Then
            col = col + 1
        End If
        If items.BACvar_PERCENT Then
            col = col + 1
        End If
        If items.EACvar_PERCENT Then
            col = col + 1
        End If
        If items.SPvar_PERCENT Then
            col = col + 1
        End If
        If items.VAC_PERCENT Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Writes up to eight reporting-period columns at Calc.statusPeriod, with headings ending
    ''' "(RP)". Here PSP comes after the ESP pair, which differs from the cumulative section, so
    ''' each mirror method follows the order of its own section.
    ''' </summary>
    Private Sub AddThisPeriodMetrics(ByVal currenttask As PeriodDataBase, ByVal items As CostManagemetReportItems)
        Dim valtype As String = ""
        If items Is Nothing Then Exit Sub
        Select Case items.dataType
            Case valueType.typeWork
                valtype = "(W)"
            Case valueType.typeQty
                valtype = "(Q)"
        End Select
        'This Period metrics
        If Not items.hasThisPeriodMetrics Then Exit Sub
        If items.EV_E Then
            currenttask.PrintEVrp(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EV" & valtype & "(RP)"
            col = col + 1
        End If
        If items.EV_L Then
            currenttask.PrintEVrp(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EV(L)" & valtype & "(RP)"
            col = col + 1
        End If
        If items.PV Then
            currenttask.PrintPVrp(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PV" & valtype & "(RP)"
            col = col + 1
        End If
        If items.AC_E Then
            currenttask.PrintACrp(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            ' The AC heading text comes from strAC_E for the item set's type rather than from
            ' valtype.
            If firstrow Then DestSheet.Cells(8, col).Value = strAC_E(items.dataType) & "(RP)"
            col = col + 1
        End If
        If items.AC_L Then
            currenttask.PrintACrp(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strAC_L(items.dataType) & "(RP)"
            col = col + 1
        End If
        If items.ESP_E Then
            currenttask.PrintESPrp(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "ESP" & valtype & "(RP)"
            col = col + 1
        End If
        If items.ESP_L Then
            currenttask.PrintESPrp(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "ESP(L)" & valtype & "(RP)"
            col = col + 1
        End If
        If items.PSP Then
            currenttask.PrintPSPrp(Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PSP" & valtype & "(RP)"
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Steps the eight reporting-period flags for an actual row; only AC_E and AC_L get values,
    ''' each from the actual grouping at Calc.statusPeriod.
    ''' </summary>
    Private Sub AddThisPeriodMetricsActual(ByVal currenttask As ActualGrouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'This Period metrics
        If Not items.hasThisPeriodMetrics Then Exit Sub
        If items.EV_E Then
            col = col + 1
        End If
        If items.EV_L Then
            col = col + 1
        End If
        If items.PV Then
            col = col + 1
        End If
        If items.AC_E Then
            currenttask.PrintACrp(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            col = col + 1
        End If
        If items.AC_L Then
            currenttask.PrintACrp(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            col = col + 1
        End If
        If items.ESP_E Then
            col = col + 1
        End If
        If items.ESP_L Then
            col = col + 1
        End If
        If items.PSP Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Steps the eight reporting-period flags for a reserve row without writing anything, so this
    ''' whole block is blank on reserve rows.
    ''' </summary>
    Private Sub AddThisPeriodMetricsManagementReserve(ByVal currenttask As Grouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'This Period metrics
        If Not items.hasThisPeriodMetrics Then Exit Sub
        If items.EV_E Then
            col = col + 1
        End If
        If items.EV_L Then
            col = col + 1
        End If
        If items.PV Then
            col = col + 1
        End If
        If items.AC_E Then
            col = col + 1
        End If
        If items.AC_L Then
            col = col + 1
        End If
        If items.ESP_E Then
            col = col + 1
        End If
        If items.ESP_L Then
            col = col + 1
        End If
        If items.PSP Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Writes up to eight reporting-period variance columns (SV, CV and their percentages in _E/_L
    ''' pairs) at Calc.statusPeriod with headings ending "(RP)".
    ''' </summary>
    Private Sub AddThisPeriodIndicators(ByVal currenttask As PeriodDataBase, ByVal items As CostManagemetReportItems)
        Dim valtype As String = ""
        If items Is Nothing Then Exit Sub
        Select Case items.dataType
            Case valueType.typeWork
                valtype = "(W)"
            Case valueType.typeQty
                valtype = "(Q)"
        End Select
        'This Period indicators
        If Not items.hasThisPeriodIndicators Then Exit Sub
        If items.SV_E Then
            currenttask.PrintSVRP(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SV" & valtype & "(RP)"
            col = col + 1
        End If
        If items.SV_L Then
            currenttask.PrintSVRP(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SV(L)" & valtype & "(RP)"
            col = col + 1
        End If
        If items.CV_E Then
            currenttask.PrintCVrp(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strCV_E(items.dataType) & "(RP)"
            col = col + 1
        End If
        If items.CV_L Then
            currenttask.PrintCVrp(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strCV_L(items.dataType) & "(RP)"
            col = col + 1
        End If
        If items.SV_PERCENT_E Then
            currenttask.PrintSVPercentRP(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SV%" & valtype & "(RP)"
            col = col + 1
        End If
        If items.SV_PERCENT_L Then
            currenttask.PrintSVPercentRP(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SV%(L)" & valtype & "(RP)"
            col = col + 1
        End If
        If items.CV_PERCENT_E Then
            currenttask.PrintCVPercentRP(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strCVpercent_E(items.dataType) & valtype & "(RP)"
            col = col + 1
        End If
        If items.CV_PERCENT_L Then
            currenttask.PrintCVPercentRP(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strCVpercent_L(items.dataType) & valtype & "(RP)"
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Skips the eight reporting-period variance columns for an actual row in the order
    ''' AddThisPeriodIndicators uses.
    ''' </summary>
    Private Sub AddThisPeriodIndicatorsActual(ByVal currenttask As ActualGrouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'This Period indicators
        If Not items.hasThisPeriodIndicators Then Exit Sub
        If items.SV_E Then
            col = col + 1
        End If
        If items.SV_L Then
            col = col + 1
        End If
        If items.CV_E Then
            col = col + 1
        End If
        If items.CV_L Then
            col = col + 1
        End If
        If items.SV_PERCENT_E Then
            col = col + 1
        End If
        If items.SV_PERCENT_L Then
            col = col + 1
        End If
        If items.CV_PERCENT_E Then
            col = col + 1
        End If
        If items.CV_PERCENT_L Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Skips the eight reporting-period variance columns for a reserve row in the order
    ''' AddThisPeriodIndicators uses.
    ''' </summary>
    Private Sub AddThisPeriodIndicatorsManagementReserve(ByVal currenttask As Grouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'This Period indicators
        If Not items.hasThisPeriodIndicators Then Exit Sub
        If items.SV_E Then
            col = col + 1
        End If
        If items.SV_L Then
            col = col + 1
        End If
        If items.CV_E Then
            col = col + 1
        End If
        If items.CV_L Then
            col = col + 1
        End If
        If items.SV_PERCENT_E Then
            col = col + 1
        End If
        If items.SV_PERCENT_L Then
            col = col + 1
        End If
        If items.CV_PERCENT_E Then
            col = col + 1
        End If
        If items.CV_PERCENT_L Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Writes up to eleven cumulative columns at Calc.statusPeriod: EV, PV, AC, the reserve
    ''' columns, PSP and ESP. Actual and reserve rows step through these same eleven flags, and
    ''' because the cost, work and quantity passes run back to back, an error in the order here
    ''' would shift every later pass on those rows.
    ''' </summary>
    Private Sub AddCumulativeMetrics(ByVal currenttask As PeriodDataBase, ByVal items As CostManagemetReportItems)
        Dim valtype As String = ""
        If items Is Nothing Then Exit Sub
        Select Case items.dataType
            Case valueType.typeWork
                valtype = "(W)"
            Case valueType.typeQty
                valtype = "(Q)"
        End Select
        'Cumulative metrics
        If Not items.hasCumulativeMatrics Then Exit Sub
        If items.EV_E Then
            currenttask.PrintEV(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EV" & valtype
            col = col + 1
        End If
        If items.EV_L Then
            currenttask.PrintEV(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EV(L)" & valtype
            col = col + 1
        End If
        If items.PV Then
            currenttask.PrintPV(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PV" & valtype
            col = col + 1
        End If
        If items.AC_E Then
            currenttask.PrintAC(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strAC_E(items.dataType) & valtype
            col = col + 1
        End If
        If items.AC_L Then
            currenttask.PrintAC(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strAC_L(items.dataType)
            col = col + 1
        End If
        ' Reserve columns in this section read Calc.statusPeriod rather than Calc.lastperiod.
        If items.ManagementReserve Then
            currenttask.PrintMR(Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "MR" & valtype
            col = col + 1
        End If
        If items.RMR3_E Then
            currenttask.PrimtRMR3(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "MR - AV + CV" & valtype
            col = col + 1
        End If
        If items.RMR3_L Then
            currenttask.PrimtRMR3(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "MR - AV + CV(L)" & valtype
            col = col + 1
        End If
        If items.PSP Then
            currenttask.PrintPSP(Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PSP" & valtype
            col = col + 1
        End If
        If items.ESP_E Then
            currenttask.PrintESP(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "ESP" & valtype
            col = col + 1
        End If
        If items.ESP_L Then
            currenttask.PrintESP(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "ESP(L)" & valtype
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Cumulative columns for an actual row. Only AC_E and AC_L are filled. The skips follow task
    ''' order.
    ''' </summary>
    Private Sub AddCumulativeMetricsActual(ByVal currenttask As ActualGrouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'Cumulative metrics
        If Not items.hasCumulativeMatrics Then Exit Sub
        If items.EV_E Then
            col = col + 1
        End If
        If items.EV_L Then
            col = col + 1
        End If
        If items.PV Then
            col = col + 1
        End If
        If items.AC_E Then
            currenttask.PrintAC(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            col = col + 1
        End If
        If items.AC_L Then
            currenttask.PrintAC(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            col = col + 1
        End If
        ' The reserve, PSP and ESP columns must still be stepped so the work and quantity passes
        ' that follow on the same actual row start at the right column.
        If items.ManagementReserve Then
            col = col + 1
        End If
        If items.RMR3_E Then
            col = col + 1
        End If
        If items.RMR3_L Then
            col = col + 1
        End If
        If items.PSP Then
            col = col + 1
        End If
        If items.ESP_E Then
            col = col + 1
        End If
        If items.ESP_L Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Steps the cumulative flags for a reserve row; the MR, RMR3_E and RMR3_L columns each take
    ''' the PrintMR value at Calc.statusPeriod and every other enabled item only advances col.
    ''' </summary>
    Private Sub AddCumulativeMetricsManagementReserve(ByVal currenttask As Grouping, ByVal items As CostManagemetReportItems)
        If items Is Nothing Then Exit Sub
        'Cumulative metrics
        If Not items.hasCumulativeMatrics Then Exit Sub
        If items.EV_E Then
            col = col + 1
        End If
        If items.EV_L Then
            col = col + 1
        End If
        If items.PV Then
            col = col + 1
        End If
        If items.AC_E Then
            col = col + 1
        End If
        If items.AC_L Then
            col = col + 1
        End If
        If items.ManagementReserve Then
            currenttask.PrintMR(Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            col = col + 1
        End If
        If items.RMR3_E Then
            currenttask.PrintMR(Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            col = col + 1
        End If
        If items.RMR3_L Then
            currenttask.PrintMR(Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            col = col + 1
        End If
        If items.PSP Then
            col = col + 1
        End If
        If items.ESP_E Then
            col = col + 1
        End If
        If items.ESP_L Then
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Writes up to 47 cumulative indicator columns at Calc.statusPeriod: 23 _E/_L pairs plus PV%.
    ''' No actual or reserve counterpart exists; those rows stop after the cumulative metrics, so
    ''' the indicator, predictor and to-complete columns are simply left empty on them without
    ''' disturbing alignment.
    ''' </summary>
    Private Sub AddCumulativeIndicators(ByVal currenttask As PeriodDataBase, ByVal items As CostManagemetReportItems)
        Dim valtype As String = ""
        If items Is Nothing Then Exit Sub
        Select Case items.dataType
            Case valueType.typeWork
                valtype = "(W)"
            Case valueType.typeQty
                valtype = "(Q)"
        End Select
        'Cumulative indicators
        If Not items.hasCumulativeIndicators Then Exit Sub
        ' Each pair calls one print method with True for the _E column and False for the _L
        ' column, whose heading adds "(L)".
        If items.SV_E Then
            currenttask.PrintSV(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SV" & valtype
            col = col + 1
        End If
        If items.SV_L Then
            currenttask.PrintSV(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SV(L)" & valtype
            col = col + 1
        End If
        If items.CV_E Then
            currenttask.PrintCV(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strCV_E(items.dataType)
            col = col + 1
        End If
        If items.CV_L Then
            currenttask.PrintCV(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strCV_L(items.dataType)
            col = col + 1
        End If
        If items.SPV_E Then
            currenttask.PrintSPV(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPV" & valtype
            col = col + 1
        End If
        If items.SPV_L Then
            currenttask.PrintSPV(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPV(L)" & valtype
            col = col + 1
        End If
        If items.SPSV_E Then
            currenttask.PrintSPSV(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPSV" & valtype
            col = col + 1
        End If
        If items.SPSV_L Then
            currenttask.PrintSPSV(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPSV(L)" & valtype
            col = col + 1
        End If
        If items.Pvar_E Then
            currenttask.PrintPVAR(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "Pvar" & valtype
            col = col + 1
        End If
        If items.Pvar_L Then
            currenttask.PrintPVAR(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "Pvar(L)" & valtype
            col = col + 1
        End If
        If items.SPI_E Then
            currenttask.PrintSPI(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPI" & valtype
            col = col + 1
        End If
        If items.SPI_L Then
            currenttask.PrintSPI(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPI(L)" & valtype
            col = col + 1
        End If
        If items.CPI_E Then
            currenttask.PrintCPI(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            ' CPI and CV headings come from strCPI_E/strCV_E helpers keyed on the data type
            ' instead of a fixed label plus valtype.
            If firstrow Then DestSheet.Cells(8, col).Value = strCPI_E(items.dataType)
            col = col + 1
        End If
        If items.CPI_L Then
            currenttask.PrintCPI(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strCPI_L(items.dataType)
            col = col + 1
        End If
        If items.SRI_E Then
            currenttask.PrintSRI(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SRI" & valtype
            col = col + 1
        End If
        If items.SRI_L Then
            currenttask.PrintSRI(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SRI(L)" & valtype
            col = col + 1
        End If
        If items.SPSPI_E Then
            currenttask.PrintSPSPI(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPSPI" & valtype
            col = col + 1
        End If
        If items.SPSPI_L Then
            currenttask.PrintSPSPI(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPSPI(L)" & valtype
            col = col + 1
        End If
        If items.PPI_E Then
            currenttask.PrintPPI(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PPI" & valtype
            col = col + 1
        End If
        If items.PPI_L Then
            currenttask.PrintPPI(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PPI(L)" & valtype
            col = col + 1
        End If
        If items.TCPI_BAC_E Then
            currenttask.PrintTCPIbac(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "TCPI(BAC)" & valtype
            col = col + 1
        End If
        If items.TCPI_BAC_L Then
            currenttask.PrintTCPIbac(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "TCPI(BAC)(L)" & valtype
            col = col + 1
        End If
        If items.TCPI_EAC_E Then
            currenttask.PrintTCPIeac(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "TCPI(EAC)" & valtype
            col = col + 1
        End If
        If items.TCPI_EAC_L Then
            currenttask.PrintTCPIeac(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "TCPI(EAC)(L)" & valtype
            col = col + 1
        End If
        If items.pFactor_E Then
            currenttask.PrintPfactor(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "p Factor" & valtype
            col = col + 1
        End If
        If items.pFactor_L Then
            currenttask.PrintPfactor(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "p Factor(L)" & valtype
            col = col + 1
        End If
        ' The PERCENT_COMP_BAC columns are headed "EV% (BAC)" rather than after the flag name.
        If items.PERCENT_COMP_BAC_E Then
            currenttask.PrintPercentCompleteBAC(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EV% (BAC) " & valtype
            col = col + 1
        End If
        If items.PERCENT_COMP_BAC_L Then
            currenttask.PrintPercentCompleteBAC(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EV% (BAC) (L)" & valtype
            col = col + 1
        End If
        If items.PERCENT_SPENT_BAC_E Then
            currenttask.PrintPercentSpentBAC(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strPercentSPENT_BAC_E(items.dataType)
            col = col + 1
        End If
        If items.PERCENT_SPENT_BAC_L Then
            currenttask.PrintPercentSpentBAC(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strPercentSPENT_BAC_L(items.dataType)
            col = col + 1
        End If
        If items.PERCENT_SPENT_EAC_E Then
            currenttask.PrintPercentSpentEAC(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strPercentSPENT_EAC_E(items.dataType)
            col = col + 1
        End If
        If items.PERCENT_SPENT_EAC_L Then
            currenttask.PrintPercentSpentEAC(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strPercentSPENT_EAC_L(items.dataType)
            col = col + 1
        End If
        If items.PV_PERCENT Then
            currenttask.PrintPVpercent(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PV%" & valtype
            col = col + 1
        End If
        If items.SV_PERCENT_E Then
            currenttask.PrintSVPercent(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SV%" & valtype
            col = col + 1
        End If
        If items.SV_PERCENT_L Then
            currenttask.PrintSVPercent(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SV%(L)" & valtype
            col = col + 1
        End If
        If items.CV_PERCENT_E Then
            currenttask.PrintCVPercent(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strCVpercent_E(items.dataType)
            col = col + 1
        End If
        If items.CV_PERCENT_L Then
            currenttask.PrintCVPercent(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strCVpercent_L(items.dataType)
            col = col + 1
        End If
        If items.SPV_PERCENT_E Then
            currenttask.PrintSPVPercent(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPV%" & valtype
            col = col + 1
        End If
        If items.SPV_PERCENT_L Then
            currenttask.PrintSPVPercent(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPV%(L)" & valtype
            col = col + 1
        End If
        If items.P_PERCENT_E Then
            currenttask.PrintPpercent(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "P%" & valtype
            col = col + 1
        End If
        If items.P_PERCENT_L Then
            currenttask.PrintPpercent(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "P%(L)" & valtype
            col = col + 1
        End If
        If items.PP_PERCENT_E Then
            currenttask.PrintPPpercent(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PP%" & valtype
            col = col + 1
        End If
        If items.PP_PERCENT_L Then
            currenttask.PrintPPpercent(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PP%(L)" & valtype
            col = col + 1
        End If
        If items.SPSV_PERCENT_E Then
            currenttask.PrintSPSVpercent(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPSV%" & valtype
            col = col + 1
        End If
        If items.SPSV_PERCENT_L Then
            currenttask.PrintSPSVpercent(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SPSV%(L)" & valtype
            col = col + 1
        End If
        If items.PVar_PERCENT_E Then
            currenttask.PrintPVARpercent(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "Pvar%" & valtype
            col = col + 1
        End If
        If items.PVar_PERCENT_L Then
            currenttask.PrintPVARpercent(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "Pvar%(L)" & valtype
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Writes up to ten predictor columns at Calc.statusPeriod: IEAC1 to IEAC4 and MEAC, each in _E
    ''' and _L form, in that fixed order.
    ''' </summary>
    Private Sub AddCumulativePredictors(ByVal currenttask As PeriodDataBase, ByVal items As CostManagemetReportItems)
        Dim valtype As String = ""
        If items Is Nothing Then Exit Sub
        Select Case items.dataType
            Case valueType.typeWork
                valtype = "(W)"
            Case valueType.typeQty
                valtype = "(Q)"
        End Select
        'Cumulative predictors
        If Not items.hasCumulativePredictors Then Exit Sub
        If items.IEAC1_E Then
            currenttask.PrintIEAC1(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "IEAC1" & valtype
            col = col + 1
        End If
        If items.IEAC1_L Then
            currenttask.PrintIEAC1(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "IEAC1(L)" & valtype
            col = col + 1
        End If
        If items.IEAC2_E Then
            currenttask.PrintIEAC2(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "IEAC2" & valtype
            col = col + 1
        End If
        If items.IEAC2_L Then
            currenttask.PrintIEAC2(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "IEAC2(L)" & valtype
            col = col + 1
        End If
        If items.IEAC3_E Then
            currenttask.PrintIEAC3(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "IEAC3" & valtype
            col = col + 1
        End If
        If items.IEAC3_L Then
            currenttask.PrintIEAC3(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "IEAC3(L)" & valtype
            col = col + 1
        End If
        If items.IEAC4_E Then
            currenttask.PrintIEAC4(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "IEAC4" & valtype
            col = col + 1
        End If
        If items.IEAC4_L Then
            currenttask.PrintIEAC4(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "IEAC4(L)" & valtype
            col = col + 1
        End If
        If items.MEAC_E Then
            currenttask.PrintMEAC(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "MEAC" & valtype
            col = col + 1
        End If
        If items.MEAC_L Then
            currenttask.PrintMEAC(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "MEAC(L)" & valtype
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Writes up to eight to-complete columns at Calc.statusPeriod with headings ending "(TC)".
    ''' Rows other than task and total rows never reach this section, so it stays blank on them.
    ''' </summary>
    Private Sub AddToCompleteMetrics(ByVal currenttask As PeriodDataBase, ByVal items As CostManagemetReportItems)
        Dim valtype As String = ""
        If items Is Nothing Then Exit Sub
        Select Case items.dataType
            Case valueType.typeWork
                valtype = "(W)"
            Case valueType.typeQty
                valtype = "(Q)"
        End Select
        'To Complete metrics
        If Not items.hasToCompleteMetrics Then Exit Sub
        If items.EV_E Then
            currenttask.PrintEVtc(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EV" & valtype & "(TC)"
            col = col + 1
        End If
        If items.EV_L Then
            currenttask.PrintEVtc(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "EV(L)" & valtype & "(TC)"
            col = col + 1
        End If
        If items.PV Then
            currenttask.PrintPVtc(items.dataType, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PV" & valtype & "(TC)"
            col = col + 1
        End If
        If items.AC_E Then
            currenttask.PrintACtc(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strAC_E(items.dataType) & "(TC)"
            col = col + 1
        End If
        If items.AC_L Then
            currenttask.PrintACtc(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strAC_L(items.dataType) & "(TC)"
            col = col + 1
        End If
        If items.PSP Then
            currenttask.PrintPSPtc(Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "PSP" & valtype & "(TC)"
            col = col + 1
        End If
        If items.ESP_E Then
            currenttask.PrintESPtc(True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "ESP" & valtype & "(TC)"
            col = col + 1
        End If
        If items.ESP_L Then
            currenttask.PrintESPtc(False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "ESP(L)" & valtype & "(TC)"
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Writes up to four to-complete variance columns (SV and CV pairs) at Calc.statusPeriod,
    ''' headed with "(TC)".
    ''' </summary>
    Private Sub AddToCompleteIndicators(ByVal currenttask As PeriodDataBase, ByVal items As CostManagemetReportItems)
        Dim valtype As String = ""
        If items Is Nothing Then Exit Sub
        Select Case items.dataType
            Case valueType.typeWork
                valtype = "(W)"
            Case valueType.typeQty
                valtype = "(Q)"
        End Select
        'To Complete indicators
        If Not items.hasToCompleteIndicators Then Exit Sub
        If items.SV_E Then
            currenttask.PrintSVtc(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SV" & valtype & "(TC)"
            col = col + 1
        End If
        If items.SV_L Then
            currenttask.PrintSVtc(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = "SV(L)" & valtype & "(TC)"
            col = col + 1
        End If
        If items.CV_E Then
            currenttask.PrintCVtc(items.dataType, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strCV_E(items.dataType) & valtype & "(TC)"
            col = col + 1
        End If
        If items.CV_L Then
            currenttask.PrintCVtc(items.dataType, False, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, col))
            If firstrow Then DestSheet.Cells(8, col).Value = strCV_L(items.dataType) & valtype & "(TC)"
            col = col + 1
        End If
    End Sub

    ''' <summary>
    ''' Only files the task into the grouping tree; rows are written later by Finish, so tasks may
    ''' arrive in any order and still print grouped.
    ''' </summary>
    Public Overrides Sub AddTask(ByVal currentTask As PeriodDataBase)
        TopLevelGrouping.addtask(currentTask)
    End Sub

    ''' <summary>
    ''' Writes one "Management Reserve" row below a group's tasks and actuals. The layout reproduces
    ''' addheading's column positions without printing the task fields, then walks the same sections
    ''' as AddTaskValue as far as the cumulative metrics. Example: with Project and WBS shown, col
    ''' goes 1, then 2, then 4, so the label lands in column 4 like a task's activity name.
    ''' </summary>
    Protected Sub addManagementReserveValue(ByVal currentManagementReserve As Grouping, ByVal level As Integer)
        col = startCol
        If myReportOptions.includeProject Then
            col = col + 1
        End If
        ' Two columns because addheading writes WBS and then UID.
        If myReportOptions.includeWBS Then
            col = col + 2
        End If
        ' Indent is two spaces per level below 1, e.g. level 3 gives four spaces. Callers pass the
        ' group level plus one, so the count is never negative.
        DestSheet.Cells(CurrentRow, col).Value = Space((level - 1) * 2) & "Management Reserve"
        col = col + 1
        ' CA is the only identity field given a value on this row; the other enabled fields are
        ' stepped past and stay blank.
        If myReportOptions.includeCA Then
            DestSheet.Cells(CurrentRow, col).Value = currentManagementReserve.CA
            col = col + 1
        End If
        If myReportOptions.includeOBS Then
            col = col + 1
        End If
        If myReportOptions.includeResource Then
            col = col + 1
        End If
        If myReportOptions.includeStage Then
            col = col + 1
        End If
        If myReportOptions.includeArea Then
            col = col + 1
        End If
        If myReportOptions.includeUser1 Then
            col = col + 1
        End If
        If myReportOptions.includeUser2 Then
            col = col + 1
        End If
        If myReportOptions.IncludeUnits Then
            col = col + 1
        End If
        ' Dates take two columns, matching the Start and End columns on task rows.
        If myReportOptions.IncludeDates Then
            col = col + 2
        End If
        ' Each section calls the reserve counterpart for cost, work and quantity in the same
        ' sequence AddTaskValue uses, so reserve values fall under the task headings.
        If myReportOptions.PreviousPeriod Then
            AddPreviousPeriodMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeCost))
            AddPreviousPeriodMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeWork))
            AddPreviousPeriodMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeQty))
        End If
        If myReportOptions.AtCompletion Then
            AddAtCompletionMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeCost))
            AddAtCompletionMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeWork))
            AddAtCompletionMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeQty))
            AddAtCompletionProfitIndicatorsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeCost))
            AddAtCompletionIndicatorsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeCost))
            AddAtCompletionIndicatorsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeWork))
            AddAtCompletionIndicatorsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeQty))
        End If
        If myReportOptions.ThisPeriod Then
            AddThisPeriodMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeCost))
            AddThisPeriodMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeWork))
            AddThisPeriodMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeQty))
            AddThisPeriodIndicatorsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeCost))
            AddThisPeriodIndicatorsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeWork))
            AddThisPeriodIndicatorsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeQty))
        End If
        If myReportOptions.Cumulative Then
            AddCumulativeMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeCost))
            AddCumulativeMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeWork))
            AddCumulativeMetricsManagementReserve(currentManagementReserve, myReportOptions(valueType.typeQty))
        End If

        ' The row is finished here; unlike AddTaskValue this does not touch firstrow, so headings
        ' still come from the first task row.
        CurrentRow += 1

    End Sub

    ''' <summary>
    ''' Writes one "Unassigned Actuals" row for an actual grouping, using the same column walk as
    ''' addManagementReserveValue. Only CA and the actual-specific values (EAC at completion, AC in
    ''' the reporting-period and cumulative blocks) are filled.
    ''' </summary>
    Protected Sub addActualValue(ByVal currentActual As ActualGrouping, ByVal level As Integer)
        col = startCol
        If myReportOptions.includeProject Then
            col = col + 1
        End If
        If myReportOptions.includeWBS Then
            col = col + 2
        End If
        DestSheet.Cells(CurrentRow, col).Value = Space((level - 1) * 2) & "Unassigned Actuals"
        col = col + 1
        If myReportOptions.includeCA Then
            DestSheet.Cells(CurrentRow, col).Value = currentActual.CA
            col = col + 1
        End If
        If myReportOptions.includeOBS Then
            col = col + 1
        End If
        If myReportOptions.includeResource Then
            col = col + 1
        End If
        If myReportOptions.includeStage Then
            col = col + 1
        End If
        If myReportOptions.includeArea Then
            col = col + 1
        End If
        If myReportOptions.includeUser1 Then
            col = col + 1
        End If
        If myReportOptions.includeUser2 Then
            col = col + 1
        End If
        If myReportOptions.IncludeUnits Then
            col = col + 1
        End If
        If myReportOptions.IncludeDates Then
            col = col + 2
        End If
        If myReportOptions.PreviousPeriod Then
            AddPreviousPeriodMetricsActual(currentActual, myReportOptions(valueType.typeCost))
            AddPreviousPeriodMetricsActual(currentActual, myReportOptions(valueType.typeWork))
            AddPreviousPeriodMetricsActual(currentActual, myReportOptions(valueType.typeQty))
        End If
        If myReportOptions.AtCompletion Then
            AddAtCompletionMetricsActual(currentActual, myReportOptions(valueType.typeCost))
            AddAtCompletionMetricsActual(currentActual, myReportOptions(valueType.typeWork))
            AddAtCompletionMetricsActual(currentActual, myReportOptions(valueType.typeQty))
            AddAtCompletionProfitIndicatorsActual(currentActual, myReportOptions(valueType.typeCost))
            AddAtCompletionIndicatorsActual(currentActual, myReportOptions(valueType.typeCost))
            AddAtCompletionIndicatorsActual(currentActual, myReportOptions(valueType.typeWork))
            AddAtCompletionIndicatorsActual(currentActual, myReportOptions(valueType.typeQty))
        End If
        If myReportOptions.ThisPeriod Then
            AddThisPeriodMetricsActual(currentActual, myReportOptions(valueType.typeCost))
            AddThisPeriodMetricsActual(currentActual, myReportOptions(valueType.typeWork))
            AddThisPeriodMetricsActual(currentActual, myReportOptions(valueType.typeQty))
            AddThisPeriodIndicatorsActual(currentActual, myReportOptions(valueType.typeCost))
            AddThisPeriodIndicatorsActual(currentActual, myReportOptions(valueType.typeWork))
            AddThisPeriodIndicatorsActual(currentActual, myReportOptions(valueType.typeQty))
        End If
        If myReportOptions.Cumulative Then
            AddCumulativeMetricsActual(currentActual, myReportOptions(valueType.typeCost))
            AddCumulativeMetricsActual(currentActual, myReportOptions(valueType.typeWork))
            AddCumulativeMetricsActual(currentActual, myReportOptions(valueType.typeQty))
        End If

        CurrentRow += 1

    End Sub

    ''' <summary>
    ''' Writes a task's identity columns starting at the current col, which the caller must already
    ''' have set to startCol, and leaves col on the first metric column. On the first row it also
    ''' writes the headings, and on every row it records where each field sits for Finish's borders.
    ''' </summary>
    Sub addheading(ByVal currenttask As PeriodDataBase, ByVal level As Integer)
        If myReportOptions.includeProject Then
            DestSheet.Cells(CurrentRow, col).Value = currenttask.Project
            If firstrow Then DestSheet.Cells(headingrow, col).Value = "Project"
            colProject = col
            col = col + 1
        End If
        ' WBS and UID always come as a pair, which is why the other row writers advance col by 2
        ' for this option.
        If myReportOptions.includeWBS Then
            DestSheet.Cells(CurrentRow, col).Value = currenttask.WBS
            Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
            If firstrow Then DestSheet.Cells(headingrow, col).Value = "WBS"
            colwbs = col
            col = col + 1
            DestSheet.Cells(CurrentRow, col).Value = currenttask.UID
            Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
            If firstrow Then DestSheet.Cells(headingrow, col).Value = "UID"
            col = col + 1
        End If

        ' Math.Max keeps the indent count from going negative when a level-0 grouping is printed
        ' as a low-level row, since Space rejects a negative length. Level 2 gives two leading
        ' spaces.
        DestSheet.Cells(CurrentRow, col).Value = Space(Math.Max((level - 1) * 2, 0)) & currenttask.task_Renamed
        If firstrow Then
            DestSheet.Cells(headingrow, col).Value = "Activity"
            Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
        End If
        colDescription = col
        col = col + 1

        If myReportOptions.includeCA Then
            DestSheet.Cells(CurrentRow, col).Value = currenttask.CA
            Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
            ' The CA heading uses Calc.CAtext instead of a fixed label.
            If firstrow Then DestSheet.Cells(headingrow, col).Value = Calc.CAtext
            ColCA = col
            col = col + 1
        End If
        If myReportOptions.includeOBS Then
            DestSheet.Cells(CurrentRow, col).Value = currenttask.OBS
            Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
            If firstrow Then DestSheet.Cells(headingrow, col).Value = "OBS"
            ColOBS = col
            col = col + 1
        End If
        If myReportOptions.includeResource Then
            DestSheet.Cells(CurrentRow, col).Value = currenttask.Resource
            Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
            If firstrow Then DestSheet.Cells(headingrow, col).Value = "Resource"
            ColResource = col
            col = col + 1
        End If
        If myReportOptions.includeStage Then
            DestSheet.Cells(CurrentRow, col).Value = currenttask.Stage
            Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
            If firstrow Then DestSheet.Cells(headingrow, col).Value = "Stage"
            ColStage = col
            col = col + 1
        End If
        If myReportOptions.includeArea Then
            DestSheet.Cells(CurrentRow, col).Value = currenttask.Area
            Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
            If firstrow Then DestSheet.Cells(headingrow, col).Value = "Area"
            ColArea = col
            col = col + 1
        End If
        If myReportOptions.includeUser1 Then
            DestSheet.Cells(CurrentRow, col).Value = currenttask.userdefined1
            If firstrow Then
                DestSheet.Cells(headingrow, col).Value = "User Defined 1"
                Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
            End If
            ColUser1 = col
            col = col + 1
        End If
        If myReportOptions.includeUser2 Then
            DestSheet.Cells(CurrentRow, col).Value = currenttask.userdefined2
            Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
            If firstrow Then DestSheet.Cells(headingrow, col).Value = "User Defined 2"
            ColUser2 = col
            col = col + 1
        End If
        If myReportOptions.IncludeUnits Then
            DestSheet.Cells(CurrentRow, col).Value = currenttask.QtyUnit
            Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
            If firstrow Then DestSheet.Cells(headingrow, col).Value = "Qty. Unit"
            ColUnits = col
            col = col + 1
        End If
        ' Start and End occupy two adjacent columns; DateStart and DateEnd record them for the
        ' border pass.
        If myReportOptions.IncludeDates Then
            If firstrow Then
                DestSheet.Cells(headingrow, col).Value = "Start"
                DestSheet.Cells(headingrow, col + 1).Value = "End"
            End If
            DestSheet.Cells(CurrentRow, col).Value = currenttask.StartDate
            Misc.formatdaterange(DestSheet.Cells(CurrentRow, col))
            DestSheet.Cells(CurrentRow, col + 1).Value = currenttask.EndDate
            Misc.formatdaterange(DestSheet.Cells(CurrentRow, col + 1))
            DateStart = col
            DateEnd = col + 1
            col = col + 2
        End If

    End Sub

    ''' <summary>
    ''' Writes one complete row for a task or a group total: identity columns first, then each
    ''' enabled section in fixed order, each run for cost, work and quantity. On the first row every
    ''' span is recorded around its writer call. Afterwards CurrentRow moves down one and firstrow
    ''' is cleared, so later rows never rewrite headings or spans.
    ''' </summary>
    Public Sub AddTaskValue(ByVal currentTask As PeriodDataBase, ByVal level As Integer)
        col = startCol
        addheading(currentTask, level)
        'Previous period metrics
        If myReportOptions.PreviousPeriod Then
            ' Span recording is wrapped around each writer call; for example a cost block starting
            ' at 10 that adds three columns leaves col at 13 and records 10 to 12.
            If firstrow Then PreviousMetricsCostStart = col
            AddPreviousPeriodMetrics(currentTask, myReportOptions(valueType.typeCost))
            If firstrow Then PreviousMetricsCostEnd = col - 1
            If firstrow Then PreviousMetricsWorkStart = col
            AddPreviousPeriodMetrics(currentTask, myReportOptions(valueType.typeWork))
            If firstrow Then PreviousMetricsWorkEnd = col - 1
            If firstrow Then PreviousMetricsQtyStart = col
            AddPreviousPeriodMetrics(currentTask, myReportOptions(valueType.typeQty))
            If firstrow Then PreviousMetricsQtyEnd = col - 1
        End If
        If myReportOptions.AtCompletion Then
            If firstrow Then AtCompletionMetricsCostStart = col
            AddAtCompletionMetrics(currentTask, myReportOptions(valueType.typeCost))
            If firstrow Then AtCompletionMetricsCostEnd = col - 1
            If firstrow Then AtCompletionMetricsWorkStart = col
            AddAtCompletionMetrics(currentTask, myReportOptions(valueType.typeWork))
            If firstrow Then AtCompletionMetricsWorkEnd = col - 1
            If firstrow Then AtCompletionMetricsQtyStart = col
            AddAtCompletionMetrics(currentTask, myReportOptions(valueType.typeQty))
            If firstrow Then AtCompletionMetricsQtyEnd = col - 1
            If firstrow Then AtCompletionProfitIndicatorsCostStart = col
            AddAtCompletionProfitIndicators(currentTask, myReportOptions(valueType.typeCost))
            If firstrow Then AtCompletionProfitIndicatorsCostEnd = col - 1
            If firstrow Then AtCompletionIndicatorsCostStart = col
            AddAtCompletionIndicators(currentTask, myReportOptions(valueType.typeCost))
            If firstrow Then AtCompletionIndicatorsCostEnd = col - 1
            If firstrow Then AtCompletionIndicatorsWorkStart = col
            AddAtCompletionIndicators(currentTask, myReportOptions(valueType.typeWork))
            If firstrow Then AtCompletionIndicatorsWorkEnd = col - 1
            If firstrow Then AtCompletionIndicatorsQtyStart = col
            AddAtCompletionIndicators(currentTask, myReportOptions(valueType.typeQty))
            If firstrow Then AtCompletionIndicatorsQtyEnd = col - 1
        End If
        If myReportOptions.ThisPeriod Then
            If firstrow Then ThisPeriodMetricsCostStart = col
            AddThisPeriodMetrics(currentTask, myReportOptions(valueType.typeCost))
            If firstrow Then ThisPeriodMetricsCostEnd = col - 1
            If firstrow Then ThisPeriodMetricsWorkStart = col
            AddThisPeriodMetrics(currentTask, myReportOptions(valueType.typeWork))
            If firstrow Then ThisPeriodMetricsWorkEnd = col - 1
            If firstrow Then ThisPeriodMetricsQtyStart = col
            AddThisPeriodMetrics(currentTask, myReportOptions(valueType.typeQty))
            If firstrow Then ThisPeriodMetricsQtyEnd = col - 1
            If firstrow Then ThisPeriodIndicatorsCostStart = col
            AddThisPeriodIndicators(currentTask, myReportOptions(valueType.typeCost))
            If firstrow Then ThisPeriodIndicatorsCostEnd = col - 1
            If firstrow Then ThisPeriodIndicatorsWorkStart = col
            AddThisPeriodIndicators(currentTask, myReportOptions(valueType.typeWork))
            If firstrow Then ThisPeriodIndicatorsWorkEnd = col - 1
            If firstrow Then ThisPeriodIndicatorsQtyStart = col
            AddThisPeriodIndicators(currentTask, myReportOptions(valueType.typeQty))
            If firstrow Then ThisPeriodIndicatorsQtyEnd = col - 1
        End If
        ' Unlike the other sections, the cumulative block has three groups per type: metrics,
        ' indicators and predictors, each recorded separately so Finish can give them different
        ' minimum widths.
        If myReportOptions.Cumulative Then
            If firstrow Then CumulativeMetricsCostStart = col
            AddCumulativeMetrics(currentTask, myReportOptions(valueType.typeCost))
            If firstrow Then CumulativeMetricsCostEnd = col - 1
            If firstrow Then CumulativeMetricsWorkStart = col
            AddCumulativeMetrics(currentTask, myReportOptions(valueType.typeWork))
            If firstrow Then CumulativeMetricsWorkEnd = col - 1
            If firstrow Then CumulativeMetricsQtyStart = col
            AddCumulativeMetrics(currentTask, myReportOptions(valueType.typeQty))
            If firstrow Then CumulativeMetricsQtyEnd = col - 1
            If firstrow Then CumulativeIndicatorsCostStart = col
            AddCumulativeIndicators(currentTask, myReportOptions(valueType.typeCost))
            If firstrow Then CumulativeIndicatorsCostEnd = col - 1
            If firstrow Then CumulativeIndicatorsWorkStart = col
            AddCumulativeIndicators(currentTask, myReportOptions(valueType.typeWork))
            If firstrow Then CumulativeIndicatorsWorkEnd = col - 1
            If firstrow Then CumulativeIndicatorsQtyStart = col
            AddCumulativeIndicators(currentTask, myReportOptions(valueType.typeQty))
            If firstrow Then CumulativeIndicatorsQtyEnd = col - 1
            If firstrow Then CumulativePredictorsCostStart = col
            AddCumulativePredictors(currentTask, myReportOptions(valueType.typeCost))
            If firstrow Then CumulativePredictorsCostEnd = col - 1

            If firstrow Then CumulativePredictorsWorkStart = col
            AddCumulativePredictors(currentTask, myReportOptions(valueType.typeWork))
            If firstrow Then CumulativePredictorsWorkEnd = col - 1

            If firstrow Then CumulativePredictorsQtyStart = col
            AddCumulativePredictors(currentTask, myReportOptions(valueType.typeQty))
            If firstrow Then CumulativePredictorsQtyEnd = col - 1

        End If
        If myReportOptions.ToComplete Then
            If firstrow Then ToCompleteMetricsCostStart = col
            AddToCompleteMetrics(currentTask, myReportOptions(valueType.typeCost))
            If firstrow Then ToCompleteMetricsCostEnd = col - 1
            If firstrow Then ToCompleteMetricsWorkStart = col
            AddToCompleteMetrics(currentTask, myReportOptions(valueType.typeWork))
            If firstrow Then ToCompleteMetricsWorkEnd = col - 1
            If firstrow Then ToCompleteMetricsQtyStart = col
            AddToCompleteMetrics(currentTask, myReportOptions(valueType.typeQty))
            If firstrow Then ToCompleteMetricsQtyEnd = col - 1
            If firstrow Then ToCompleteIndicatorsCostStart = col
            AddToCompleteIndicators(currentTask, myReportOptions(valueType.typeCost))
            If firstrow Then ToCompleteIndicatorsCostEnd = col - 1
            If firstrow Then ToCompleteIndicatorsWorkStart = col
            AddToCompleteIndicators(currentTask, myReportOptions(valueType.typeWork))
            If firstrow Then ToCompleteIndicatorsWorkEnd = col - 1
            If firstrow Then ToCompleteIndicatorsQtyStart = col
            AddToCompleteIndicators(currentTask, myReportOptions(valueType.typeQty))
            If firstrow Then ToCompleteIndicatorsQtyEnd = col - 1
        End If
        ' col - 1 is the last column written on this row.
        lastcol = Math.Max(lastcol, col - 1)


        CurrentRow = CurrentRow + 1
        ' Cleared only here, so a group total row can also be the row that writes headings if it
        ' is the first AddTaskValue call.
        firstrow = False

    End Sub

    ''' <summary>
    ''' Prints a grouping depth first. A low-level grouping becomes a single row at its own level.
    ''' Otherwise it writes a header row (when its level is at least 1), then every child grouping
    ''' recursively, then its tasks, unassigned actuals and management reserve one level deeper, and
    ''' finally a total row for the group itself.
    ''' </summary>
    Private Sub PrintGroup(ByVal currentgroup As Grouping)

        If currentgroup.IsLowLevel Then

            AddTaskValue(currentgroup, currentgroup.groupingLevel)

        Else

            'Output group header
            If (currentgroup.groupingLevel >= 1) Then
                ' The header label goes in the activity column: past Project (one column) and WBS
                ' plus UID (two columns). The root grouping has level 0 and so gets no header or
                ' total row.
                col = startCol
                If myReportOptions.includeProject Then
                    col = col + 1
                End If
                If myReportOptions.includeWBS Then
                    col = col + 2
                End If
                ' Recorded before CurrentRow is advanced, so the key is the header row itself.
                RowColours.Add(CurrentRow, currentgroup.groupingLevel)
                DestSheet.Cells(CurrentRow, col).Value = Space((currentgroup.groupingLevel - 1) * 2) _
                 & currentgroup.GroupDescription
                Utils.formatCells(DestSheet.Cells(CurrentRow, col), 32)
                'increment row
                CurrentRow += 1
            End If


            'Recursively print each child group
            Dim childgroup As Grouping

            ' Child groupings are printed before this group's own tasks, so nested groups appear
            ' above tasks attached directly at this level.
            For Each childgroup In currentgroup.children.Values
                PrintGroup(childgroup)
            Next

            'Once low level grouping is reached, print out tasks
            Dim CurrentTask As task
            For Each CurrentTask In currentgroup.childTasks
                AddTaskValue(CurrentTask, currentgroup.groupingLevel + 1)
            Next
            Dim currentActual As ActualGrouping
            For Each currentActual In currentgroup.childActuals
                addActualValue(currentActual, currentgroup.groupingLevel + 1)
            Next

            ' A reserve row appears only when the group has management reserve, the cost item set
            ' exists, and at least one of MR, RMR3_E or RMR3_L is selected, since those are the
            ' only columns a reserve row fills.
            If currentgroup.hasManagementReserve And myReportOptions(valueType.typeCost) IsNot Nothing Then
                If myReportOptions(valueType.typeCost).ManagementReserve Or myReportOptions(valueType.typeCost).RMR3_E Or myReportOptions(valueType.typeCost).RMR3_L Then
                    addManagementReserveValue(currentgroup, currentgroup.groupingLevel + 1)
                End If
            End If

            'once all low level groupings and tasks have been printed, print current parent grouping totals
            If (currentgroup.groupingLevel >= 1) Then

                ' The group's task_Renamed is replaced with "Total: " plus its description so that
                ' addheading prints that label; the row's figures are the group's own values
                ' passed as a PeriodDataBase.
                currentgroup.task_Renamed = "Total: " & currentgroup.GroupDescription
                ' Keyed to the total row before AddTaskValue advances CurrentRow.
                RowColours.Add(CurrentRow, currentgroup.groupingLevel)
                AddTaskValue(currentgroup, currentgroup.groupingLevel)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Completes the sheet in a fixed order: the tree is prepared and printed, the Totals row is
    ''' written at CurrentRow, levelled rows are shaded, FinishReport runs, section borders and
    ''' widths are set, and the heading and Totals rows are coloured. prepareForUse must come before
    ''' PrintGroup.
    ''' </summary>
    Public Overrides Sub Finish()
        TopLevelGrouping.prepareForUse()

        'recursively loop through groupings to print out
        PrintGroup(TopLevelGrouping)

        'print total values
        Dim rownum As Integer
        ' The root grouping doubles as the totals source, so the Totals row is written with the
        ' ordinary section writers and lines up with task rows.
        Dim overallTotals As PeriodDataBase = TopLevelGrouping
        ' Same column walk as the reserve and actual rows; e.g. with Project and WBS shown
        ' "Totals" lands in column 4, and the identity columns after it are left empty.
        col = startCol
        If myReportOptions.includeProject Then
            col = col + 1
        End If
        If myReportOptions.includeWBS Then
            col = col + 2
        End If
        DestSheet.Cells(CurrentRow, col).Value = "Totals"
        col = col + 1
        If myReportOptions.includeCA Then
            col = col + 1
        End If
        If myReportOptions.includeOBS Then
            col = col + 1
        End If
        If myReportOptions.includeResource Then
            col = col + 1
        End If
        If myReportOptions.includeStage Then
            col = col + 1
        End If
        If myReportOptions.includeArea Then
            col = col + 1
        End If
        If myReportOptions.includeUser1 Then
            col = col + 1
        End If
        If myReportOptions.includeUser2 Then
            col = col + 1
        End If
        If myReportOptions.IncludeUnits Then
            col = col + 1
        End If
        ' The Totals row shows the overall start and end of the root grouping.
        If myReportOptions.IncludeDates Then
            DestSheet.Cells(CurrentRow, col).Value = TopLevelGrouping.StartDate
            Misc.formatdaterange(DestSheet.Cells(CurrentRow, col))
            DestSheet.Cells(CurrentRow, col + 1).Value = TopLevelGrouping.EndDate
            Misc.formatdaterange(DestSheet.Cells(CurrentRow, col + 1))
            col = col + 2
        End If

        'Previous period metrics
        If myReportOptions.PreviousPeriod Then
            ' Because firstrow is already False after the tree is printed, these calls add no
            ' headings and record no spans; they only fill the Totals row.
            AddPreviousPeriodMetrics(overallTotals, myReportOptions(valueType.typeCost))
            AddPreviousPeriodMetrics(overallTotals, myReportOptions(valueType.typeWork))
            AddPreviousPeriodMetrics(overallTotals, myReportOptions(valueType.typeQty))
        End If
        If myReportOptions.AtCompletion Then
            AddAtCompletionMetrics(overallTotals, myReportOptions(valueType.typeCost))
            AddAtCompletionMetrics(overallTotals, myReportOptions(valueType.typeWork))
            AddAtCompletionMetrics(overallTotals, myReportOptions(valueType.typeQty))
            AddAtCompletionProfitIndicators(overallTotals, myReportOptions(valueType.typeCost))
            AddAtCompletionIndicators(overallTotals, myReportOptions(valueType.typeCost))
            AddAtCompletionIndicators(overallTotals, myReportOptions(valueType.typeWork))
            AddAtCompletionIndicators(overallTotals, myReportOptions(valueType.typeQty))
        End If
        If myReportOptions.ThisPeriod Then
            AddThisPeriodMetrics(overallTotals, myReportOptions(valueType.typeCost))
            AddThisPeriodMetrics(overallTotals, myReportOptions(valueType.typeWork))
            AddThisPeriodMetrics(overallTotals, myReportOptions(valueType.typeQty))
            AddThisPeriodIndicators(overallTotals, myReportOptions(valueType.typeCost))
            AddThisPeriodIndicators(overallTotals, myReportOptions(valueType.typeWork))
            AddThisPeriodIndicators(overallTotals, myReportOptions(valueType.typeQty))
        End If
        If myReportOptions.Cumulative Then
            AddCumulativeMetrics(overallTotals, myReportOptions(valueType.typeCost))
            AddCumulativeMetrics(overallTotals, myReportOptions(valueType.typeWork))
            AddCumulativeMetrics(overallTotals, myReportOptions(valueType.typeQty))
            AddCumulativeIndicators(overallTotals, myReportOptions(valueType.typeCost))
            AddCumulativeIndicators(overallTotals, myReportOptions(valueType.typeWork))
            AddCumulativeIndicators(overallTotals, myReportOptions(valueType.typeQty))
            AddCumulativePredictors(overallTotals, myReportOptions(valueType.typeCost))
            AddCumulativePredictors(overallTotals, myReportOptions(valueType.typeWork))
            AddCumulativePredictors(overallTotals, myReportOptions(valueType.typeQty))
        End If
        If myReportOptions.ToComplete Then
            AddToCompleteMetrics(overallTotals, myReportOptions(valueType.typeCost))
            AddToCompleteMetrics(overallTotals, myReportOptions(valueType.typeWork))
            AddToCompleteMetrics(overallTotals, myReportOptions(valueType.typeQty))
            AddToCompleteIndicators(overallTotals, myReportOptions(valueType.typeCost))
            AddToCompleteIndicators(overallTotals, myReportOptions(valueType.typeWork))
            AddToCompleteIndicators(overallTotals, myReportOptions(valueType.typeQty))
        End If
        ' After the Totals row col is one past the last metric column, so col - 1 is the right
        ' edge used for row shading and the heading and Totals fills below.
        Dim intColour As Integer
        For Each rownum In RowColours.Keys
            ' Level 1 rows get the darkest grey, level 2 a lighter one, and level 3 and deeper the
            ' lightest. Level 0 rows never enter RowColours.
            Select Case RowColours(rownum)
                Case 1
                    intColour = RGB(185, 185, 185)
                Case 2
                    intColour = RGB(208, 208, 208)
                Case Is >= 3
                    intColour = RGB(232, 232, 232)
            End Select

            DestSheet.Range(DestSheet.Cells(rownum, 1), DestSheet.Cells(rownum, col - 1)).Interior.Color = intColour

        Next

        FinishReport()

        'set borders
        Createborders(DateStart, DateEnd, 8.14)

        ' The last argument is the minimum total width for the block; narrower blocks are widened,
        ' wider ones left alone.
        Createborders(PreviousMetricsCostStart, PreviousMetricsCostEnd, 11.14)
        Createborders(PreviousMetricsWorkStart, PreviousMetricsWorkEnd, 11.14)
        Createborders(PreviousMetricsQtyStart, PreviousMetricsQtyEnd, 11.14)
        Createborders(AtCompletionMetricsCostStart, AtCompletionMetricsCostEnd, 13.71)
        Createborders(AtCompletionMetricsWorkStart, AtCompletionMetricsWorkEnd, 13.71)
        Createborders(AtCompletionMetricsQtyStart, AtCompletionMetricsQtyEnd, 13.71)
        Createborders(AtCompletionProfitIndicatorsCostStart, AtCompletionProfitIndicatorsCostEnd, 13)
        Createborders(AtCompletionIndicatorsCostStart, AtCompletionIndicatorsCostEnd, 12.43)
        Createborders(AtCompletionIndicatorsWorkStart, AtCompletionIndicatorsWorkEnd, 12.43)
        Createborders(AtCompletionIndicatorsQtyStart, AtCompletionIndicatorsQtyEnd, 12.43)
        Createborders(ThisPeriodMetricsCostStart, ThisPeriodMetricsCostEnd, 7.86)
        Createborders(ThisPeriodMetricsWorkStart, ThisPeriodMetricsWorkEnd, 7.86)
        Createborders(ThisPeriodMetricsQtyStart, ThisPeriodMetricsQtyEnd, 7.86)
        Createborders(ThisPeriodIndicatorsCostStart, ThisPeriodIndicatorsCostEnd, 11.86)
        Createborders(ThisPeriodIndicatorsWorkStart, ThisPeriodIndicatorsWorkEnd, 11.86)
        Createborders(ThisPeriodIndicatorsQtyStart, ThisPeriodIndicatorsQtyEnd, 11.86)
        Createborders(CumulativeMetricsCostStart, CumulativeMetricsCostEnd, 10.86)
        Createborders(CumulativeMetricsWorkStart, CumulativeMetricsWorkEnd, 10.86)
        Createborders(CumulativeMetricsQtyStart, CumulativeMetricsQtyEnd, 10.86)
        Createborders(CumulativeIndicatorsCostStart, CumulativeIndicatorsCostEnd, 10.57)
        Createborders(CumulativeIndicatorsWorkStart, CumulativeIndicatorsWorkEnd, 10.57)
        Createborders(CumulativeIndicatorsQtyStart, CumulativeIndicatorsQtyEnd, 10.57)
        Createborders(CumulativePredictorsCostStart, CumulativePredictorsCostEnd, 9.43)
        Createborders(CumulativePredictorsWorkStart, CumulativePredictorsWorkEnd, 9.43)
        Createborders(CumulativePredictorsQtyStart, CumulativePredictorsQtyEnd, 9.43)
        Createborders(ToCompleteMetricsCostStart, ToCompleteMetricsCostEnd, 9.43)
        Createborders(ToCompleteMetricsWorkStart, ToCompleteMetricsWorkEnd, 9.43)
        Createborders(ToCompleteMetricsQtyStart, ToCompleteMetricsQtyEnd, 9.43)
        Createborders(ToCompleteIndicatorsCostStart, ToCompleteIndicatorsCostEnd, 9.43)
        Createborders(ToCompleteIndicatorsWorkStart, ToCompleteIndicatorsWorkEnd, 9.43)
        Createborders(ToCompleteIndicatorsQtyStart, ToCompleteIndicatorsQtyEnd, 9.43)

        ' A width of 0 means border only, since a sum of column widths is never below 0. colwbs +
        ' 1 brings the UID column into the WBS block; with WBS off the call is Createborders(0, 1,
        ' 0) and is skipped because firstCol is 0.
        Createborders(colProject, colProject, 0)
        Createborders(colwbs, colwbs + 1, 0)
        Createborders(colDescription, colDescription, 0)
        Createborders(ColCA, ColCA, 0)
        Createborders(ColOBS, ColOBS, 0)
        Createborders(ColResource, ColResource, 0)
        Createborders(ColStage, ColStage, 0)
        Createborders(ColArea, ColArea, 0)
        Createborders(ColUser1, ColUser1, 0)
        Createborders(ColUser2, ColUser2, 0)
        Createborders(ColUnits, ColUnits, 0)
        ' CurrentRow was not advanced after the Totals row, so it still points at that row here.
        DestSheet.Range(DestSheet.Cells(tablestartrow, 1), DestSheet.Cells(tablestartrow, col - 1)).Interior.ColorIndex = 40
        DestSheet.Range(DestSheet.Cells(CurrentRow, 1), DestSheet.Cells(CurrentRow, col - 1)).Interior.ColorIndex = 34

        'Repeat column headers for each page
        Misc.RepeatHeadingRows(DestSheet, headingrow, headingrow)
    End Sub

    ''' <summary>
    ''' Draws borders round one block of columns and makes sure the block is at least width wide.
    ''' The first range runs from the heading row to the Totals row and the second from the first
    ''' data row to the row above Totals. Any shortfall is shared equally: e.g. three columns of
    ''' width 2 total 6 against 11.14, so each grows by 5.14 / 3, about 1.71.
    ''' </summary>
    Private Sub Createborders(ByVal firstCol As Integer, ByVal endcol As Integer, ByVal width As Double)
        ' The guard rejects unrecorded blocks (column 0) and empty sections (end less than start).
        If firstCol <= endcol And firstCol > 0 And endcol > 0 Then

            Utils.bordercells(DestSheet.Range(DestSheet.Cells(headingrow, firstCol), DestSheet.Cells(CurrentRow, endcol)), 2)
            Utils.bordercells(DestSheet.Range(DestSheet.Cells(headingrow + 1, firstCol), DestSheet.Cells(CurrentRow - 1, endcol)), 2)


            'work out initial width
            Dim count As Integer
            Dim widthsofar As Double = 0
            For count = firstCol To endcol
                widthsofar = widthsofar + CDbl(DestSheet.Columns(count).ColumnWidth)
            Next
            If widthsofar < width Then
                'need to increase width
                For count = firstCol To endcol
                    DestSheet.Columns(count).ColumnWidth = CDbl(DestSheet.Columns(count).ColumnWidth) + (width - widthsofar) / (endcol - firstCol + 1)
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Prepares the sheet before any rows are written: sheets and headings are created, the window
    ''' is split at row 8, CurrentRow is set to the first data row, and the root grouping is
    ''' labelled with the project name.
    ''' </summary>
    Public Overrides Sub Setup()
        CreateWorkSheets()
        CreateHeadings()

        Utils.splitWindow(DestSheet, 8, 0)

        CurrentRow = startrow

        TopLevelGrouping.Project = Calc.projectname

    End Sub

    ''' <summary>
    ''' Passes the shared setup to the base report, keeps the options, shows gridlines, arms
    ''' firstrow, names the sheet "CMR" and builds a report title from the grouping stack. The root
    ''' grouping is created at level 0 with no parent, which is why PrintGroup gives it no header or
    ''' total row.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, ByVal DestBook As Microsoft.Office.Interop.Excel.Workbook, ByVal reportoptions As CostManagementReportOptions, ByVal reportType As PeriodReportType)

        MyBase.New(GlobalOptions, Calc, DestBook, reportType)

        myReportOptions = reportoptions
        hidegridlines = False

        firstrow = True

        DestSheetName = "CMR"
        ' The title uses the grouping stack from GlobalOptions, the same stack given to the root
        ' grouping below.
        ReportName = "Cost Management Report: " & GetReportType(GlobalOptions.costManagaementReportOpts.Groupings)

        FinaliseReportName()

        TopLevelGrouping = New Grouping(GlobalOptions.costManagaementReportOpts.Groupings, CAfieldType.None, "", 0, Nothing, Calc.datafile, Calc)

    End Sub

    ''' <summary>
    ''' Turns the grouping stack into a title such as "By CA by Project", skipping None entries; an
    ''' empty stack or one holding only None gives "". The caller's stack is not popped.
    ''' </summary>
    Private Function GetReportType(ByVal OrigGrouping As Stack(Of CAfieldType)) As String
        Dim first As Boolean = True
        Dim name As String = ""

        ' Building a Stack from a sequence reverses it, and it is done twice, so Tempstack pops in
        ' the caller's order. Example: Project pushed then CA gives ToArray [CA, Project];
        ' Groupings then has Project on top; Tempstack has CA on top again, so CA is popped first.
        Dim Groupings As New Stack(Of CAfieldType)(OrigGrouping.ToArray)

        'for each level in groupings stack
        Dim Tempstack As New Stack(Of CAfieldType)(Groupings)
        Do While Tempstack.Count <> 0
            Dim currentField As CAfieldType = Tempstack.Pop
            If currentField <> CAfieldType.None Then

                ' add to report name
                If first Then
                    name = "By "
                    first = False
                Else
                    name = name & " by "
                End If

                name = name & GetGroupingName(currentField)


            End If
        Loop


        Return name

    End Function

    ''' <summary>
    ''' Gives the display name of each grouping field for the report title. Values not listed fall
    ''' through to the empty string, which then adds an empty segment to the title.
    ''' </summary>
    Private Function GetGroupingName(ByVal field As CAfieldType) As String
        Select Case field
            Case Is = CAfieldType.Area
                Return "Area"
            Case Is = CAfieldType.Awarded
                Return "Awarded"
            Case Is = CAfieldType.CA
                Return "CA"
            Case Is = CAfieldType.CAResource
                Return "CA and Resource"
            Case Is = CAfieldType.Comitted
                Return "Comitted"
            Case Is = CAfieldType.ContractType
                Return "Contract/Purchase Order"
            Case Is = CAfieldType.None
                Return "None"
            Case Is = CAfieldType.OBS
                Return "OBS"
            Case Is = CAfieldType.Project
                Return "Project"
            Case Is = CAfieldType.Resource
                Return "Resource"
            Case Is = CAfieldType.Stage
                Return "Stage"
            Case Is = CAfieldType.Task
                Return "Task"
            Case Is = CAfieldType.User1
                Return "User Defined 1"
            Case Is = CAfieldType.User2
                Return "User Defined 2"
        End Select

        Return ""
    End Function

End Class
