' Builds an Excel sheet that cross-tabulates one selected metric for the status period, with one
' row per row-field group and one column per column-field code, plus optional totals and
' percentage distributions. The shared initialise creates one report for each of cost, work and
' quantity that the options enable and registers it in both supplied lists. The calls must come in
' order. Setup builds the two-level grouping tree and the progress meter, and AddTask feeds each
' task into that tree. Finish then lays out the grid from the tree, writes totals and percentages,
' deletes whatever the options exclude and closes the meter.
Imports Microsoft.Office.Interop

''' <summary>
''' One instance reports a single value type (datatype) for the metric held in the metrics options.
''' Its rows come from options.row and its columns from options.col.
''' </summary>
Friend Class MetricsReport
    Inherits PeriodReportBase

    ''' <summary>
    ''' Holds the metric, the grouping fields and the totals and percent switches, taken from
    ''' GlobalOptions.MetricsReportOpts in the constructor.
    ''' </summary>
    Private options As MetricsReportOptions
    ''' <summary>
    ''' Root of the grouping tree built in Setup. Finish reads its children as the row groups, and
    ''' each row group's children as the column-code cells.
    ''' </summary>
    Protected taskGroup As Grouping
    ''' <summary>
    ''' Created in Setup and closed at the end of Finish, so Finish cannot run without a prior
    ''' Setup.
    ''' </summary>
    Private progressForm As ProgressMeter
    ''' <summary>
    ''' Value type (cost, work or quantity) passed to the Print methods that take one, and used to
    ''' number-format the totals row.
    ''' </summary>
    Private datatype As valueType

    ''' <summary>
    ''' Makes up to three reports, one per enabled flag, in the order cost, work, quantity, and adds
    ''' each to both reports and ByTask. reportoptions only chooses which types to build; each
    ''' report reads its metric and layout from GlobalOptions.MetricsReportOpts. A Nothing
    ''' reportoptions adds nothing.
    ''' </summary>
    Public Overloads Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal reportoptions As MetricsReportOptions, ByVal calcdata As Calculation, ByVal reports As List(Of ReportBase), ByVal ByTask As List(Of ReportBase), ByVal wb As Excel.Workbook)
        If reportoptions Is Nothing Then Exit Sub

        Dim newreport As MetricsReport
        If reportoptions.cost Then
            newreport = New MetricsReport(GlobalOptions, valueType.typeCost, calcdata, wb)
            reports.Add(newreport)
            ByTask.Add(newreport)
        End If
        If reportoptions.work Then
            newreport = New MetricsReport(GlobalOptions, valueType.typeWork, calcdata, wb)
            reports.Add(newreport)
            ByTask.Add(newreport)
        End If
        If reportoptions.qty Then
            newreport = New MetricsReport(GlobalOptions, valueType.typeQty, calcdata, wb)
            reports.Add(newreport)
            ByTask.Add(newreport)
        End If
    End Sub

