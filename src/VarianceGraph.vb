''' <summary>
''' Builds a line chart of variance measures over the project's periods, with one chart for each
''' value type that has options. The shared initialise creates up to three instances (cost, work and
''' quantity) and adds them to the report list. Setup opens a progress window, creates the sheets
''' and the date row, and sets up the chart and offsets. Finish writes each selected measure into a
''' pair of worksheet rows and turns them into chart series. Each measure gets an actual row up to
''' the status period and an estimated row from the status period to the end, starting at row 3
''' below the date row. Setup must run before Finish, because Finish uses the progress form and the
''' period range that Setup assigns.
''' </summary>
Friend Class VarianceGraph
    Inherits GraphBase

    ''' <summary>
    ''' If GraphOptions is Nothing, no variance graph is built. Each of the three value-type entries
    ''' is checked on its own, so a run yields zero to three graphs, added in cost, work, quantity
    ''' order. Each graph receives the options object for its type and later reads its flags and
    ''' dataType.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, _
                        ByVal GraphOptions As VarianceGraphOptions, _
                        ByVal book As Microsoft.Office.Interop.Excel.Workbook, _
                        ByVal calc As Calculation, ByVal reports As List(Of ReportBase))
        Dim Graph As VarianceGraph
        If GraphOptions Is Nothing Then Exit Sub
        If GraphOptions.Item(valueType.typeCost) IsNot Nothing Then
            Graph = New VarianceGraph(GlobalOptions, calc, book, GraphOptions(valueType.typeCost))
            reports.Add(Graph)
        End If
        If GraphOptions.Item(valueType.typeWork) IsNot Nothing Then
            Graph = New VarianceGraph(GlobalOptions, calc, book, GraphOptions(valueType.typeWork))
            reports.Add(Graph)
        End If
        ' Quantity is the last type checked; no other valueType entries of GraphOptions are looked
        ' at.
        If GraphOptions.Item(valueType.typeQty) IsNot Nothing Then
            Graph = New VarianceGraph(GlobalOptions, calc, book, GraphOptions(valueType.typeQty))
            reports.Add(Graph)
        End If
    End Sub
    ''' <summary>
    ''' These constants describe the worksheet layout: dates in row 2, data from row 3, series names
    ''' in column 1 and period values from column 2. Finish writes names to column 1 and values to
    ''' column 2 as literals, so those literals must stay in step with these constants.
    ''' </summary>
    Const HeadingRow = 1
    Const daterow = 2
    Const DataStartRow = 3
    Const HeadingCol = 1
    Const DataStartCol = 2

    ''' <summary>
    ''' Holds the flags and value type for this one graph, set by the constructor; each block in
    ''' Finish is gated by one of its flags.
    ''' </summary>
    Dim options As VarianceGraphItems
    ''' <summary>
    ''' Assigned only in Setup and closed at the end of Finish. Progress moves from 1 after Setup to
    ''' 5, the maximum, after Finish.
    ''' </summary>
    Private progressForm As frmProgress
    ''' <summary>
    ''' Each enabled measure follows the same pattern. It labels two rows in column 1 and prints
    ''' actual values from StartPeriod to the status period starting at column 2. It prints
    ''' estimated values from the status period to EndPeriod starting at column statusoffset + 2,
    ''' then charts both rows over columns 2 to endoffset + 1. The blocks run in a fixed order: with
    ''' SV_E and CV_E on, SV uses rows 3 and 4, CV uses rows 5 and 6, and CurrentRow ends at 7.
    ''' Disabled measures take no rows.
    ''' </summary>
    Public Overrides Sub Finish()
        Dim s As Microsoft.Office.Interop.Excel.Series
        Dim seriesname As String

        ' Hidden stays False through every series block and is set only after them, when the chart
        ' has no series. It then selects the day-based Y axis label.
        Dim Hidden = False
        'First Copy across the data
        CurrentRow = DataStartRow

        ' The True argument to the Print methods selects the _E variant; the matching _L block
        ' passes False and makes otherwise identical calls.
        If options.SV_E Then
            seriesname = "SV"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintSV(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            ' The estimated row starts at column statusoffset + 2 while the actual row starts at
            ' column 2. Both rows are charted over the same span, columns 2 to endoffset + 1, so
            ' the two series share one period axis.
            Calc.PrintSV(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.SV_E)
            ' Receives the pre-status series s. Its own return value is discarded here, unlike in
            ' the SV(t) blocks, which move it to the secondary axis.
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.SV_E, s)
            ' Each measure consumes two rows, actual then estimated, so the next enabled measure
            ' starts directly below.
            CurrentRow = CurrentRow + 2
        End If
        If options.SV_L Then
            seriesname = "SV(L)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            ' False selects the (L) variant; the "(L)" in the label keeps its rows distinct from
            ' the SV rows above.
            Calc.PrintSV(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintSV(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.SV_L)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.SV_L, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.SV2_E Then
            seriesname = "SV2"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            ' PrintSV2 takes the same argument layout as PrintSV: value type, variant flag, start
            ' period, end period and the first destination cell.
            Calc.PrintSV2(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintSV2(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.Random)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.SV_E, s)
            CurrentRow = CurrentRow + 2
        End If

        If options.SV2_L Then
            seriesname = "SV2(L)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintSV2(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintSV2(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.Random)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.SV_L, s)
            CurrentRow = CurrentRow + 2
        End If
        ' SV(t) is the only measure whose series are moved to the secondary axis, and that axis is
        ' labelled in calendar days. Hidden is still False at this point, so the secondary-axis
        ' calls always run.
        If options.SVt_E Then
            seriesname = "SV(t)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintSVt(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintSVt(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.SV_E)
            If Hidden = False Then AddSeriesToSecondaryAxis(s)
            ' Unlike the other blocks, this one keeps the post-status series in s so it can also
            ' be moved to the secondary axis.
            s = AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.SV_E, s)
            If Hidden = False Then
                AddSeriesToSecondaryAxis(s)
                SetSecondaryAxisLabel("Calender Days")
            End If
            CurrentRow = CurrentRow + 2
        End If

        ' Same as the SV(t) block, but with the False variant flag and the SV_L colour.
        If options.SVt_L Then
            seriesname = "SV(t)(L)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintSVt(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintSVt(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.SV_L)
            If Hidden = False Then AddSeriesToSecondaryAxis(s)
            s = AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.SV_L, s)
            If Hidden = False Then
                AddSeriesToSecondaryAxis(s)
                SetSecondaryAxisLabel("Calender Days")
            End If
            CurrentRow = CurrentRow + 2
        End If
        ' CV labels come from Constants_Renamed keyed by dataType rather than from a literal, so
        ' the text depends on the graph's value type. The estimated row appends " (Estimated)" to
        ' it.
        If options.CV_E Then
            seriesname = Constants_Renamed.strCV_E(options.dataType)
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintCV(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintCV(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.CV_E)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.Random, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.CV_L Then
            seriesname = Constants_Renamed.strCV_L(options.dataType)
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintCV(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintCV(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.CV_L)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.Random, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.CV2_E Then
            seriesname = Constants_Renamed.strCV2_E(options.dataType)
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            ' PrintCV2 uses the same period split as the other measures: the actual row ends at
            ' the status period and the estimated row starts from it.
            Calc.PrintCV2(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintCV2(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.CV_E)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.CV_E, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.CV2_L Then
            seriesname = Constants_Renamed.strCV2_L(options.dataType)
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintCV2(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintCV2(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.CV_L)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.CV_L, s)
            CurrentRow = CurrentRow + 2
        End If
        ' The SPV, SPV2, PP, SPSV and PVar blocks call the chart helpers without a LineColours
        ' argument, so the series colour is left to those overloads.
        If options.SPV_E Then
            seriesname = "SPV"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintSPV(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintSPV(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.SPV_L Then
            seriesname = "SPV(L)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintSPV(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintSPV(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.SPV2_E Then
            seriesname = "SPV2"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintSPV2(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintSPV2(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.SPV2_L Then
            seriesname = "SPV2(L)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintSPV2(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintSPV2(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, s)
            CurrentRow = CurrentRow + 2
        End If
        ' P, PP, SPSV and PVar are printed without options.dataType, so the graph's value type is
        ' not passed to these calls.
        If options.P_E Then
            seriesname = "P"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            ' PrintP's first argument is the variant flag, since there is no value-type argument.
            Calc.PrintP(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintP(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.P_E)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.P_E, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.P_L Then
            seriesname = "P(L)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintP(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintP(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname, LineColours.P_L)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, LineColours.P_L, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.PP_E Then
            seriesname = "PP"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintPP(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPP(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.PP_L Then
            seriesname = "PP(L)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintPP(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPP(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.SPSV_E Then
            seriesname = "SPSV"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintSPSV(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintSPSV(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.SPSV_L Then
            seriesname = "SPSV(L)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintSPSV(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintSPSV(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.PVar_E Then
            seriesname = "Pvar"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintPVAR(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPVAR(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, s)
            CurrentRow = CurrentRow + 2
        End If
        If options.PVar_L Then
            seriesname = "Pvar(L)"
            DestSheet.Cells(CurrentRow, 1).Value = seriesname
            DestSheet.Cells(CurrentRow + 1, 1).Value = seriesname & " (Estimated)"
            Calc.PrintPVAR(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintPVAR(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            'now create the seriese 
            s = AddPreStatusRangeToChart(2, CurrentRow, 2, endoffset + 1, seriesname)
            AddPostStatusRangeToChart(2, CurrentRow + 1, 2, endoffset + 1, seriesname, s)
            CurrentRow = CurrentRow + 2
        End If

        ' If the chart has no series at all, Hidden becomes True and the label falls back to
        ' calendar days instead of the value-type label.
        If DestGraph.SeriesCollection().Count = 0 Then Hidden = True
        Dim YaxisLabel As String
        If Hidden Then
            YaxisLabel = "Calender Days"
        Else
            ' Builds the label for the graph's value type, passing
            ' Calc.GetScaling(options.dataType) and Calc itself to the lookup.
            YaxisLabel = Constants_Renamed.strlDataType(options.dataType, Calc.GetScaling(options.dataType), Calc)
        End If
        ' "Period" is the X axis title. finishGraph is called only after all rows are written and
        ' all series are added.
        finishGraph("Period", YaxisLabel)

        ' Raises the progress bar to 5, the maximum set in Setup, then closes the window through
        ' the same shared progressWindowLocation instance that created it.
        progressForm.ProgressBar1.Value = 5
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

    ''' <summary>
    ''' StartPeriod -1 and EndPeriod Calc.lastperiod define the range used for the date row here and
    ''' for every Print call in Finish. The order matters: the sheets must exist before dates are
    ''' written. setupOffsets runs here, ahead of Finish, which reads statusoffset and endoffset.
    ''' </summary>
    Public Overrides Sub Setup()
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        progressForm.ProgressBar1.Maximum = 5

        StartPeriod = -1
        EndPeriod = Calc.lastperiod
        progressForm.Show()

        CreateWorkSheets()
        ' Dates go in row 2 from column 2 and cover the same StartPeriod to EndPeriod range that
        ' the Print calls in Finish cover.
        CreateDates(daterow, DataStartCol, StartPeriod, EndPeriod)
        setupGraph()
        setupOffsets()
        ' Marks step 1 of 5; Finish completes the bar.
        progressForm.ProgressBar1.Value = 1

    End Sub


    ''' <summary>
    ''' Each instance is a line chart bound to one VarianceGraphItems. reportOptions must not be
    ''' Nothing, because its dataType is read here; initialise passes only entries it has checked
    ''' for Nothing.
    ''' </summary>
    Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As Calculation, _
                ByVal destBook As Microsoft.Office.Interop.Excel.Workbook, ByVal reportOptions As VarianceGraphItems)
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Line)
        options = reportOptions
        ReportName = "Variance Graph"
        DestGraphName = "PVG"
        AppendDataTypeSuffix(reportOptions.dataType)
    End Sub
End Class

''' <summary>
''' Options for one variance graph: a value type plus one on/off flag per measure and variant. Each
''' _E flag drives a Finish block that passes True to its Print method, and each _L flag drives a
''' block that passes False.
''' </summary>
Class VarianceGraphItems
    Inherits ReportOptionsBase
    ''' <summary>
    ''' Passed to most Print calls and label lookups. P, PP, SPSV and PVar are printed without it.
    ''' </summary>
    Public dataType As valueType
    ''' <summary>
    ''' Every flag starts False, so a newly built instance selects no measures.
    ''' </summary>
    Public SV_E As Boolean = False
    Public SV_L As Boolean = False
    Public SV2_E As Boolean = False
    Public SV2_L As Boolean = False
    Public SVt_E As Boolean = False
    Public SVt_L As Boolean = False

    Public CV_E As Boolean = False
    Public CV_L As Boolean = False
    Public CV2_E As Boolean = False
    Public CV2_L As Boolean = False

    Public SPV_E As Boolean = False
    Public SPV_L As Boolean = False
    Public SPV2_E As Boolean = False
    Public SPV2_L As Boolean = False

    Public P_E As Boolean = False
    Public P_L As Boolean = False

    Public PP_E As Boolean = False
    Public PP_L As Boolean = False

    Public SPSV_E As Boolean = False
    Public SPSV_L As Boolean = False

    Public PVar_E As Boolean = False
    Public PVar_L As Boolean = False


    ''' <summary>
    ''' Returns True when at least one of the 22 measure flags is set; dataType plays no part. Or
    ''' evaluates every operand, which has no side effects here because they are plain fields.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        Return SV_E Or SV_L Or SV2_E Or SV2_L Or SVt_E Or SVt_L _
                    Or CV_E Or CV_L Or CV2_E Or CV2_L _
                    Or SPV_E Or SPV_L Or SPV2_E Or SPV2_L _
                    Or P_E Or P_L _
                    Or PP_E Or PP_L _
                    Or SPSV_E Or SPSV_L _
                    Or PVar_E Or PVar_L
    End Function
    Public Overrides Sub FinaliseOptions()

    End Sub


    ''' <summary>
    ''' Only the value type is supplied. Measure flags must be switched on afterwards before
    ''' OptionsExist returns True.
    ''' </summary>
    Sub New(ByVal initialDataType As valueType)
        MyBase.New()
        dataType = initialDataType

    End Sub
End Class
