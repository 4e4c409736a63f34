' Builds a cumulative S-curve line chart in an Excel workbook, one report per data type whose
' options are present. initialise creates up to three reports (cost, work, quantity) and adds them
' to the caller's list. Setup must run before Finish: Finish uses the progress window and the
' period bounds that Setup creates. Finish writes each selected series as labelled rows starting
' at row 3, has the Calculation object print the values into the sheet, and adds the rows to the
' chart before finishing the graph. A series split at the status period takes two rows, actual and
' estimated, chained into one chart series; any other series takes one row.
Option Strict On
Option Explicit On
Imports Microsoft.Office.Interop

''' <summary>
''' Each instance draws one data type, fixed by the CumulativeSCurveItems passed to the constructor.
''' </summary>
Friend Class CumulativeSCurve
    Inherits GraphBase
    ''' <summary>
    ''' Layout of the data sheet. Finish starts rows at DataStartRow and passes DataStartCol to the
    ''' chart helpers. Labels always go in column 1, the value of HeadingCol.
    ''' </summary>
    Const HeadingRow As Integer = 1
    Const daterow As Integer = 2
    Const DataStartRow As Integer = 3
    Const HeadingCol As Integer = 1
    Const DataStartCol As Integer = 2

    Private options As CumulativeSCurveItems
    ''' <summary>
    ''' Created in Setup and closed at the end of Finish. If Setup never ran on an instance, Finish
    ''' would find this Nothing.
    ''' </summary>
    Private progressForm As frmProgress


    ''' <summary>
    ''' A Nothing GraphOptions means the chart was not requested, and no report is added. Each data
    ''' type whose item set is not Nothing gets its own report, added in the order cost, work,
    ''' quantity, so the list grows by zero to three entries.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal GraphOptions As CumulativeSCurveOptions, ByVal book As Excel.Workbook, ByVal reportCalc As Calculation, ByVal reports As List(Of ReportBase))
        If GraphOptions Is Nothing Then Exit Sub ' no options set

        Dim newReport As CumulativeSCurve
        If Not GraphOptions.ReportOptions(valueType.typeCost) Is Nothing Then
            Dim reportOptions As CumulativeSCurveItems = GraphOptions.ReportOptions(valueType.typeCost)
            newReport = New CumulativeSCurve(GlobalOptions, reportCalc, book, reportOptions)
            reports.Add(newReport)
        End If
        If Not GraphOptions.ReportOptions(valueType.typeWork) Is Nothing Then
            Dim reportOptions As CumulativeSCurveItems = GraphOptions.ReportOptions(valueType.typeWork)
            newReport = New CumulativeSCurve(GlobalOptions, reportCalc, book, reportOptions)
            reports.Add(newReport)
        End If
        If Not GraphOptions.ReportOptions(valueType.typeQty) Is Nothing Then
            Dim reportOptions As CumulativeSCurveItems = GraphOptions.ReportOptions(valueType.typeQty)
            newReport = New CumulativeSCurve(GlobalOptions, reportCalc, book, reportOptions)
            reports.Add(newReport)
        End If
    End Sub
    Public Overrides Sub Finish()
        ' Rows are handed out top-down from row 3, in the fixed order of the If blocks below.
        ' Example: with EV_E and PV on, EV takes rows 3 and 4 and PV takes row 5.
        CurrentRow = DataStartRow
        Dim thisSeries As Excel.Series
        Dim rowlabel As String
        ' Split pattern, used by the EV, EV2, AC, ESP, P and NPV blocks. The actual row prints
        ' from StartPeriod to statusPeriod starting at column 2. The estimated row below it prints
        ' from statusPeriod to EndPeriod starting at column statusoffset + 2. The series returned
        ' for the actual row is passed to AddPostStatusRangeToChart so the estimate joins it. Each
        ' such block uses two rows.
        If options.EV_E Then
            rowlabel = "EV"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            ' True selects the _E variant. The matching _L block below is the same apart from
            ' label and colour, and passes False.
            Calc.PrintEV(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintEV(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.EV_E)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If
        If options.EV_L Then
            rowlabel = "EV(L)"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            Calc.PrintEV(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintEV(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.EV_L)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If
        ' EV2, PV2 and BAC2 use LineColours.Random instead of a fixed colour.
        If options.EV2_E Then
            rowlabel = "EV2"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            Calc.PrintEV2(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintEV2(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.Random)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If
        If options.EV2_L Then
            rowlabel = "EV2(L)"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            Calc.PrintEV2(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintEV2(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.Random)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If
        ' Single-row pattern, used by PV, PV2, PSP, BAC, BAC2, EAC and SP: one print from
        ' StartPeriod to Calc.lastperiod, one chart series, one row. Setup copies Calc.lastperiod
        ' into EndPeriod, so these rows end at the same period as the split rows.
        If options.PV Then
            rowlabel = "PV"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            Calc.PrintPV(options.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.PV)
            CurrentRow = CurrentRow + 1
        End If
        If options.PV2 Then
            rowlabel = "PV2"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            Calc.PrintPV2(options.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.Random)
            CurrentRow = CurrentRow + 1
        End If
        If options.AC_E Then
            ' The AC label comes from a per-data-type constant passed through SubstituteAC_E,
            ' where EV and PV use a literal.
            rowlabel = SubstituteAC_E(Constants_Renamed.strAC_E(options.dataType))
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            Calc.PrintAC(options.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintAC(options.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.AC_E)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If
        If options.AC_L Then
            rowlabel = SubstituteAC_L(Constants_Renamed.strAC_L(options.dataType))
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            Calc.PrintAC(options.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintAC(options.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.AC_L)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If

        If options.PSP Then
            rowlabel = "PSP"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            ' The PSP, ESP, P, NPV and SP print calls take no data type. They receive the same
            ' period arguments in every report this class builds, whatever that report's data
            ' type.
            Calc.PrintPSP(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.PSP)
            CurrentRow = CurrentRow + 1
        End If
        If options.ESP_E Then
            rowlabel = SubstituteESP_E("ESP")
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            Calc.PrintESP(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintESP(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.ESP_E)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If
        If options.ESP_L Then
            rowlabel = SubstituteESP_L("ESP(L)")
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            Calc.PrintESP(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintESP(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.ESP_L)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If


        ' The P and NPV blocks call AddPreStatusRangeToChart without a colour argument, so they
        ' pass no LineColours value.
        If options.P_E Then
            rowlabel = "P"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            Calc.PrintP(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintP(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If
        If options.P_L Then
            rowlabel = "P(L)"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            Calc.PrintP(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintP(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If

        ' The NPV label is built from the base string "P" through SubstituteNPV_E. The discount
        ' rate is read from the global report options and passed to both halves of the split.
        If options.NPV_E Then
            rowlabel = SubstituteNPV_E("P")
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            Calc.PrintNPV(True, StartPeriod, Calc.statusPeriod, GlobalReportOpts.DiscountRate, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintNPV(True, Calc.statusPeriod, EndPeriod, GlobalReportOpts.DiscountRate, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If
        If options.NPV_L Then
            rowlabel = SubstituteNPV_L("P(L)")
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            DestSheet.Cells(CurrentRow + 1, 1).Value = rowlabel & " (Estimated)"
            Calc.PrintNPV(False, StartPeriod, Calc.statusPeriod, GlobalReportOpts.DiscountRate, DestSheet.Cells(CurrentRow, 2))
            Calc.PrintNPV(False, Calc.statusPeriod, EndPeriod, GlobalReportOpts.DiscountRate, DestSheet.Cells(CurrentRow + 1, statusoffset + 2))
            thisSeries = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, endoffset + 1, rowlabel, thisSeries)
            CurrentRow = CurrentRow + 2
        End If

        If options.BAC Then
            rowlabel = "BAC"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            Calc.PrintBAC(options.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.BAC)
            CurrentRow = CurrentRow + 1
        End If
        If options.BAC2 Then
            rowlabel = "BAC2"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            Calc.PrintBAC2(options.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.Random)
            CurrentRow = CurrentRow + 1
        End If
        If options.EAC Then
            rowlabel = "EAC"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            Calc.PrintEAC(options.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.EAC)
            CurrentRow = CurrentRow + 1
        End If
        If options.SP Then
            rowlabel = "SP"
            DestSheet.Cells(CurrentRow, 1).Value = rowlabel
            Calc.PrintSP(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(DataStartCol, CurrentRow, 2, endoffset + 1, rowlabel, LineColours.SP)
            CurrentRow = CurrentRow + 1
        End If

        ' Runs once, after all rows are placed. The axis caption is "Period", and the value
        ' caption comes from the data type and its scaling in Calc. The progress bar then reaches
        ' 5, the maximum set in Setup, before the window is closed.
        finishGraph("Period", Constants_Renamed.strlDataType(options.dataType, Calc.GetScaling(options.dataType), Calc))
        progressForm.ProgressBar1.Value = 5
        ProgressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub
    Public Overrides Sub Setup()
        ' StartPeriod and EndPeriod are set before CreateDates receives them. Every sheet and
        ' chart step here runs before Finish writes any row.
        progressForm = ProgressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        progressForm.ProgressBar1.Maximum = 5
        ' These two bounds apply to every split Print call in Finish. The single-row series read
        ' Calc.lastperiod directly, which matches EndPeriod because of the copy made here.
        StartPeriod = -1
        EndPeriod = Calc.lastperiod
        progressForm.Show()
        CreateWorkSheets()
        ' The two literal 2 arguments equal daterow and DataStartCol.
        CreateDates(2, 2, StartPeriod, EndPeriod)
        setupGraph()
        setupOffsets()
        ' First of five progress steps. Finish sets the bar straight to 5.
        progressForm.ProgressBar1.Value = 1
    End Sub
    ''' <summary>
    ''' The base is created as a line chart. AppendDataTypeSuffix runs after ReportName and
    ''' DestGraphName are assigned, and is passed this report's data type.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal reportCalc As Calculation, ByVal destBook As Excel.Workbook, ByVal reportOptions As CumulativeSCurveItems)
        MyBase.New(GlobalOptions, reportCalc, destBook, GraphType.Line)
        options = reportOptions
        ReportName = "Cumulative S-Curve"
        DestGraphName = "CumS"
        AppendDataTypeSuffix(reportOptions.dataType)
    End Sub