#Region "Structure"

    ''' <summary>
    ''' Starts the grid at the row Setup's headings left behind. headingrow gets the column-field
    ''' title, totalrow the code descriptions, and data rows follow from datarow. Columns are
    ''' inserted as new codes appear, so labels and row totals already written shift right and stay
    ''' aligned. Totals and percentages are computed from the cell values just written.
    ''' </summary>
    Public Overrides Sub Finish()
        Dim headingrow As Integer = CurrentRow
        Dim totalrow As Integer = headingrow + 1
        Dim datarow As Integer = totalrow + 1
        Dim row As Integer
        Dim col As Integer
        Dim distColNo As Integer
        Dim hiddencolcount As Integer
        Dim ValueRange As Excel.Range
        Dim ColIndex As New Generic.Dictionary(Of String, Integer)
        Dim TheTotal As Double
        Dim ColGrandTotals As New Generic.Dictionary(Of String, Double)
        Dim Headings As New Generic.Dictionary(Of Integer, String)
        Dim DistRowIndex As New Generic.Dictionary(Of Integer, Double)

        ' Code columns start at 3, while column 1 holds the rotated row-field title and column 2
        ' the row group descriptions. col always points one past the last code column, which is
        ' where row totals go.
        col = 3
        CurrentRow = datarow

        ' Written at column 3 before any insert, and every later insert at or left of it pushes it
        ' right, so it ends at the final col. For example, with codes A then B, the insert at 3
        ' moves it to 4, and the insert at 4 moves it to 5, which equals col.
        DestSheet.Cells(totalrow, col).value = "Total"
        formatCells(DestSheet.Cells(totalrow, col), Utils.alignLeft)

        'Write out column headings, and zero the column totals
        Dim group As Grouping, myCAF As Grouping
        For Each group In taskGroup.children.Values
            DestSheet.Cells(CurrentRow, 2).Value = group.GroupDescription
            formatCells(DestSheet.Cells(CurrentRow, 2), Utils.alignLeft)

            For Each myCAF In group.children.Values
                ' A code seen under an earlier row group reuses its column, so each code has one
                ' column and one grand-total entry across all rows. Combinations absent from a row
                ' group leave that cell blank.
                If Not ColIndex.ContainsKey(myCAF.myCode) Then
                    ColIndex.Add(myCAF.myCode, col)
                    Headings.Add(col, myCAF.myCode)
                    ColGrandTotals.Add(myCAF.myCode, 0)
                    ' Inserting the whole column shifts everything from col rightward, including
                    ' row totals already written for earlier groups, so they stay in the column
                    ' that col will finally reach.
                    CType(DestSheet.Columns(col), Excel.Range).Insert()
                    distColNo = col
                    col += 1

                    DestSheet.Cells(totalrow, distColNo).Value = myCAF.GroupDescription
                    formatCells(DestSheet.Cells(totalrow, distColNo), Utils.alignLeft)
                Else
                    distColNo = ColIndex.Item(myCAF.myCode)
                End If


                ValueRange = DestSheet.Cells(CurrentRow, distColNo)

                ' Dispatches on the selected metric. The _E and _L variants call the same Print
                ' method, passing True and False. Both period bounds are the status period. An
                ' enum value not listed here throws.
                Select Case options.ReportMetric
                    Case MetricsReportOptions.Metrics.BAC
                        myCAF.PrintBAC(datatype, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.EAC
                        myCAF.PrintEAC(datatype, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.SP
                        myCAF.PrintSP(Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.PV
                        myCAF.PrintPV(datatype, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.EV_E
                        myCAF.PrintEV(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.EV_L
                        myCAF.PrintEV(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.AC_E
                        myCAF.PrintAC(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.AC_L
                        myCAF.PrintAC(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.ETC_E
                        myCAF.PrintETC(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.ETC_L
                        myCAF.PrintETC(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.PSP
                        myCAF.PrintPSP(Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.ESP_E
                        myCAF.PrintESP(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.ESP_L
                        myCAF.PrintESP(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.SV_E
                        myCAF.PrintSV(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.SV_L
                        myCAF.PrintSV(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.CV_E
                        myCAF.PrintCV(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.CV_L
                        myCAF.PrintCV(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.SPV_E
                        myCAF.PrintSPV(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.SPV_L
                        myCAF.PrintSPV(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.VAC
                        myCAF.PrintVAC(datatype, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.P_E
                        myCAF.PrintP(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.P_L
                        myCAF.PrintP(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.PP_E
                        myCAF.PrintPP(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.PP_L
                        myCAF.PrintPP(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.SPSV_E
                        myCAF.PrintSPSV(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.SPSV_L
                        myCAF.PrintSPSV(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.SPSPI_E
                        myCAF.PrintSPSPI(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.SPSPI_L
                        myCAF.PrintSPSPI(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.PAC
                        myCAF.PrintPAC(Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.PPAC
                        myCAF.PrintPPAC(Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.PVAC
                        myCAF.PrintPVAC(Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.Pvar_E
                        myCAF.PrintPVAR(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case MetricsReportOptions.Metrics.Pvar_L
                        myCAF.PrintPVAR(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                    Case Else
                        Throw New Exception("Unknown Metric selected")
                End Select
                ' The grand total is read back from the cell the Print method just filled, so each
                ' Print method must leave a value that converts with CDbl. An empty cell or
                ' non-numeric text fails here.
                ColGrandTotals(myCAF.myCode) += CDbl(ValueRange.Value.ToString())
            Next

            ' The row group's own total goes in column col, one past the current last code column.
            ' Later inserts move it right together with the Total label.
            ValueRange = DestSheet.Cells(CurrentRow, col)

            ' Same dispatch as for the cells, applied to the row group. The row total therefore
            ' comes from the group's own Print method rather than from summing the row's cells.
            Select Case options.ReportMetric
                Case MetricsReportOptions.Metrics.BAC
                    group.PrintBAC(datatype, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.EAC
                    group.PrintEAC(datatype, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.SP
                    group.PrintSP(Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.PV
                    group.PrintPV(datatype, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.EV_E
                    group.PrintEV(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.EV_L
                    group.PrintEV(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.AC_E
                    group.PrintAC(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.AC_L
                    group.PrintAC(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.ETC_E
                    group.PrintETC(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.ETC_L
                    group.PrintETC(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.PSP
                    group.PrintPSP(Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.ESP_E
                    group.PrintESP(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.ESP_L
                    group.PrintESP(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.SV_E
                    group.PrintSV(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.SV_L
                    group.PrintSV(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.CV_E
                    group.PrintCV(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.CV_L
                    group.PrintCV(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.SPV_E
                    group.PrintSPV(datatype, True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.SPV_L
                    group.PrintSPV(datatype, False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.VAC
                    group.PrintVAC(datatype, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.P_E
                    group.PrintP(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.P_L
                    group.PrintP(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.PP_E
                    group.PrintPP(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.PP_L
                    group.PrintPP(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.SPSV_E
                    group.PrintSPSV(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.SPSV_L
                    group.PrintSPSV(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.SPSPI_E
                    group.PrintSPSPI(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.SPSPI_L
                    group.PrintSPSPI(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.PAC
                    group.PrintPAC(Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.PPAC
                    group.PrintPPAC(Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.PVAC
                    group.PrintPVAC(Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.Pvar_E
                    group.PrintPVAR(True, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case MetricsReportOptions.Metrics.Pvar_L
                    group.PrintPVAR(False, Calc.statusPeriod, Calc.statusPeriod, ValueRange)
                Case Else
                    Throw New Exception("Unknown Metric selected")
            End Select
            ' Keyed by sheet row rather than column, so the value survives later column inserts.
            ' It is read back when the row distribution column is written.
            DistRowIndex.Add(CurrentRow, CDbl(ValueRange.Value.ToString()))
            CurrentRow += 1
        Next

        ' CurrentRow is now the row after the last group. It becomes the totals row, and the
        ' percent row follows it.
        DestSheet.Cells(CurrentRow, 2).Value = "Total"
        TheTotal = 0

        ' Here the variable named row walks columns 3 to col-1, and Headings maps each column back
        ' to its code. TheTotal is the sum of the column grand totals, that is, of the individual
        ' cells, not of the group row totals.
        For row = 3 To col - 1
            DestSheet.Cells(CurrentRow, row).Value = ColGrandTotals.Item(Headings.Item(row))
            TheTotal += ColGrandTotals.Item(Headings.Item(row))
            FormatRange(DestSheet.Cells(CurrentRow, row), datatype)
        Next
        DestSheet.Cells(CurrentRow, col).Value = TheTotal
        FormatRange(DestSheet.Cells(CurrentRow, col), datatype)

        CurrentRow += 1
        DestSheet.Cells(CurrentRow, 2).Value = "% Distribution"
        For row = 3 To col - 1
            ' Gives each column's share of TheTotal, e.g. 30 / 120 = 0.25. When TheTotal is zero,
            ' these Double divisions give NaN or infinity instead of raising.
            DestSheet.Cells(CurrentRow, row).Value = ColGrandTotals.Item(Headings.Item(row)) / TheTotal
            FormatRange(DestSheet.Cells(CurrentRow, row), valueType.typePercent)
        Next
        DestSheet.Cells(CurrentRow, col).Value = TheTotal / TheTotal
        FormatRange(DestSheet.Cells(CurrentRow, col), valueType.typePercent)

        'Write out row headings and apply row distributions

        DestSheet.Cells(totalrow, col + 1).Value = "% Distribution"
        ' Data rows end at CurrentRow-2 because CurrentRow is now the percent row and CurrentRow-1
        ' the totals row. Each group's row total is divided by TheTotal, e.g. 40 of 160 gives
        ' 0.25. The totals row then gets TheTotal / TheTotal, which is 1 for a non-zero total.
        For row = datarow To CurrentRow - 2
            DestSheet.Cells(row, col + 1).Value = DistRowIndex.Item(row) / TheTotal
            FormatRange(DestSheet.Cells(row, col + 1), valueType.typePercent)
        Next
        DestSheet.Cells(CurrentRow - 1, col + 1).value = TheTotal / TheTotal
        FormatRange(DestSheet.Cells(CurrentRow - 1, col + 1), valueType.typePercent)

        'format row headings
        DestSheet.Cells(datarow, 1).value = GetGroupingfieldName(options.row)
        ' The row-field title spans every data row plus the totals and percent rows in column 1,
        ' turned to read vertically in a narrow column.
        mergeCells(DestSheet.Range(DestSheet.Cells(datarow, 1), DestSheet.Cells(CurrentRow, 1)))
        DestSheet.Cells(datarow, 1).Orientation = 90
        DestSheet.Cells(datarow, 1).VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
        DestSheet.Columns(1).ColumnWidth = 2.13

        'format the whole report
        bordercells(DestSheet.Range(DestSheet.Cells(datarow, 1), DestSheet.Cells(CurrentRow, col)), 26)
        ' This second border block covers the heading row through the totals row and reaches one
        ' column further, to include the row distribution column.
        bordercells(DestSheet.Range(DestSheet.Cells(headingrow, 3), DestSheet.Cells(CurrentRow - 1, col + 1)), 26)

        'format the col headings

        DestSheet.Cells(headingrow, 3).value = GetGroupingfieldName(options.col)
        ' The column-field title spans from column 3 through the row distribution column at col+1.
        mergeCells(DestSheet.Range(DestSheet.Cells(headingrow, 3), DestSheet.Cells(headingrow, col + 1)))
        formatCells(DestSheet.Cells(headingrow, 3), Utils.alignCenter)

        formatCells(DestSheet.Range(DestSheet.Cells(datarow, 3), DestSheet.Cells(CurrentRow, col + 1)), Utils.alignRight)

        ' Alerts are suppressed only around the row and column deletes, and restored straight
        ' after.
        setDisplayAlerts(False)
        'remove distributions
        If options.IncludePercents = False Then
            ' The percent row (CurrentRow) and distribution column (col+1) go before the totals
            ' row and column, so the positions CurrentRow-1 and col still point at the totals when
            ' the next block runs. Reversing the two blocks would make the second delete hit the
            ' wrong row and column.
            DestSheet.Rows(CurrentRow).delete()
            DestSheet.Columns(col + 1).delete()
            ' Counts removed columns so the final heading border ends at the last remaining
            ' column, e.g. col+1-2 = col-1 when both are removed.
            hiddencolcount += 1
        End If

        If options.IncludeTotals = False Then
            DestSheet.Rows(CurrentRow - 1).delete()
            DestSheet.Columns(col).delete()
            hiddencolcount += 1
        End If

        restoreDisplayAlerts()
        bordercells(DestSheet.Range(DestSheet.Cells(headingrow, 3), DestSheet.Cells(headingrow, col + 1 - hiddencolcount)), 26)

        ' A quantity report with a known unit gets its name rebuilt as the metric label followed
        ' by the unit.
        If datatype = valueType.typeQty And taskGroup.QtyUnit <> "" Then
            ReportName = "Metrics Report - " & CreateMetricString(options.ReportMetric, datatype) & " " & taskGroup.QtyUnit
        End If

        FinishReport()
        ' Passes totalrow, the row holding the column code descriptions, as both the first and
        ' last heading row.
        RepeatHeadingRows(DestSheet, totalrow, totalrow)
        DestSheet.Columns(1).ColumnWidth = 2.13

        ' Closes the meter opened in Setup.
        progressForm.Completed()
        progressForm.Close()
    End Sub

    ''' <summary>
    ''' Must run before AddTask and Finish, because it creates the grouping tree they fill and read
    ''' and the progress meter that Finish closes. Finish takes CurrentRow, as left after
    ''' CreateHeadings, as its heading row.
    ''' </summary>
    Public Overrides Sub Setup()
        Dim groupingArray As New Generic.Stack(Of CAfieldType)

        ' A Stack is last-in first-out, so pushing col and then row leaves the row field on top.
        ' Finish reads the resulting tree with row groups first and column codes beneath them.
        groupingArray.Push(options.col)
        groupingArray.Push(options.row)
        progressForm = ProgressManager.GetSharedInstance.CreateProgressMeter(ReportName)
        ' The meter is set to five steps but advanced only once here. Finish marks it complete.
        progressForm.SetMax(5)
        progressForm.IncrementProgress()
        taskGroup = New Grouping(groupingArray, CAfieldType.None, "", 0, Nothing, Calc.datafile, Calc)

        HideGridlines = False
        CurrentRow = 8

        CreateWorkSheets()
        CreateHeadings()
    End Sub

#End Region

#Region "Data"

    ''' <summary>
    ''' Routes each task into the grouping tree. This needs the taskGroup created in Setup, and
    ''' every task must arrive before Finish reads the tree.
    ''' </summary>
    Public Overrides Sub AddTask(ByVal currenttask As PeriodDataBase)

        taskGroup.addtask(currenttask)

    End Sub

#End Region

    ''' <summary>
    ''' Returns the short metric label used in the report name. The label is picked from
    ''' options.ReportMetric, so options must be set before the call, as the constructor does. The
    ''' _L variants add (L), and the AC and CV labels vary with datafield through strAC_E, strAC_L,
    ''' strCV_E and strCV_L.
    ''' </summary>
    Private Function CreateMetricString(ByVal metric As MetricsReportOptions.Metrics, ByVal datafield As valueType) As String
        Select Case options.ReportMetric
            Case MetricsReportOptions.Metrics.BAC
                Return "BAC"
            Case MetricsReportOptions.Metrics.EAC
                Return "EAC"
            Case MetricsReportOptions.Metrics.SP
                Return "SP"
            Case MetricsReportOptions.Metrics.PV
                Return "PV"
            Case MetricsReportOptions.Metrics.EV_E
                Return "EV"
            Case MetricsReportOptions.Metrics.EV_L
                Return "EV(L)"
            Case MetricsReportOptions.Metrics.AC_E
                Return strAC_E(datafield)
            Case MetricsReportOptions.Metrics.AC_L
                Return strAC_L(datafield)
            Case MetricsReportOptions.Metrics.ETC_E
                Return "ETC"
            Case MetricsReportOptions.Metrics.ETC_L
                Return "ETC(L)"
            Case MetricsReportOptions.Metrics.PSP
                Return "PSP"
            Case MetricsReportOptions.Metrics.ESP_E
                Return "ESP"
            Case MetricsReportOptions.Metrics.ESP_L
                Return "ESP(L)"
            Case MetricsReportOptions.Metrics.SV_E
                Return "SV"
            Case MetricsReportOptions.Metrics.SV_L
                Return "SV(L)"
            Case MetricsReportOptions.Metrics.CV_E
                Return strCV_E(datafield)
            Case MetricsReportOptions.Metrics.CV_L
                Return strCV_L(datafield)
            Case MetricsReportOptions.Metrics.SPV_E
                Return "SPV"
            Case MetricsReportOptions.Metrics.SPV_L
                Return "SPV(L)"
            Case MetricsReportOptions.Metrics.VAC
                Return "VAC"
            Case MetricsReportOptions.Metrics.P_E
                Return "P"
            Case MetricsReportOptions.Metrics.P_L
                Return "P(L)"
            Case MetricsReportOptions.Metrics.PP_E
                Return "PP"
            Case MetricsReportOptions.Metrics.PP_L
                Return "PP(L)"
            Case MetricsReportOptions.Metrics.SPSV_E
                Return "SPSV"
            Case MetricsReportOptions.Metrics.SPSV_L
                Return "SPSV(L)"
            Case MetricsReportOptions.Metrics.SPSPI_E
                Return "SPSPI"
            Case MetricsReportOptions.Metrics.SPSPI_L
                Return "SPSPI(L)"
            Case MetricsReportOptions.Metrics.PAC
                Return "PAC"
            Case MetricsReportOptions.Metrics.PPAC
                Return "PPAC"
            Case MetricsReportOptions.Metrics.PVAC
                Return "PVAC"
            Case MetricsReportOptions.Metrics.Pvar_E
                Return "Pvar"
            Case MetricsReportOptions.Metrics.Pvar_L
                Return "Pvar(L)"
            Case Else
                Throw New Exception("Unknown Metric selected")
        End Select

    End Function
    ''' <summary>
    ''' Reads the metrics options from GlobalOptions before building the name, since
    ''' CreateMetricString depends on them. The name then gets the data type suffix and is
    ''' finalised. Finish may later replace it for quantity reports that have a unit.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal field As valueType, ByVal calc As Calculation, ByVal destBook As Excel.Workbook)
        MyBase.New(GlobalOptions, calc, destBook, PeriodReportType.ByWBS)

        Me.options = GlobalOptions.MetricsReportOpts

        ReportName = "Metrics Report - " & CreateMetricString(options.ReportMetric, field)
        DestSheetName = "Metrics"
        datatype = field

        AppendDataTypeSuffix(field)
        FinaliseReportName()

    End Sub


End Class
