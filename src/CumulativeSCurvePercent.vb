' Builds a line chart of cumulative percentage series for one value type, filling one worksheet
' row per series with labels in column 1 and period values from column 2. initialise creates one
' report for each value type whose options set survived finalising and adds it to the caller's
' list. Setup must run before Finish: it opens the progress window, fixes the period range, and
' builds the sheet, date row, graph and offsets that Finish reads. Finish then writes every
' enabled series in a fixed order and adds it to the chart. Finally it completes the graph and
' closes the progress window.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Collections.Generic


Friend Class CumulativeSCurvePercent
    Inherits GraphBase

    Const HeadingRow As Integer = 1 'Constant for this report to avoid rehardwiring old code. 15/04/2010
    Const daterow As Integer = 2 'Constant for this report to avoid rehardwiring old code.    15/04/2010
    ''' <summary>
    ''' The first row Finish writes series into; each enabled option takes one or two rows from here
    ''' down.
    ''' </summary>
    Const DataStartRow As Integer = 3 'Constant for this report to avoid rehardwiring old code.    15/04/2010
    Const HeadingCol As Integer = 1 'Constant for this report to avoid rehardwiring old code. 15/04/2010
    Const DataStartCol As Integer = 2 'Constant for this report to avoid rehardwiring old code.    15/04/2010


    ''' <summary>
    ''' Options for the single value type this instance reports; its dataType is passed to most Calc
    ''' print calls and chooses the name suffix.
    ''' </summary>
    Private options As CumulativeSCurveItems

    ''' <summary>
    ''' Opened in Setup and closed at the end of Finish, so Finish must not run without a prior
    ''' Setup.
    ''' </summary>
    Private progressForm As frmProgress

    ''' <summary>
    ''' A Nothing GraphOptions adds no reports. Any other value gives up to three reports, one per
    ''' non-Nothing entry, added in the order cost, work, quantity.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, _
                                 ByVal GraphOptions As CumulativeSCurveOptions, _
                                 ByVal book As Workbook, _
                                 ByVal calc As Calculation, _
                                 ByVal reports As List(Of ReportBase))
        If GraphOptions Is Nothing Then
            Exit Sub
        End If

        If GraphOptions.ReportOptions(valueType.typeCost) IsNot Nothing Then
            Dim rpt As New CumulativeSCurvePercent(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeCost))
            reports.Add(rpt)
        End If

        If GraphOptions.ReportOptions(valueType.typeWork) IsNot Nothing Then
            Dim rpt As New CumulativeSCurvePercent(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeWork))
            reports.Add(rpt)
        End If

        If GraphOptions.ReportOptions(valueType.typeQty) IsNot Nothing Then
            Dim rpt As New CumulativeSCurvePercent(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeQty))
            reports.Add(rpt)
        End If

    End Sub

    Public Overrides Sub Finish()
        ' Rows are assigned in the order of the blocks below. For example, with only EV_E and PV
        ' enabled, EV_E uses rows 3 and 4 and PV uses row 5.
        CurrentRow = DataStartRow
        Dim series As Series
        Dim Sname As String


        ' Two-row pattern: the first row holds values from StartPeriod to the status period from
        ' column 2. The "(Estimated)" row holds values from the status period to EndPeriod,
        ' starting at column statusoffset + 2 so they sit under their own dates.
        If (options.EV_E) Then
            Sname = "EV% (BAC) "
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            CType(DestSheet.Cells(CurrentRow + 1, 1), Range).Value = Sname & " (Estimated)"
            ' The True flag here and False in the (L) block below is the only difference between
            ' the two blocks' Calc calls.
            Calc.PrintPercentCompleteBAC(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPercentCompleteBAC(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            ' The returned series is passed to AddPostStatusRangeToChart so both rows are drawn as
            ' one named series. Both ranges span columns 2 to endoffset + 1.
            series = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.EV_E)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, Sname, series)
            ' Advances by two because the block used two rows.
            CurrentRow = CurrentRow + 2
        End If

        If (options.EV_L) Then
            Sname = "EV% (BAC) (L)"
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            CType(DestSheet.Cells(CurrentRow + 1, 1), Range).Value = Sname & " (Estimated)"
            Calc.PrintPercentCompleteBAC(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPercentCompleteBAC(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            series = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.EV_L)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, Sname, series)
            CurrentRow = CurrentRow + 2
        End If

        If (options.EV2_E) Then
            Sname = "EV% (BAC2) "
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            CType(DestSheet.Cells(CurrentRow + 1, 1), Range).Value = Sname & " (Estimated)"
            Calc.PrintPercentCompleteBAC2(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPercentCompleteBAC2(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            ' Shares LineColours.EV_E with the BAC block, so the two lines differ by name, not by
            ' colour.
            series = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.EV_E)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, Sname, series)
            CurrentRow = CurrentRow + 2
        End If

        If (options.EV2_L) Then
            Sname = "EV% (BAC2) (L)"
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            CType(DestSheet.Cells(CurrentRow + 1, 1), Range).Value = Sname & " (Estimated)"
            Calc.PrintPercentCompleteBAC2(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPercentCompleteBAC2(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            series = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.EV_L)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, Sname, series)
            CurrentRow = CurrentRow + 2
        End If

        ' Single-row series: printed straight through to Calc.lastperiod with no split at the
        ' status period, and charted with AddRangeToChart.
        If (options.PV) Then
            Sname = "PV%"
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            Calc.PrintPVpercent(options.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.PV)
            CurrentRow = CurrentRow + 1
        End If

        If (options.PV2) Then
            Sname = "PV2%"
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            Calc.PrintPV2percent(options.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            ' Uses the same PV colour as the row above.
            AddRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.PV)
            CurrentRow = CurrentRow + 1
        End If

        If (options.AC_Percent_BAC_E) Then
            ' The label is looked up by dataType, so its text can differ between cost, work and
            ' quantity reports.
            Sname = Constants_Renamed.strPercentSPENT_BAC_E(options.dataType)
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            CType(DestSheet.Cells(CurrentRow + 1, 1), Range).Value = Sname & " (Estimated)"
            Calc.PrintPercentSpentBAC(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPercentSpentBAC(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            series = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.AC_BAC_E)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, Sname, series)
            CurrentRow = CurrentRow + 2
        End If

        If (options.AC_Percent_BAC_L) Then
            Sname = Constants_Renamed.strPercentSPENT_BAC_L(options.dataType)
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            CType(DestSheet.Cells(CurrentRow + 1, 1), Range).Value = Sname & " (Estimated)"
            Calc.PrintPercentSpentBAC(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPercentSpentBAC(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            series = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.AC_BAC_L)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, Sname, series)
            CurrentRow = CurrentRow + 2
        End If

        If (options.AC_E) Then
            Sname = Constants_Renamed.strPercentSPENT_EAC_E(options.dataType)
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            CType(DestSheet.Cells(CurrentRow + 1, 1), Range).Value = Sname & " (Estimated)"
            ' Same two-row split as the BAC blocks, but computed with PrintPercentSpentEAC.
            Calc.PrintPercentSpentEAC(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPercentSpentEAC(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            series = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.AC_E)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, Sname, series)
            CurrentRow = CurrentRow + 2
        End If

        If (options.AC_L) Then
            Sname = Constants_Renamed.strPercentSPENT_EAC_L(options.dataType)
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            CType(DestSheet.Cells(CurrentRow + 1, 1), Range).Value = Sname & " (Estimated)"
            Calc.PrintPercentSpentEAC(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPercentSpentEAC(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            series = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.AC_L)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, Sname, series)
            CurrentRow = CurrentRow + 2
        End If

        If (options.PSP) Then
            Sname = "PSP%"
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            ' Takes no dataType, so this row is computed the same way whatever value type the
            ' report is for.
            Calc.PrintPSPpercent(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.PSP)
            CurrentRow = CurrentRow + 1
        End If

        If (options.ESP_E) Then
            Sname = "ESP%"
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            CType(DestSheet.Cells(CurrentRow + 1, 1), Range).Value = Sname & " (Estimated)"
            ' Also takes no dataType; True here versus False in the ESP_L block selects the
            ' variant.
            Calc.PrintESPpercent(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintESPpercent(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            series = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.ESP_E)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, Sname, series)
            CurrentRow = CurrentRow + 2
        End If

        If (options.ESP_L) Then
            Sname = "ESP%(L)"
            CType(DestSheet.Cells(CurrentRow, 1), Range).Value = Sname
            CType(DestSheet.Cells(CurrentRow + 1, 1), Range).Value = Sname & " (Estimated)"
            Calc.PrintESPpercent(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintESPpercent(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            series = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, Sname, LineColours.ESP_L)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, Sname, series)
            CurrentRow = CurrentRow + 2
        End If

        ' Runs only after every enabled series has been written and added to the chart.
        finishGraph("Period", "Percent")
        ' Matches the maximum of 5 set in Setup, so the bar shows complete just before the window
        ' closes.
        progressForm.ProgressBar1.Value = 5
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

    Public Overrides Sub Setup()
        'setup stuff
        'create progress window
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        ' Setup sets the value to 1 and Finish sets it to 5.
        progressForm.ProgressBar1.Maximum = 5
        ' These two bounds are shared by the date row built below and by every series Finish
        ' prints.
        StartPeriod = -1
        EndPeriod = Calc.lastperiod
        progressForm.Show()

        ' The sheets must exist before dates are written and the graph is set up.
        CreateWorkSheets()

        CreateDates(2, 2, StartPeriod, EndPeriod)

        ' The graph and offsets set up here are read by Finish; DestSheet, statusoffset and
        ' endoffset all come into use there.
        setupGraph()
        setupOffsets()
        progressForm.ProgressBar1.Value = 1
    End Sub

    ''' <summary>
    ''' Builds a line graph for one value type; initialise calls this once per surviving options
    ''' set.
    ''' </summary>
    Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As Calculation, ByVal destBook As Workbook, ByVal reportOptions As CumulativeSCurveItems)
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Line)
        options = reportOptions
        ' Also used as the progress window title in Setup.
        ReportName = "Cumulative S-Curve (Percent)"
        DestGraphName = "CumS%"
        ' Called last, after both names are assigned.
        AppendDataTypeSuffix(reportOptions.dataType)
    End Sub


End Class