End Class

''' <summary>
''' Flag set for one data type of the S-curve. Each Boolean selects one series that
''' CumulativeSCurve.Finish can draw. Fields without an initialiser also start False, the Boolean
''' default.
''' </summary>
Friend Class CumulativeSCurveItems
    Inherits ReportOptionsBase

    ''' <summary>
    ''' Set once by the constructor. Finish passes it to the data-type-aware print calls and to the
    ''' axis caption.
    ''' </summary>
    Public dataType As valueType
    Public EV_E As Boolean = False
    Public EV_L As Boolean = False
    Public EV2_E As Boolean
    Public EV2_L As Boolean
    Public PV As Boolean = False
    Public PV2 As Boolean
    Public AC_Percent_BAC_E As Boolean = False
    Public AC_Percent_BAC_L As Boolean = False
    Public AC_E As Boolean = False
    Public AC_L As Boolean = False
    Public PSP As Boolean = False
    Public ESP_E As Boolean = False
    Public ESP_L As Boolean = False
    Public P_E As Boolean
    Public P_L As Boolean
    Public NPV_E As Boolean
    Public NPV_L As Boolean
    Public BAC As Boolean = False
    Public BAC2 As Boolean
    Public EAC As Boolean = False
    Public SP As Boolean = False

    ''' <summary>
    ''' True if any of the 21 flags is on; dataType plays no part. Uses non-short-circuit Or, which
    ''' on Booleans is a plain logical OR.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        Return (EV_E Or EV_L Or EV2_E Or EV2_L Or PV Or PV2 Or _
                    AC_Percent_BAC_E Or AC_Percent_BAC_L Or AC_E Or AC_L Or PSP Or _
                    ESP_E Or ESP_L Or _
                    P_E Or P_L Or NPV_E Or NPV_L Or _
                    BAC Or BAC2 Or EAC Or SP)
    End Function
    ''' <summary>
    ''' No flags are tidied or cleared for this set.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()

    End Sub

    ''' <summary>
    ''' There is no explicit base call, so Visual Basic runs the parameterless ReportOptionsBase
    ''' constructor implicitly.
    ''' </summary>
    Public Sub New(ByVal reportDataType As valueType)
        dataType = reportDataType
    End Sub

End Class
