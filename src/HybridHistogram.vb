' Builds one Excel report that puts a per-period histogram and cumulative S-curve lines, in
' absolute and percentage form, on a single chart for one value type (cost, work or quantity). The
' shared initialise decides which value types get a report and adds each new instance to the
' caller's list. Setup must run before Finish: it sets the period range, opens the progress
' window, creates the worksheets, writes the date row and prepares the chart. Finish then writes
' one labelled row per selected measure from row 3 downward, adding a chart series for each, and
' finally closes the window. CurrentRow is the shared cursor that Finish and PlotAverage both
' write at, and only Finish advances it.
Imports Microsoft.Office.Interop.Excel
''' <summary>
''' Report class combining a column histogram with line S-curves; the chart starts as a column
''' chart, as passed to the base constructor, and later series are switched to line type.
''' </summary>
Friend Class HybridHistogram
    'This is derived from GraphBase
    Inherits GraphBase

#Region "Initialisation"
    ''' <summary>
    ''' Factory called once per run; it may add zero to three reports to the list, one for each of
    ''' cost, work and quantity, in that order. If GraphOptions is Nothing it adds nothing.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal GraphOptions As HybridHistogramOptions, ByVal book As Workbook, ByVal calc As Calculation, ByVal reports As List(Of ReportBase))
        Dim report As HybridHistogram

        If (GraphOptions Is Nothing) Then
            Exit Sub
        End If

        ' A report is made only when histogram options exist for the type and at least one of the
        ' cumulative or cumulative-percent option sets also exists. With histogram options but
        ' neither cumulative set, no report is added. VB's And and Or evaluate every operand, so
        ' all three indexers are read even when the first test is already False.
        If (GraphOptions(valueType.typeCost) IsNot Nothing) And (GraphOptions.CumSReportOptions(valueType.typeCost) IsNot Nothing Or GraphOptions.CumSPercentReportOptions(valueType.typeCost) IsNot Nothing) Then
            report = New HybridHistogram(GlobalOptions, calc, book, GraphOptions, valueType.typeCost)
            reports.Add(report)
        End If

        ' Same test as for cost, applied to work; the result is independent of the cost decision,
        ' so a run can produce a work report with no cost report.
        If (GraphOptions(valueType.typeWork) IsNot Nothing) And (GraphOptions.CumSReportOptions(valueType.typeWork) IsNot Nothing Or GraphOptions.CumSPercentReportOptions(valueType.typeWork) IsNot Nothing) Then
            report = New HybridHistogram(GlobalOptions, calc, book, GraphOptions, valueType.typeWork)
            reports.Add(report)
        End If

        ' Same test for quantity; this report, if any, is added last, after any cost and work
        ' reports.
        If (GraphOptions(valueType.typeQty) IsNot Nothing) And (GraphOptions.CumSReportOptions(valueType.typeQty) IsNot Nothing Or GraphOptions.CumSPercentReportOptions(valueType.typeQty) IsNot Nothing) Then
            report = New HybridHistogram(GlobalOptions, calc, book, GraphOptions, valueType.typeQty)
            reports.Add(report)
        End If

    End Sub
#End Region

#Region "Constants"
    ''' <summary>
    ''' Row layout of the data sheet. The date row is written by CreateDates in Setup, series rows
    ''' start at DataStartRow, and Finish writes names in column 1 and data from column 2, the same
    ''' values as HeadingCol and DataStartCol.
    ''' </summary>
    Private Const HeadingRow As Integer = 1
    ''' <summary>
    ''' Row that CreateDates fills with one date per period in Setup, starting at DataStartCol.
    ''' </summary>
    Private Const daterow As Integer = 2
    ''' <summary>
    ''' Finish resets CurrentRow to this row, so the first selected series always lands directly
    ''' under the date row.
    ''' </summary>
    Private Const DataStartRow As Integer = 3
    ''' <summary>
    ''' Column that receives each series name; the numeric data for that row starts one column to
    ''' its right.
    ''' </summary>
    Private Const HeadingCol As Integer = 1
    ''' <summary>
    ''' Column of the first period, which is StartPeriod; the period p sits at column DataStartCol +
    ''' p - StartPeriod, e.g. period 0 in column 3 when StartPeriod is -1.
    ''' </summary>
    Private Const DataStartCol As Integer = 2
#End Region

    ''' <summary>
    ''' Histogram options for the chosen value type, taken from the report options in the
    ''' constructor; Finish reads them without a Nothing check, and initialise only builds a report
    ''' when they exist.
    ''' </summary>
    Private HistOptions As HistogramItems
    ''' <summary>
    ''' Cumulative S-curve options for this value type; may be Nothing, in which case Finish skips
    ''' the whole cumulative block.
    ''' </summary>
    Private CumSOptions As CumulativeSCurveItems
    ''' <summary>
    ''' Cumulative percentage options for this value type; may be Nothing, in which case Finish
    ''' skips every percent row.
    ''' </summary>
    Private CumSPercentOptions As CumulativeSCurveItems

