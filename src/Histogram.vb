' Produces one histogram per value type selected in HistogramOptions: a column chart together with
' its data table. The shared initialise creates a Histogram for each option set that survived
' FinaliseOptions and adds it to the report list. Setup must run first. It opens a progress
' window, fixes the period range, and builds the worksheet, date row, chart and column offsets.
' Finish then writes one labelled row per selected series from row 3 down and adds each row to the
' chart. It appends any averages as line series, finishes the chart and closes the progress
' window.
Imports Microsoft.Office.Interop

Class Histogram
    Inherits GraphBase

    ''' <summary>
    ''' Sheet layout: headings in row 1, period dates in row 2 (Setup calls CreateDates(2, 2, ...)),
    ''' series from row 3; labels sit in column 1 and values start in column 2, which Finish writes
    ''' as literals.
    ''' </summary>
    Const HeadingRow As Integer = 1
    Const daterow As Integer = 2
    Const DataStartRow As Integer = 3
    Const HeadingCol As Integer = 1
    Const DataStartCol As Integer = 2

    ''' <summary>
    ''' Flags for this instance's single value type; they decide which rows Finish writes.
    ''' </summary>
    Dim options As HistogramItems
    ''' <summary>
    ''' Created in Setup and closed at the end of Finish, so Finish must not run without Setup.
    ''' </summary>
    Dim progressForm As frmProgress

    ''' <summary>
    ''' Builds up to three reports, in the order cost, work, quantity. A Nothing options object, or
    ''' a value type whose set was dropped as empty, produces no report for that type.
    ''' </summary>
    Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal GraphOptions As HistogramOptions, ByVal book As Excel.Workbook, ByVal calc As Calculation, ByVal reports As List(Of ReportBase))
        Dim hist As Histogram
        If GraphOptions Is Nothing Then
            Exit Sub
        End If

        If GraphOptions(valueType.typeCost) IsNot Nothing Then
            hist = New Histogram(GlobalOptions, calc, book, GraphOptions(valueType.typeCost))
            reports.Add(hist)
        End If

        If GraphOptions(valueType.typeWork) IsNot Nothing Then
            hist = New Histogram(GlobalOptions, calc, book, GraphOptions(valueType.typeWork))
            reports.Add(hist)
        End If

        If GraphOptions(valueType.typeQty) IsNot Nothing Then
            hist = New Histogram(GlobalOptions, calc, book, GraphOptions(valueType.typeQty))
            reports.Add(hist)
        End If
    End Sub


    ''' <summary>
    ''' Rows are written in a fixed order, and CurrentRow advances only when a row is written, so
    ''' selected series sit in consecutive rows with no gaps. Every row is charted over the same
    ''' column span, from column 2 to endoffset as set by setupOffsets.
    ''' </summary>
    Public Overrides Sub Finish()
        Dim ReportItemName As String

        CurrentRow = 3
        If options.EV_E Then
            ReportItemName = "EV"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            ' The Boolean selects the variant matching the flag: True for the _E flag, False for
            ' the _L flag; the same pattern holds for the other paired series below.
            Calc.PrintEVrp(options.dataType, True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.EV_E)
            CurrentRow = CurrentRow + 1
        End If

        If options.EV_L Then
            ReportItemName = "EV(L)"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            Calc.PrintEVrp(options.dataType, False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.EV_L)
            CurrentRow = CurrentRow + 1
        End If

        If options.EV2_E Then
            ReportItemName = "EV2"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            Calc.PrintEV2rp(options.dataType, True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            ' EV2 rows, like PV2 below, have no fixed colour and use LineColours.Random.
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.Random)
            CurrentRow = CurrentRow + 1
        End If

        If options.EV2_L Then
            ReportItemName = "EV2(L)"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            Calc.PrintEV2rp(options.dataType, False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.Random)
            CurrentRow = CurrentRow + 1
        End If

        If options.PV Then
            ReportItemName = "PV"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            Calc.PrintPVrp(options.dataType, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.PV)
            CurrentRow = CurrentRow + 1
        End If

        If options.PV2 Then
            ReportItemName = "PV2"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            Calc.PrintPV2rp(options.dataType, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.Random)
            CurrentRow = CurrentRow + 1
        End If

        ' Actual and estimated parts go in separate rows, split at Calc.statusPeriod. Take
        ' StartPeriod -1, statusPeriod 4 and EndPeriod 11: the actual row covers periods -1 to 4
        ' from column 2. The estimate row covers 5 to 11, starting at column statusoffset + 2
        ' instead of column 2.
        If options.AC_E Then
            ' A negative status period skips the actual row; a status period at or past EndPeriod
            ' skips the estimate row. Each part is written only when its own test holds.
            If Calc.statusPeriod >= 0 Then
                ReportItemName = SubstituteAC_E(Constants_Renamed.strAC_E(options.dataType))
                CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
                Calc.PrintACrp(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.AC_E)
                CurrentRow = CurrentRow + 1
            End If
            If Calc.statusPeriod < EndPeriod Then
                ReportItemName = SubstituteETC_E("ETC")
                ' The sheet label gains " (Estimated)", but the chart series is named without it.
                CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName & " (Estimated)"
                ' The estimate starts one period after the status period, so the two rows do not
                ' overlap.
                Calc.PrintACrp(options.dataType, True, Calc.statusPeriod + 1, EndPeriod, DestSheet.Cells(CurrentRow, statusoffset + 2))
                AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.ETC_E)
                CurrentRow = CurrentRow + 1
            End If
        End If

        If options.AC_L Then
            If Calc.statusPeriod >= 0 Then
                ReportItemName = SubstituteAC_L(Constants_Renamed.strAC_L(options.dataType))
                CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
                Calc.PrintACrp(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.AC_L)
                CurrentRow = CurrentRow + 1
            End If
            If Calc.statusPeriod < EndPeriod Then
                ReportItemName = SubstituteETC_L("ETC(L)")
                CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName & " (Estimated)"
                Calc.PrintACrp(options.dataType, False, Calc.statusPeriod + 1, EndPeriod, DestSheet.Cells(CurrentRow, statusoffset + 2))
                AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.ETC_L)
                CurrentRow = CurrentRow + 1
            End If
        End If


        ' PSP, ESP, P and the present value rows take no value type, so they are the same in the
        ' cost, work and quantity reports.
        If options.PSP Then
            ReportItemName = "PSP"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            Calc.PrintPSPrp(StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.PSP)
            CurrentRow = CurrentRow + 1
        End If

        If options.ESP_E Then
            ReportItemName = SubstituteESP_E("ESP")
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            Calc.PrintESPrp(True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.ESP_E)
            CurrentRow = CurrentRow + 1
        End If

        If options.ESP_L Then
            ReportItemName = SubstituteESP_L("ESP(L)")
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            Calc.PrintESPrp(False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName, LineColours.ESP_L)
            CurrentRow = CurrentRow + 1
        End If

        ' No colour argument here or in the next three series, so AddRangeToChart's default is
        ' used.
        If options.P_E Then
            ReportItemName = "P"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            Calc.PrintPrp(True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName)
            CurrentRow = CurrentRow + 1
        End If

        If options.P_L Then
            ReportItemName = "P(L)"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            Calc.PrintPrp(False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName)
            CurrentRow = CurrentRow + 1
        End If

        If options.NPV_E Then
            ReportItemName = SubstituteNPV_E("P")
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            ' Present value uses the discount rate from the global report options.
            Calc.PrintPresentValue(True, StartPeriod, EndPeriod, GlobalReportOpts.DiscountRate, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName)
            CurrentRow = CurrentRow + 1
        End If

        If options.NPV_L Then
            ReportItemName = SubstituteNPV_L("P(L)")
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = ReportItemName
            Calc.PrintPresentValue(False, StartPeriod, EndPeriod, GlobalReportOpts.DiscountRate, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset, ReportItemName)
            CurrentRow = CurrentRow + 1
        End If

        ' Any average switches the chart to a line chart; averages are written last, after every
        ' series row.
        If options.Average1 Or _
           options.Average2 Then
            updategraphtype(GraphType.Line, False)
        End If
        If options.Average1 Then
            ' PlotAverage writes at CurrentRow without advancing it, so the caller moves to the
            ' next row.
            PlotAverage(options.SplitAverage1, options.AverageField1)
            CurrentRow = CurrentRow + 1
        End If

        If options.Average2 Then
            PlotAverage(options.SplitAverage2, options.AverageField2)
            CurrentRow = CurrentRow + 1
        End If

        ' The value axis title comes from the value type and its scaling; the bar then reaches the
        ' maximum of 5 set in Setup.
        finishGraph("Period", Constants_Renamed.strlDataType(options.dataType, Calc.GetScaling(options.dataType), Calc))
        progressForm.ProgressBar1.Value = 5

        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

    ''' <summary>
    ''' Writes one average row at CurrentRow. Unsplit averages treat StartPeriod to EndPeriod as one
    ''' span; split averages also receive Calc.statusPeriod as the split point. The PSP and ESP
    ''' cases take no value type.
    ''' </summary>
    Private Sub PlotAverage(ByVal splitaverage As Boolean, ByVal averagefield As HistogramOptions.averageTypes)
        Dim AverageDescription As String = ""
        If Not splitaverage Then
            Select Case averagefield
                Case HistogramOptions.averageTypes.PV
                    AverageDescription = "PV"
                    Calc.PrintPVaverage(options.dataType, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.PV2
                    AverageDescription = "PV2"
                    Calc.PrintPV2average(options.dataType, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.EV_E
                    AverageDescription = "EV"
                    Calc.PrintEVaverage(options.dataType, True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.EV_L
                    AverageDescription = "EV(L)"
                    Calc.PrintEVaverage(options.dataType, False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.EV2_E
                    AverageDescription = "EV2"
                    Calc.PrintEV2average(options.dataType, True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.EV2_L
                    AverageDescription = "EV2(L)"
                    Calc.PrintEV2average(options.dataType, False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.AC_E
                    ' AC labels come from Constants_Renamed per value type rather than from a
                    ' fixed string.
                    AverageDescription = Constants_Renamed.strAC_E(options.dataType)
                    Calc.PrintACaverage(options.dataType, True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.AC_L
                    AverageDescription = Constants_Renamed.strAC_L(options.dataType)
                    Calc.PrintACaverage(options.dataType, False, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.PSP
                    AverageDescription = "PSP"
                    Calc.PrintPSPaverage(StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.ESP_E
                    AverageDescription = "ESP"
                    Calc.PrintESPaverage(True, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, 2))
            End Select
            ' The same "(Average)" suffix follows both branches, so a split and an unsplit average
            ' of the same field get identical labels.
            AverageDescription = AverageDescription & "(Average)"
        Else
            Select Case averagefield
                Case HistogramOptions.averageTypes.PV
                    AverageDescription = "PV"
                    Calc.PrintPVsplitAverage(options.dataType, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.PV2
                    AverageDescription = "PV2"
                    Calc.PrintPV2splitAverage(options.dataType, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.EV_E
                    AverageDescription = "EV"
                    Calc.PrintEVsplitAverage(options.dataType, True, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.EV_L
                    AverageDescription = "EV(L)"
                    Calc.PrintEVsplitAverage(options.dataType, False, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.EV2_E
                    AverageDescription = "EV2"
                    Calc.PrintEV2splitAverage(options.dataType, True, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.EV2_L
                    AverageDescription = "EV2(L)"
                    Calc.PrintEV2splitAverage(options.dataType, False, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.AC_E
                    AverageDescription = Constants_Renamed.strAC_E(options.dataType)
                    Calc.PrintACsplitAverage(options.dataType, True, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.AC_L
                    AverageDescription = Constants_Renamed.strAC_L(options.dataType)
                    Calc.PrintACsplitAverage(options.dataType, False, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.PSP
                    AverageDescription = "PSP"
                    Calc.PrintPSPsplitAverage(StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
                Case HistogramOptions.averageTypes.ESP_E
                    AverageDescription = "ESP"
                    Calc.PrintESPsplitAverage(True, StartPeriod, EndPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            End Select
            AverageDescription = AverageDescription & "(Average)"
        End If
        CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = AverageDescription
        ' Averages share one colour, LineColours.Average, so two averages are told apart only by
        ' their labels.
        AddRangeToChart(2, CurrentRow, 2, endoffset, AverageDescription, LineColours.Average)
    End Sub

    ''' <summary>
    ''' Must run before Finish. The period range is set before CreateDates, which receives it. The
    ''' range reaches one period before 0 and one past Calc.lastperiod, so with lastperiod 10 the
    ''' dates span -1 to 11, thirteen periods.
    ''' </summary>
    Public Overrides Sub Setup()

        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        progressForm.ProgressBar1.Maximum = 5

        StartPeriod = -1
        EndPeriod = Calc.lastperiod + 1

        progressForm.Show()
        CreateWorkSheets()
        CreateDates(2, 2, StartPeriod, EndPeriod)
        setupGraph()
        setupOffsets()
        ' Progress stays at 1 of 5 until Finish sets it to 5.
        progressForm.ProgressBar1.Value = 1
    End Sub

    ''' <summary>
    ''' Column chart at first; Finish switches it to lines when averages are plotted. The chart name
    ''' gets a suffix from the value type.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As Calculation, ByVal destBook As Excel.Workbook, ByVal reportOptions As HistogramItems)
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Column)
        options = reportOptions
        ReportName = "Histogram"
        DestGraphName = "Hist"
        AppendDataTypeSuffix(reportOptions.dataType)
    End Sub



End Class
