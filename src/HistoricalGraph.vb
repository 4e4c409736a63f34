' Produces one historical line graph per selected value type, charting BAC, EAC and SP period by
' period. initialise creates one HistoricalGraph for each option set left after FinaliseOptions.
' Setup must run before Finish, as it opens the progress window and builds the sheet, dates, chart
' and offsets. Finish then fills these row by row from row 3.
Imports Microsoft.Office.Interop

Class HistoricalGraph
    Inherits GraphBase
    Const HeadingRow As Integer = 1
    Const daterow As Integer = 2
    Const DataStartRow As Integer = 3
    Const HeadingCol As Integer = 1
    Const DataStartCol As Integer = 2
    ''' <summary>
    ''' Flags for this graph's single value type.
    ''' </summary>
    Dim options As HistoricalGraphItems
    Dim progressForm As frmProgress
    ''' <summary>
    ''' Order is cost, work, quantity; a Nothing options object or a dropped set produces no graph
    ''' for that type.
    ''' </summary>
    Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal GraphOptions As HistoricalGraphOptions, ByVal book As Excel.Workbook, ByVal calc As Calculation, ByVal reports As List(Of ReportBase))
        Dim hg As HistoricalGraph

        If GraphOptions Is Nothing Then
            Exit Sub
        End If

        If GraphOptions(valueType.typeCost) IsNot Nothing Then
            hg = New HistoricalGraph(GlobalOptions, calc, book, GraphOptions(valueType.typeCost))
            reports.Add(hg)
        End If

        If GraphOptions(valueType.typeWork) IsNot Nothing Then
            hg = New HistoricalGraph(GlobalOptions, calc, book, GraphOptions(valueType.typeWork))
            reports.Add(hg)
        End If

        If GraphOptions(valueType.typeQty) IsNot Nothing Then
            hg = New HistoricalGraph(GlobalOptions, calc, book, GraphOptions(valueType.typeQty))
            reports.Add(hg)
        End If
    End Sub

    ''' <summary>
    ''' Each selected series gets the next row. Rows cover StartPeriod to Calc.lastperiod, and the
    ''' charted span reaches endoffset + 1, one column further than the histogram's.
    ''' </summary>
    Public Overrides Sub Finish()
        CurrentRow = 3
        Dim reportitemname As String

        If options.BAC Then
            reportitemname = "BAC"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = reportitemname
            Calc.PrintBAC(options.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset + 1, reportitemname, LineColours.BAC)
            CurrentRow = CurrentRow + 1
        End If

        If options.EAC Then
            reportitemname = "EAC"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = reportitemname
            Calc.PrintEAC(options.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset + 1, reportitemname, LineColours.EAC)
            CurrentRow = CurrentRow + 1
        End If

        If options.SP Then
            reportitemname = "SP"
            CType(DestSheet.Cells(CurrentRow, 1), Excel.Range).Value = reportitemname
            ' SP takes no value type, so this row is the same for cost, work and quantity.
            Calc.PrintSP(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            AddRangeToChart(2, CurrentRow, 2, endoffset + 1, reportitemname, LineColours.SP)
            CurrentRow = CurrentRow + 1
        End If

        finishGraph("Period", Constants_Renamed.strlDataType(options.dataType, Calc.GetScaling(options.dataType), Calc))
        ' Fills the bar to the maximum of 5 set in Setup before the window is closed.
        progressForm.ProgressBar1.Value = 5

        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub
    Public Overrides Sub Setup()
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        progressForm.ProgressBar1.Maximum = 5

        ' Range 0 to Calc.lastperiod: with lastperiod 10 that is 11 periods, unlike the
        ' histogram's -1 to lastperiod + 1.
        StartPeriod = 0
        EndPeriod = Calc.lastperiod
        progressForm.Show()
        CreateWorkSheets()
        CreateDates(2, 2, StartPeriod, EndPeriod)
        setupGraph()
        setupOffsets()
        progressForm.ProgressBar1.Value = 1
    End Sub

    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As Calculation, ByVal destBook As Excel.Workbook, ByVal reportOptions As HistoricalGraphItems)
        ' Line chart throughout; nothing in this class changes the type.
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Line)
        options = reportOptions
        ReportName = "Historical Graph"
        DestGraphName = "Hist"
        AppendDataTypeSuffix(reportOptions.dataType)
    End Sub

End Class