#Region "Setup Data and Headers"

    ''' <summary>
    ''' Writes one average row at CurrentRow and charts it, choosing the Calc print routine from
    ''' averagefield. Names follow the histogram rows ("EV", "EV(L)", etc.) plus an "(Average)"
    ''' suffix. The early variants pass True and the late variants pass False. PV, PV2 and PSP take
    ''' no such flag. A value matched by no Case prints nothing and leaves only the suffix as the
    ''' name. The caller advances CurrentRow afterwards.
    ''' </summary>
    Private Sub PlotAverage(ByVal splitaverage As Boolean, ByVal averagefield As HistogramOptions.averageTypes)
        Dim seriesname As String = ""

        ' Unsplit mode: the average is printed over the whole StartPeriod to EndPeriod range,
        ' starting in the first data column of the current row.
        If Not splitaverage Then
            Select Case averagefield
                Case HistogramOptions.averageTypes.PV
                    seriesname = "PV"
                    Calc.PrintPVaverage(HistOptions.dataType, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.PV2
                    seriesname = "PV2"
                    Calc.PrintPV2average(HistOptions.dataType, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.EV_E
                    seriesname = "EV"
                    ' True selects the early variant of EV, matching the name "EV"; the False call
                    ' below gives "EV(L)".
                    Calc.PrintEVaverage(HistOptions.dataType, True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.EV_L
                    seriesname = "EV(L)"
                    Calc.PrintEVaverage(HistOptions.dataType, False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.EV2_E
                    seriesname = "EV2"
                    Calc.PrintEV2average(HistOptions.dataType, True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.EV2_L
                    seriesname = "EV2(L)"
                    Calc.PrintEV2average(HistOptions.dataType, False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.AC_E
                    ' For AC the name depends on the histogram's data type, so cost, work and
                    ' quantity reports label this average differently.
                    seriesname = strAC_E(HistOptions.dataType)
                    Calc.PrintACaverage(HistOptions.dataType, True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.AC_L
                    seriesname = strAC_L(HistOptions.dataType)
                    Calc.PrintACaverage(HistOptions.dataType, False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.PSP
                    seriesname = "PSP"
                    Calc.PrintPSPaverage(StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.ESP_E
                    seriesname = "ESP"
                    Calc.PrintESPaverage(True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            End Select
            ' Both modes add the same suffix, so a split average cannot be told from an unsplit
            ' one by its heading alone.
            seriesname = seriesname & "(Average)"
        Else
            ' Split mode uses the same names and flags as above. Each split routine also receives
            ' Calc.statusPeriod alongside the period range.
            Select Case averagefield
                Case HistogramOptions.averageTypes.PV
                    seriesname = "PV"
                    Calc.PrintPVsplitAverage(HistOptions.dataType, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.PV2
                    seriesname = "PV2"
                    Calc.PrintPV2splitAverage(HistOptions.dataType, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.EV_E
                    seriesname = "EV"
                    Calc.PrintEVsplitAverage(HistOptions.dataType, True, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.EV_L
                    seriesname = "EV(L)"
                    Calc.PrintEVsplitAverage(HistOptions.dataType, False, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.EV2_E
                    seriesname = "EV2"
                    Calc.PrintEV2splitAverage(HistOptions.dataType, True, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.EV2_L
                    seriesname = "EV2(L)"
                    Calc.PrintEV2splitAverage(HistOptions.dataType, False, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.AC_E
                    seriesname = strAC_E(HistOptions.dataType)
                    Calc.PrintACsplitAverage(HistOptions.dataType, True, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.AC_L
                    seriesname = strAC_L(HistOptions.dataType)
                    Calc.PrintACsplitAverage(HistOptions.dataType, False, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.PSP
                    seriesname = "PSP"
                    Calc.PrintPSPsplitAverage(StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
                Case HistogramOptions.averageTypes.ESP_E
                    seriesname = "ESP"
                    Calc.PrintESPsplitAverage(True, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            End Select
            seriesname = seriesname & "(Average)"
        End If
        ' The name goes in the heading column after the data is printed; neither step depends on
        ' the other, so the order is free.
        DestSheet.Cells(CurrentRow, HeadingCol).Value = seriesname
        ' Average series span the same columns as the histogram rows, up to endoffset, and always
        ' use the Average colour, whichever field was chosen.
        AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.Average)
    End Sub

    ''' <summary>
    ''' Writes every selected series to the sheet and chart in a fixed order. First come the
    ''' per-period histogram rows, then up to two averages, then cumulative rows, then percentage
    ''' rows, then the chart is finished and the progress window is closed. A row is written only
    ''' for each flag that is set. Reordering the blocks changes both the row layout and the order
    ''' in which series are added to the chart. It also changes which chart type each series
    ''' receives.
    ''' </summary>
    Public Overrides Sub Finish()
        Dim series As Series
        Dim seriesname As String

        ' Restart the cursor at the first data row; every block below writes at CurrentRow and
        ' then moves it down by the rows it used.
        CurrentRow = DataStartRow
        ' Each histogram block writes a name, prints one value per period from StartPeriod to
        ' EndPeriod into the row, adds that row as a series and advances one row.
        If HistOptions.EV_E Then
            seriesname = "EV"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            Calc.PrintEVrp(HistOptions.dataType, True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.EV_E)
            CurrentRow += 1
        End If

        If HistOptions.EV_L Then
            seriesname = "EV(L)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            Calc.PrintEVrp(HistOptions.dataType, False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.EV_L)
            CurrentRow += 1
        End If

        If HistOptions.EV2_E Then
            seriesname = "EV2"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            Calc.PrintEV2rp(HistOptions.dataType, True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            ' EV2, EV2(L) and PV2 have no dedicated colour and use LineColours.Random.
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.Random)
            CurrentRow += 1
        End If

        If HistOptions.EV2_L Then
            seriesname = "EV2(L)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            Calc.PrintEV2rp(HistOptions.dataType, False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.Random)
            CurrentRow += 1
        End If

        If HistOptions.PV Then
            seriesname = "PV"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            Calc.PrintPVrp(HistOptions.dataType, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.PV)
            CurrentRow += 1
        End If

        If HistOptions.PV2 Then
            seriesname = "PV2"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            Calc.PrintPV2rp(HistOptions.dataType, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.Random)
            CurrentRow += 1
        End If

        ' AC is split at the status period into an actual row and an estimate-to-complete row.
        ' With statusPeriod = 4 and EndPeriod = 11, the actual row covers periods -1 to 4 and the
        ' ETC row covers 5 to 11.
        If HistOptions.AC_E Then
            ' A negative status period means there is no reported actual yet, so no actual row is
            ' written and only the ETC row can appear.
            If Calc.statusPeriod >= 0 Then
                seriesname = SubstituteAC_E(strAC_E(HistOptions.dataType))
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                ' Actuals stop at the status period, so the row's cells after it stay empty.
                Calc.PrintACrp(HistOptions.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                ' The format covers the full period width, not just the printed part. With
                ' lastperiod = 10, Setup makes the range -1 to 11, so columns 2 to 2 + 11 - (-1) =
                ' 14 are formatted.
                FormatRange(DestSheet.Range(DestSheet.Cells(CurrentRow, DataStartCol), DestSheet.Cells(CurrentRow, DataStartCol + EndPeriod - StartPeriod)), HistOptions.dataType)
                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.AC_E)
                CurrentRow += 1
            End If

            ' When the status period has reached EndPeriod there is nothing left to estimate and
            ' no ETC row is written.
            If Calc.statusPeriod < EndPeriod Then
                seriesname = SubstituteETC_E("ETC")
                ' Only the sheet label gets " (Estimated)"; the chart series keeps the plain
                ' substituted ETC name.
                DestSheet.Cells(CurrentRow, 1).Value = seriesname & " (Estimated)"

                ' The estimate starts at statusPeriod + 1 and is printed from column statusoffset
                ' + DataStartCol. That is one column right of where the cumulative estimated rows
                ' start, since those begin at statusPeriod itself. Earlier cells of the row stay
                ' empty.
                Calc.PrintACrp(HistOptions.dataType, True, Calc.statusPeriod + 1, EndPeriod, DestSheet.Cells(CurrentRow, (statusoffset + DataStartCol)))
                FormatRange(DestSheet.Range(DestSheet.Cells(CurrentRow, DataStartCol), DestSheet.Cells(CurrentRow, DataStartCol + EndPeriod - StartPeriod)), HistOptions.dataType)

                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.ETC_E)
                CurrentRow += 1
            End If
        End If

        ' Late-variant counterpart of the AC block above, with the same status tests and row
        ' split; False selects the late figures for both rows.
        If HistOptions.AC_L Then
            If Calc.statusPeriod >= 0 Then
                seriesname = SubstituteAC_L(strAC_L(HistOptions.dataType))
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                Calc.PrintACrp(HistOptions.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.AC_L)
                CurrentRow += 1
            End If

            If Calc.statusPeriod < EndPeriod Then
                seriesname = SubstituteETC_L("ETC(L)")
                DestSheet.Cells(CurrentRow, 1).Value = seriesname & " (Estimated)"

                ' Like the early ETC, this starts at statusPeriod + 1 in column statusoffset +
                ' DataStartCol, leaving earlier cells empty.
                Calc.PrintACrp(HistOptions.dataType, False, Calc.statusPeriod + 1, EndPeriod, DestSheet.Cells(CurrentRow, (statusoffset + DataStartCol)))

                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.ETC_L)
                CurrentRow += 1
            End If
        End If

        ' PSP, ESP and P take no data type, so these rows are the same across cost, work and
        ' quantity reports.
        If HistOptions.PSP Then
            seriesname = "PSP"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            Calc.PrintPSPrp(StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.PSP)
            CurrentRow += 1
        End If

        If HistOptions.ESP_E Then
            seriesname = SubstituteESP_E("ESP")
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            Calc.PrintESPrp(True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.ESP_E)
            CurrentRow += 1
        End If

        If HistOptions.ESP_L Then
            seriesname = SubstituteESP_L("ESP(L)")
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            Calc.PrintESPrp(False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname, LineColours.ESP_L)
            CurrentRow += 1
        End If

        ' P rows are charted without a colour argument, unlike the other histogram rows.
        If HistOptions.P_E Then
            seriesname = SubstituteNPV_E("P")
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            Calc.PrintPrp(True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname)
            CurrentRow += 1
        End If

        If HistOptions.P_L Then
            seriesname = SubstituteNPV_L("P(L)")
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            Calc.PrintPrp(False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset, seriesname)
            CurrentRow += 1
        End If

        ' Switches the chart type before any average is plotted, so averages are not drawn as
        ' further columns; it is skipped entirely when neither average is selected.
        If HistOptions.Average1 Or HistOptions.Average2 Then
            updategraphtype(GraphType.Line, False)
        End If

        ' PlotAverage does not move the cursor itself, hence the increment here. Up to two
        ' averages, each with its own field and split setting, can be plotted.
        If HistOptions.Average1 Then
            PlotAverage(HistOptions.SplitAverage1, HistOptions.AverageField1)
            CurrentRow += 1
        End If

        If HistOptions.Average2 Then
            PlotAverage(HistOptions.SplitAverage2, HistOptions.AverageField2)
            CurrentRow += 1
        End If

        'NOTE: Need this because ALL BAC, EV, SP etc need to be on a graph with type xlline
        updategraphtype(GraphType.Line, True)

        ' Cumulative series follow the histogram and average rows. Most measures here take two
        ' rows: an actual row from StartPeriod to statusPeriod and an estimated row from
        ' statusPeriod to EndPeriod. They are joined into one chart series.
        If CumSOptions IsNot Nothing Then
            ' Example with StartPeriod = -1, statusPeriod = 4 and EndPeriod = 11: the first row
            ' holds periods -1 to 4 and the second holds 4 to 11. Both contain period 4, so the
            ' two parts of the line meet.
            If CumSOptions.EV_E Then
                seriesname = "EV"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintEV(CumSOptions.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                ' The estimated row starts at statusPeriod, one column left of statusoffset +
                ' DataStartCol. That places it under the actual row's last value.
                Calc.PrintEV(CumSOptions.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                ' The pre-status series is returned and passed to AddPostStatusRangeToChart, which
                ' receives the same name. The estimated row is thereby tied to this series rather
                ' than added on its own.
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, statusoffset + 1, seriesname, LineColours.EV_E)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                ' Two sheet rows were used, the actual row and the estimated row, so the cursor
                ' moves by two.
                CurrentRow += 2
            End If

            If CumSOptions.EV_L Then
                seriesname = "EV(L)"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintEV(CumSOptions.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintEV(CumSOptions.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, statusoffset + 1, seriesname, LineColours.EV_L)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            If CumSOptions.EV2_E Then
                seriesname = "EV2"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintEV2(CumSOptions.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintEV2(CumSOptions.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, statusoffset + 1, seriesname, LineColours.Random)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            If CumSOptions.EV2_L Then
                seriesname = "EV2(L)"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintEV2(CumSOptions.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintEV2(CumSOptions.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, statusoffset + 1, seriesname, LineColours.Random)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            ' Planned values are not split at the status period. They print as one row to
            ' Calc.lastperiod and are charted to endoffset + 1.
            If CumSOptions.PV Then
                seriesname = "PV"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                Calc.PrintPV(CumSOptions.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
                series = AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.PV)
                CurrentRow += 1
            End If

            If CumSOptions.PV2 Then
                seriesname = "PV2"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                Calc.PrintPV2(CumSOptions.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.Random)
                CurrentRow += 1
            End If

            ' AC uses the same two-row split as EV, with the name chosen by data type and any
            ' substitution applied before both labels are written.
            If CumSOptions.AC_E Then
                seriesname = SubstituteAC_E(strAC_E(CumSOptions.dataType))
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintAC(CumSOptions.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))

                Calc.PrintAC(CumSOptions.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, statusoffset + 1, seriesname, LineColours.AC_E)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            If CumSOptions.AC_L Then
                seriesname = SubstituteAC_L(strAC_L(CumSOptions.dataType))
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintAC(CumSOptions.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintAC(CumSOptions.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))

                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, statusoffset + 1, seriesname, LineColours.AC_L)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            If CumSOptions.PSP Then
                seriesname = "PSP"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                Calc.PrintPSP(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
                series = AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.PSP)
                CurrentRow += 1
            End If

            If CumSOptions.ESP_E Then
                seriesname = SubstituteESP_E("ESP")
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintESP(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintESP(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, statusoffset + 1, seriesname, LineColours.ESP_E)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            If CumSOptions.ESP_L Then
                seriesname = SubstituteESP_L("ESP(L)")
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintESP(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintESP(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, statusoffset + 1, seriesname, LineColours.ESP_L)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            ' P follows the two-row pattern. Its pre-status chart range runs to endoffset + 1
            ' rather than statusoffset + 1, and it passes no colour.
            If CumSOptions.P_E Then
                seriesname = SubstituteNPV_E("P")
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintP(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintP(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            If CumSOptions.P_L Then
                seriesname = SubstituteNPV_L("P(L)")
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintP(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintP(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            ' BAC, BAC2, EAC and SP are single rows printed to Calc.lastperiod, with no
            ' actual/estimate split.
            If CumSOptions.BAC Then
                seriesname = "BAC"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                Calc.PrintBAC(CumSOptions.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.BAC)
                CurrentRow += 1
            End If

            If CumSOptions.BAC2 Then
                seriesname = "BAC2"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                Calc.PrintBAC2(CumSOptions.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.Random)
                CurrentRow += 1
            End If

            If CumSOptions.EAC Then
                seriesname = "EAC"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                Calc.PrintEAC(CumSOptions.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.EAC)
                CurrentRow += 1
            End If

            ' SP, like PSP and ESP, takes no data type argument.
            If CumSOptions.SP Then
                seriesname = "SP"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                Calc.PrintSP(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.SP)
                CurrentRow += 1
            End If
        End If

        'Percent Spent etc
        'Note: This is BAC%, not Actual % complete
        If CumSPercentOptions IsNot Nothing Then
            ' Percentage rows repeat the two-row split of the cumulative block. Here every
            ' pre-status chart range, including EV's, runs to endoffset + 1.
            If CumSPercentOptions.EV_E Then
                ' The trailing space in this name also appears in the sheet label, before "
                ' (Estimated)" is appended.
                seriesname = "EV% (BAC) "
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintPercentCompleteBAC(CumSPercentOptions.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintPercentCompleteBAC(CumSPercentOptions.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.EV_E)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            If CumSPercentOptions.EV_L Then
                seriesname = "EV% (BAC) (L)"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintPercentCompleteBAC(CumSPercentOptions.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintPercentCompleteBAC(CumSPercentOptions.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.EV_L)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            If CumSPercentOptions.EV2_E Then
                seriesname = "EV% (BAC2) "
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintPercentCompleteBAC2(CumSPercentOptions.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintPercentCompleteBAC2(CumSPercentOptions.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                ' The BAC2 percentage rows reuse the EV colours, so they share colours with the
                ' BAC rows above when both are selected.
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.EV_E)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            If CumSPercentOptions.EV2_L Then
                seriesname = "EV% (BAC2) (L)"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintPercentCompleteBAC2(CumSPercentOptions.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintPercentCompleteBAC2(CumSPercentOptions.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.EV_L)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            ' PV% and PV2% are single rows printed to Calc.lastperiod and both use the PV colour.
            If CumSPercentOptions.PV Then
                seriesname = "PV%"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                Calc.PrintPVpercent(CumSPercentOptions.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.PV)
                CurrentRow += 1
            End If

            If CumSPercentOptions.PV2 Then
                seriesname = "PV2%"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                Calc.PrintPV2percent(CumSPercentOptions.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.PV)
                CurrentRow += 1
            End If

            ' Percent spent against BAC; the label comes from the data type and the colour is
            ' specific to this measure.
            If CumSPercentOptions.AC_Percent_BAC_E Then
                seriesname = strPercentSPENT_BAC_E(CumSPercentOptions.dataType)
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"

                Calc.PrintPercentSpentBAC(CumSPercentOptions.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintPercentSpentBAC(CumSPercentOptions.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.AC_BAC_E)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            If CumSPercentOptions.AC_Percent_BAC_L Then
                seriesname = strPercentSPENT_BAC_L(CumSPercentOptions.dataType)
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintPercentSpentBAC(CumSPercentOptions.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))

                Calc.PrintPercentSpentBAC(CumSPercentOptions.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.AC_BAC_L)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            ' Percent spent against EAC, selected by the AC flags of the percent options, with the
            ' same two-row split.
            If CumSPercentOptions.AC_E Then
                seriesname = strPercentSPENT_EAC_E(CumSPercentOptions.dataType)
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"

                Calc.PrintPercentSpentEAC(CumSPercentOptions.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintPercentSpentEAC(CumSPercentOptions.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.AC_E)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            If CumSPercentOptions.AC_L Then
                seriesname = strPercentSPENT_EAC_L(CumSPercentOptions.dataType)
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"

                Calc.PrintPercentSpentEAC(CumSPercentOptions.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintPercentSpentEAC(CumSPercentOptions.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.AC_L)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            ' PSP% is a single unsplit row like PV%.
            If CumSPercentOptions.PSP Then
                seriesname = "PSP%"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                Calc.PrintPSPpercent(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
                AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.PSP)
                CurrentRow += 1
            End If

            ' Prints into the current row and the row below, then advances by two.
            If CumSPercentOptions.ESP_E Then
                seriesname = "ESP%"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintESPpercent(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintESPpercent(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.ESP_E)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If

            ' Late ESP% counterpart of the block above, with the same layout; False selects the
            ' late figures.
            If CumSPercentOptions.ESP_L Then
                seriesname = "ESP%(L)"
                DestSheet.Cells(CurrentRow, 1).Value = seriesname
                DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
                Calc.PrintESPpercent(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Calc.PrintESPpercent(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, (statusoffset + DataStartCol - 1)))
                series = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, seriesname, LineColours.ESP_L)
                AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, seriesname, series)
                CurrentRow += 2
            End If
        End If

        ' The X axis is titled "Period". The Y axis title is built from the histogram's data type
        ' and its scaling in Calc, so it describes the histogram values, not the percentage rows.
        finishGraph("Period", strlDataType(HistOptions.dataType, Calc.GetScaling(HistOptions.dataType), Calc))

        ' Five is the maximum set in Setup, so the bar shows full just before the window is
        ' closed.
        progressForm.ProgressBar1.Value = 5
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

    ''' <summary>
    ''' Prepares the report before Finish. It opens a progress window with five steps and sets the
    ''' period range one period beyond each end of the calculation. It then creates the worksheets
    ''' and writes the date row before setting up the graph and offsets. Finish relies on Setup
    ''' having run first, because progressForm is assigned only here.
    ''' </summary>
    Public Overrides Sub Setup()
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        progressForm.ProgressBar1.Maximum = 5

        ' The range starts at period -1 and ends at lastperiod + 1. With lastperiod = 10 that
        ' gives 13 periods, -1 to 11, in columns 2 to 14.
        StartPeriod = -1
        EndPeriod = Calc.lastperiod + 1
        progressForm.Show()
        ' The worksheets must exist before CreateDates writes into them on the next line.
        CreateWorkSheets()
        ' Dates go in row 2 from column 2, one per period of the range just set, which is why all
        ' data rows also start at column 2.
        CreateDates(daterow, DataStartCol, StartPeriod, EndPeriod)

        setupGraph()
        setupOffsets()
        ' Step one of five; Finish jumps straight to five when done.
        progressForm.ProgressBar1.Value = 1
    End Sub
    ''' <summary>
    ''' Progress window created in Setup and closed at the end of Finish; it is Nothing until Setup
    ''' runs.
    ''' </summary>
    Dim progressForm As frmProgress
    ''' <summary>
    ''' Builds a report for one value type. The option sets are picked out of the combined options
    ''' by that type, and the histogram set is expected to be non-Nothing.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, _
                   ByVal calc As Calculation, _
                   ByVal destBook As Workbook, _
                   ByVal reportOptions As HybridHistogramOptions, _
                   ByVal datatype As valueType)
        ' GraphType.Column makes the histogram rows, the first added in Finish, column series;
        ' Finish switches to line type later for averages and S-curves.
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Column)

        HistOptions = reportOptions(datatype)
        ' Either of these may be Nothing; Finish checks both before writing their rows.
        CumSOptions = reportOptions.CumSReportOptions(datatype)
        CumSPercentOptions = reportOptions.CumSPercentReportOptions(datatype)

        ' ReportName titles the progress window opened in Setup.
        ReportName = "S-Curve and Histogram"
        DestGraphName = "SHist"

        AppendDataTypeSuffix(datatype)
    End Sub
#End Region

End Class
