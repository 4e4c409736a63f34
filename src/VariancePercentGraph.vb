' Produces line charts of percentage variance metrics, one chart per value type, in an Excel
' workbook. The shared initialise method creates one graph for each value-type set left in
' VarianceGraphOptions and adds it to the caller's report list. Setup must run before Finish.
' Setup opens a progress window, fixes the period range, creates the worksheet and date row, and
' prepares the graph and its offsets. For each enabled metric flag, Finish has calc write one row
' of values up to the status period and one estimated row after it, then charts both rows as a
' linked pair. It then completes the graph and closes the progress window.
Imports Microsoft.Office.Interop

Friend Class VariancePercentGraph
    Inherits GraphBase

    ''' <summary>
    ''' Sheet layout used below: dates on row 2 from column 2, series labels in column 1, and series
    ''' values from row 3 and column 2.
    ''' </summary>
    Const HeadingRow As Integer = 1
    Const daterow As Integer = 2

    Const DataStartRow As Integer = 3
    Const HeadingCol As Integer = 1
    Const DataStartCol As Integer = 2

    ''' <summary>
    ''' Metric flags for the single value type this graph draws; options.dataType is passed to the
    ''' print calls that take a data type.
    ''' </summary>
    Private options As VarianceGraphItems
    ''' <summary>
    ''' Created in Setup and stepped there to 1. Finish sets it to 5 and closes it.
    ''' </summary>
    Private progressForm As frmProgress

    ''' <summary>
    ''' Adds up to three graphs to reports, in the order cost, work, quantity, and only for types
    ''' whose set survived FinaliseOptions. Nothing is added when GraphOptions is Nothing. Every
    ''' graph shares the same workbook and calc object.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal GraphOptions As VarianceGraphOptions, _
     ByVal book As Excel.Workbook, ByVal calc As Calculation, ByVal reports As List(Of ReportBase))

        If GraphOptions Is Nothing Then Exit Sub
        Dim newReport As VariancePercentGraph

        ' The indexer returns Nothing for a pruned set, so this test alone decides whether a cost
        ' graph is created.
        If GraphOptions.ReportOptions(valueType.typeCost) IsNot Nothing Then newReport = New VariancePercentGraph(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeCost)) : reports.Add(newReport)  'cost item
        If GraphOptions.ReportOptions(valueType.typeWork) IsNot Nothing Then newReport = New VariancePercentGraph(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeWork)) : reports.Add(newReport)  'work item
        If GraphOptions.ReportOptions(valueType.typeQty) IsNot Nothing Then newReport = New VariancePercentGraph(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeQty)) : reports.Add(newReport)  'qty item
    End Sub

    ''' <summary>
    ''' Each enabled flag takes two rows. The first holds values from StartPeriod to the status
    ''' period, starting in column 2. The second, the estimated row, holds values from the status
    ''' period to EndPeriod, starting at column statusoffset + 2. currentRow begins at 3 and moves
    ''' down 2 for each enabled flag. For example, with only SV_E and CV_E set, SV uses rows 3 and 4
    ''' and CV uses rows 5 and 6. Disabled flags leave no gap.
    ''' </summary>
    Public Overrides Sub Finish()
        'Main report data
        Dim chtLine As Excel.Series, strSeries As String

        'Main Report
        currentRow = 3
        If options.SV_E Then
            strSeries = "SV"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            ' In every pair below, the Boolean passed to calc is True for the _E flag and False
            ' for the _L flag of the same metric.
            calc.PrintSVPercent(options.dataType, True, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintSVPercent(options.dataType, True, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            ' Both chart ranges span columns 2 to endoffset + 1. The series returned for the first
            ' row is handed to the estimated-row call, which ties the two rows together.
            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries, LineColours.SV_E)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, LineColours.SV_E, chtLine)
            currentRow = currentRow + 2
        End If
        'VL
        If options.SV_L Then
            strSeries = "SV(L)"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintSVPercent(options.dataType, False, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintSVPercent(options.dataType, False, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries, LineColours.SV_L)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, LineColours.SV_L, chtLine)
            currentRow = currentRow + 2
        End If

        'SVT
        If options.SVt_E Then
            strSeries = "SV(t)"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintSVtPercent(options.dataType, True, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintSVtPercent(options.dataType, True, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            ' The SV(t) pair is drawn with the SV colours rather than colours of its own.
            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries, LineColours.SV_E)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, LineColours.SV_E, chtLine)
            currentRow = currentRow + 2
        End If

        If options.SVt_L Then
            strSeries = "SV(t)(L)"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintSVtPercent(options.dataType, False, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintSVtPercent(options.dataType, False, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries, LineColours.SV_L)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, LineColours.SV_L, chtLine)
            currentRow = currentRow + 2
        End If

        'CV
        If options.CV_E Then
            ' CV labels come from a lookup keyed by the value type, unlike the fixed strings used
            ' for the other metrics.
            strSeries = Constants_Renamed.strCV_E(options.dataType)
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintCVPercent(options.dataType, True, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintCVPercent(options.dataType, True, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries, LineColours.CV_E)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, LineColours.CV_E, chtLine)
            currentRow = currentRow + 2
        End If
        'VL
        If options.CV_L Then
            strSeries = Constants_Renamed.strCV_L(options.dataType)
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintCVPercent(options.dataType, False, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintCVPercent(options.dataType, False, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries, LineColours.CV_L)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, LineColours.CV_L, chtLine)
            currentRow = currentRow + 2
        End If

        'SPV
        If options.SPV_E Then
            strSeries = "SPV"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintSPVPercent(options.dataType, True, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintSPVPercent(options.dataType, True, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            ' The SPV, PP, SPSV and Pvar series are added through overloads without a colour
            ' argument.
            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, chtLine)
            currentRow = currentRow + 2
        End If
        'VL
        If options.SPV_L Then
            strSeries = "SPV(L)"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintSPVPercent(options.dataType, False, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintSPVPercent(options.dataType, False, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, chtLine)
            currentRow = currentRow + 2
        End If

        'P
        If options.P_E Then
            strSeries = "P"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            ' The P, PP, SPSV and Pvar print calls take no data type, so the value type of this
            ' graph does not reach calc for these rows.
            calc.PrintPpercent(True, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintPpercent(True, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries, LineColours.P_E)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, LineColours.P_E, chtLine)
            currentRow = currentRow + 2
        End If
        'VL
        If options.P_L Then
            strSeries = "P(L)"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintPpercent(False, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintPpercent(False, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries, LineColours.P_L)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, LineColours.P_L, chtLine)
            currentRow = currentRow + 2
        End If

        'PP
        If options.PP_E Then
            strSeries = "PP"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintPPpercent(True, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintPPpercent(True, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, chtLine)
            currentRow = currentRow + 2
        End If
        'VL
        If options.PP_L Then
            strSeries = "PP(L)"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintPPpercent(False, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintPPpercent(False, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, chtLine)
            currentRow = currentRow + 2
        End If

        'SPSV
        If options.SPSV_E Then
            strSeries = "SPSV"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintSPSVpercent(True, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintSPSVpercent(True, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, chtLine)
            currentRow = currentRow + 2
        End If
        'VL
        If options.SPSV_L Then
            strSeries = "SPSV(L)"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintSPSVpercent(False, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintSPSVpercent(False, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, chtLine)
            currentRow = currentRow + 2
        End If

        'PVAR
        If options.PVar_E Then
            strSeries = "Pvar"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintPVARpercent(True, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintPVARpercent(True, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, chtLine)
            currentRow = currentRow + 2
        End If
        'VL
        If options.PVar_L Then
            strSeries = "Pvar(L)"
            DestSheet.Cells(currentRow, 1).Value = strSeries
            DestSheet.Cells(currentRow + 1, 1).Value = strSeries & " (Estimated)"
            calc.PrintPVARpercent(False, StartPeriod, calc.statusPeriod, DestSheet.Cells(currentRow, 2))
            calc.PrintPVARpercent(False, calc.statusPeriod, EndPeriod, DestSheet.Cells(currentRow + 1, statusoffset + 2))

            chtLine = AddPreStatusRangeToChart(2, currentRow, 2, endoffset + 1, strSeries)
            AddPostStatusRangeToChart(2, currentRow + 1, 2, endoffset + 1, strSeries, chtLine)
            currentRow = currentRow + 2
        End If

        ' add legend, titles etc

        finishGraph("Period", "Percent Variance")

        'Report Complete
        progressForm.ProgressBar1.Value = 5
        ' The bar has reached 5, the maximum set in Setup, before the shared window manager closes
        ' the form.
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)

    End Sub

    ''' <summary>
    ''' Must run before Finish, which depends on progressForm, the sheet, the graph and the offsets
    ''' prepared here. StartPeriod is set to -1 and EndPeriod to calc.lastperiod. The same bounds
    ''' drive both the date row and the print calls in Finish.
    ''' </summary>
    Public Overrides Sub Setup()

        ' The window title comes from ReportName, so the constructor must already have set it.
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        progressForm.ProgressBar1.Maximum = 5
        StartPeriod = -1
        EndPeriod = calc.lastperiod

        progressForm.Show()

        'Create WorkSheet
        CreateWorkSheets()
        ' Dates go on row 2 from column 2, directly above the values Finish writes from row 3, so
        ' each column lines up with its period.
        CreateDates(2, 2, StartPeriod, EndPeriod) 'Print dates

        setupGraph()

        ' Finish reads statusoffset and endoffset to place the estimated rows and to size the
        ' chart ranges, so this call must come first.
        setupOffsets()

        ' First of five progress steps; Finish jumps straight to 5 on completion.
        progressForm.ProgressBar1.Value = 1
    End Sub

    ''' <summary>
    ''' The base graph is built as a line chart. ReportName and DestGraphName are set before Setup
    ''' runs.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As Calculation, ByVal destBook As Excel.Workbook, ByVal reportOptions As VarianceGraphItems)
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Line)

        options = reportOptions
        ReportName = "Variance Percent Graph"
        DestGraphName = "PVG%"
        ' The set's data type is the only per-type input here, which lets the graphs that
        ' initialise creates for cost, work and quantity be told apart.
        AppendDataTypeSuffix(reportOptions.dataType)

    End Sub
End Class
