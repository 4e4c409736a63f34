''' <summary>
''' Builds a line graph that compares planned value (PV) with escalated planned value across
''' periods, with one report instance for each value type that has options. initialise creates the
''' instances and adds each one to both report lists. The report must then be driven in order: setup
''' creates the grouping, worksheets, date row and chart; addtask feeds each task to the base class
''' and to the grouping; Finish writes the PV and Escalated PV rows and closes the progress form
''' that setup opened.
''' </summary>
Friend Class EscalationSCurve
    Inherits GraphBase
    '       *** Items on the destination worksheet ***
    Private Const HeadingRow As Integer = 1
    ''' <summary>
    ''' Row 2 holds the period dates that CreateDates writes in setup. Series rows start at row 3,
    ''' values start at column 2, and column 1 holds each row's label.
    ''' </summary>
    Private Const daterow As Integer = 2
    Private Const DataStartRow As Integer = 3
    Private Const HeadingCol As Integer = 1
    Private Const DataStartCol As Integer = 2
    ''' <summary>
    ''' escaltion curve and valuetype
    ''' </summary>
    ''' <remarks></remarks>
    Private options As EscalationSCurveItems
    ''' <summary>
    ''' Opened in setup with a maximum of 5 and a value of 1. Finish sets it to 5 and closes it.
    ''' </summary>
    Private progressForm As frmProgress
    ''' <summary>
    ''' stores the tasks.
    ''' </summary>
    ''' <remarks></remarks>
    Protected taskGroup As Grouping


    ''' <summary>
    ''' creates an instance of the report if it is needed. one per valueType
    ''' </summary>
    ''' <param name="GlobalOptions"></param>
    ''' <param name="GraphOptions"></param>
    ''' <param name="book"></param>
    ''' <param name="calc"></param>
    ''' <param name="reports"></param>
    ''' <param name="TaskGraphs"></param>
    ''' <remarks></remarks>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, _
                                 ByVal GraphOptions As EscalationSCurveOptions, _
                                 ByVal book As Microsoft.Office.Interop.Excel.Workbook, _
                                 ByVal calc As Calculation, _
                                 ByVal reports As Generic.List(Of ReportBase), _
                                 ByVal TaskGraphs As Generic.List(Of ReportBase))
        ' Each non-Nothing entry from the indexer becomes its own report, so up to three instances
        ' are made: cost, work and quantity. Entries that FinaliseOptions has set to Nothing
        ' produce no report.
        If GraphOptions Is Nothing Then Exit Sub
        Dim escalation As EscalationSCurve
        If GraphOptions.ReportOptions(valueType.typeCost) IsNot Nothing Then
            escalation = New EscalationSCurve(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeCost))
            reports.Add(escalation)
            TaskGraphs.Add(escalation)
        End If
        If GraphOptions.ReportOptions(valueType.typeWork) IsNot Nothing Then

            escalation = New EscalationSCurve(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeWork))
            reports.Add(escalation)
            TaskGraphs.Add(escalation)
        End If
        If GraphOptions.ReportOptions(valueType.typeQty) IsNot Nothing Then

            escalation = New EscalationSCurve(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeQty))
            reports.Add(escalation)
            TaskGraphs.Add(escalation)
        End If
    End Sub
    ''' <summary>
    ''' add task to report
    ''' </summary>
    ''' <param name="currenttask"></param>
    ''' <remarks></remarks>
    Public Overrides Sub addtask(ByVal currenttask As PeriodDataBase)
        ' Depends on setup having created taskGroup. The base class sees the task before the
        ' grouping accumulates it.
        Call MyBase.addtask(currenttask)

        taskGroup.addtask(currenttask)
    End Sub
    ''' <summary>
    ''' dump data on spreadsheet ready for graphing
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Finish()
        Dim name As String
        'loop up cumulative data to this endperiod
        taskGroup.prepareForUse()
        ' With DataStartRow = 3, the PV series lands in row 3 and the escalated series in row 4.
        CurrentRow = DataStartRow

        name = "PV"
        DestSheet.Cells(CurrentRow, 1).value = name
        ' Writes this value type's planned values from StartPeriod to the last period, starting at
        ' column 2. The next call registers that row as a chart series under the same name as its
        ' label.
        taskGroup.printPV(options.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
        Call AddRangeToChart(DataStartCol, _
                             CurrentRow, _
                             2, endoffset + 1, _
                             name, _
                             LineColours.PV)
        CurrentRow += 1

        name = "Escalated PV"
        DestSheet.Cells(CurrentRow, 1).value = name
        taskGroup.PrintEscalatedPV(options.dataType, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))

        Call AddRangeToChart(DataStartCol, _
                             CurrentRow, _
                             2, endoffset + 1, _
                             name, _
                             LineColours.EV_E)
        CurrentRow += 1
        'now finish the graph off
        Call finishGraph("Period", Constants_Renamed.strlDataType(options.dataType, _
                                               Calc.GetScaling(options.dataType), _
                                               Calc))
        progressForm.ProgressBar1.Value = 5
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)

    End Sub

    ''' <summary>
    ''' setup the report
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub setup()
        Dim catfield As Stack(Of CAfieldType)

        catfield = New Stack(Of CAfieldType)
        catfield.Push(CAfieldType.CA)

        ' Groups only on the CA field, whereas the finish and float graphs group on the
        ' calculation's reporting field.
        taskGroup = New Grouping(catfield, CAfieldType.None, "", 0, Nothing, Calc.datafile, Calc)
        'display form
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        progressForm.ProgressBar1.Maximum = 5

        ' The range starts at period -1, not 0. Worksheets must exist before the dates, graph and
        ' offsets are set up.
        StartPeriod = -1
        EndPeriod = Calc.lastperiod
        progressForm.Show()
        Call CreateWorkSheets()
        Call CreateDates(daterow, DataStartCol, StartPeriod, EndPeriod)
        Call setupGraph()
        Call setupOffsets()
        ' update progress bar
        progressForm.ProgressBar1.Value = 1
    End Sub

    ''' <summary>
    ''' constructor
    ''' </summary>
    ''' <param name="GlobalOptions"></param>
    ''' <param name="calc"></param>
    ''' <param name="destBook"></param>
    ''' <param name="reportOptions"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, _
                   ByVal calc As Calculation, _
                   ByVal destBook As Microsoft.Office.Interop.Excel.Workbook, _
                   ByVal reportOptions As EscalationSCurveItems)
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Line)
        options = reportOptions
        ReportName = "Escalation S-Curve"
        DestGraphName = "EscalationS"
        ' Called after both names are assigned, passing this instance's own value type.
        Call AppendDataTypeSuffix(reportOptions.dataType)
    End Sub


End Class
