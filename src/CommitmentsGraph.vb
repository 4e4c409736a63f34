' Produces a line chart of cost commitment measures across the project's periods.
' CommitmentsGraphItems records which of ACOM, PCOM, SCOM and SCOM(L) were requested, and
' CommitmentsGraphOptions wraps one such set for cost, dropping it when nothing was chosen.
' CommitmentsGraph.initialise creates a graph only when that cost set survives. Setup creates the
' task group, worksheets, dates and chart, and addtask feeds each task into the group. Finish then
' writes one or two rows per chosen measure and plots them split at the status period.
Imports Microsoft.Office.Interop.Excel
Imports Excel = Microsoft.Office.Interop.Excel
''' <summary>
''' Represents the options requested for the Commitments Graph
''' Based on ReportOptionsBase
''' </summary>
Friend Class CommitmentsGraphItems
    Inherits ReportOptionsBase

    Public dataType As valueType
    Public ACOM As Boolean = False
    Public PCOM As Boolean = False
    Public SCOM_E As Boolean = False
    Public SCOM_L As Boolean = False

    Public Overrides Function OptionsExist() As Boolean
        ' True when at least one measure was ticked; the wrapper's FinaliseOptions uses this to
        ' discard an empty set.
        Return (ACOM Or PCOM Or SCOM_E Or SCOM_L)
    End Function

    Public Overrides Sub FinaliseOptions()

    End Sub

    Public Sub New(ByVal DataType As valueType)
        Me.dataType = DataType
    End Sub
End Class

''' <summary>
''' Report Options for the commitments graph
''' </summary>
Friend Class CommitmentsGraphOptions
    Inherits ReportOptionsBase

    Protected myCostOptions As CommitmentsGraphItems
    ''' <summary>
    ''' Only cost is supported; asking for any other data type throws.
    ''' </summary>
    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As CommitmentsGraphItems
        Get
            If dataType = valueType.typeCost Then
                Return myCostOptions
            Else
                Throw New ApplicationException("Invalid data type in CumulativeSCurveOptions.ReportOptions")
            End If
        End Get
    End Property

    Public Overrides Function OptionsExist() As Boolean
        Return myCostOptions IsNot Nothing
    End Function

    ''' <summary>
    ''' After this call an empty option set becomes Nothing, so OptionsExist reports False and
    ''' initialise builds no graph.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        If Not myCostOptions.OptionsExist Then myCostOptions = Nothing
    End Sub

    Public Sub New()
        myCostOptions = New CommitmentsGraphItems(valueType.typeCost)

    End Sub

End Class

Friend Class CommitmentsGraph
    Inherits GraphBase

    ''' <summary>
    ''' Row 2 and column 2 match the CreateDates call in Setup, and data rows begin under the dates
    ''' at row 3.
    ''' </summary>
    Private Const HeadingRow As Integer = 1
    Private Const daterow As Integer = 2
    Private Const DataStartRow As Integer = 3
    Private Const HeadingCol As Integer = 1
    Private Const DataStartCol As Integer = 2
    Protected taskGroup As Grouping
    Private options As CommitmentsGraphItems
    Private progressForm As frmProgress

    ''' <summary>
    ''' Initialise CommitmentsGraph
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal GraphOptions As CommitmentsGraphOptions, ByVal book As Workbook, ByVal calc As Calculation, ByVal reports As System.Collections.Generic.List(Of ReportBase), ByVal TaskGraphs As List(Of ReportBase))
        Dim Cost As CommitmentsGraph

        If GraphOptions Is Nothing Then Exit Sub

        ' The same graph object is added to both reports and TaskGraphs.
        If GraphOptions.ReportOptions(valueType.typeCost) IsNot Nothing Then
            Cost = New CommitmentsGraph(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeCost))
            reports.Add(Cost)
            TaskGraphs.Add(Cost)
        End If
    End Sub

    ''' <summary>
    ''' Add a task to the graphs
    ''' </summary>
    Public Overrides Sub addtask(ByVal currenttask As PeriodDataBase)
        ' taskGroup is created in Setup, so Setup must run before any task is added or Finish is
        ' called.
        MyBase.addtask(currenttask)
        Me.taskGroup.addtask(currenttask)
    End Sub

    ''' <summary>
    ''' Finish and complete created graphs
    ''' </summary>
    Public Overrides Sub Finish()
        Dim line As Excel.Series
        Dim d As String
        ' Runs before any of the Print calls below read the group.
        Me.taskGroup.prepareForUse()
        Me.CurrentRow = DataStartRow


        ' ACOM takes one row and covers only StartPeriod to the status period, so it has no
        ' post-status half.
        If options.ACOM Then
            d = "ACOM"
            Me.DestSheet.Cells(Me.CurrentRow, HeadingCol).Value = (d)
            Me.taskGroup.PrintACOM(options.dataType, Me.StartPeriod, Me.Calc.statusPeriod, Me.DestSheet.Cells(Me.CurrentRow, DataStartCol))

            line = Me.AddPreStatusRangeToChart(DataStartCol, Me.CurrentRow, DataStartCol, Me.endoffset + 1, d, LineColours.AC_E)
            Me.CurrentRow = Me.CurrentRow + 1
        End If

        ' PCOM uses two rows. The first holds StartPeriod up to statusPeriod from column 2, and
        ' the second holds statusPeriod to EndPeriod starting at statusoffset+2. Both rows are
        ' plotted as one series through the line returned by the pre-status call.
        If options.PCOM Then
            d = "PCOM"
            Me.DestSheet.Cells(Me.CurrentRow, HeadingCol).Value = (d)
            Me.taskGroup.PrintPCOM(options.dataType, Me.StartPeriod, Me.Calc.statusPeriod, Me.DestSheet.Cells(Me.CurrentRow, DataStartCol))
            Me.taskGroup.PrintPCOM(options.dataType, Me.Calc.statusPeriod, Me.EndPeriod, Me.DestSheet.Cells(Me.CurrentRow + 1, Me.statusoffset + DataStartCol))

            line = Me.AddPreStatusRangeToChart(DataStartCol, Me.CurrentRow, DataStartCol, Me.endoffset + 1, d, LineColours.PV)
            Me.AddPostStatusRangeToChart(DataStartCol, Me.CurrentRow + 1, DataStartCol, Me.endoffset + 1, d, line)
            Me.CurrentRow = Me.CurrentRow + 2
        End If

        ' SCOM passes True here and SCOM(L) passes False below; in each pair the second row,
        ' labelled Estimated, holds the post-status values.
        If options.SCOM_E Then
            d = "SCOM"
            Me.DestSheet.Cells(Me.CurrentRow, HeadingCol).Value = (d)
            Me.DestSheet.Cells(Me.CurrentRow + 1, HeadingCol).Value = (d & " (Estimated)")

            Me.taskGroup.PrintSCOM(options.dataType, True, Me.StartPeriod, Me.Calc.statusPeriod, Me.DestSheet.Cells(Me.CurrentRow, DataStartCol))
            Me.taskGroup.PrintSCOM(options.dataType, True, Me.Calc.statusPeriod, Me.EndPeriod, Me.DestSheet.Cells(Me.CurrentRow + 1, Me.statusoffset + DataStartCol))

            line = Me.AddPreStatusRangeToChart(DataStartCol, Me.CurrentRow, DataStartCol, Me.endoffset + 1, d, LineColours.EV_E)
            Me.AddPostStatusRangeToChart(DataStartCol, Me.CurrentRow + 1, DataStartCol, Me.endoffset + 1, d, line)
            Me.CurrentRow = Me.CurrentRow + 2
        End If

        If options.SCOM_L Then
            d = "SCOM(L)"
            Me.DestSheet.Cells(Me.CurrentRow, HeadingCol).Value = (d)
            Me.DestSheet.Cells(Me.CurrentRow + 1, HeadingCol).Value = (d & " (Estimated)")

            Me.taskGroup.PrintSCOM(options.dataType, False, Me.StartPeriod, Me.Calc.statusPeriod, Me.DestSheet.Cells(Me.CurrentRow, DataStartCol))
            Me.taskGroup.PrintSCOM(options.dataType, False, Me.Calc.statusPeriod, Me.EndPeriod, Me.DestSheet.Cells(Me.CurrentRow + 1, Me.statusoffset + DataStartCol))

            line = Me.AddPreStatusRangeToChart(DataStartCol, Me.CurrentRow, DataStartCol, Me.endoffset + 1, d, LineColours.EV_L)
            Me.AddPostStatusRangeToChart(DataStartCol, Me.CurrentRow + 1, DataStartCol, Me.endoffset + 1, d, line)
            Me.CurrentRow = Me.CurrentRow + 2
        End If

        Me.finishGraph("Period", strlDataType(options.dataType, Me.Calc.GetScaling(options.dataType), Me.Calc))

        ' 5 is the maximum set in Setup, so the bar shows complete before the window closes.
        progressForm.ProgressBar1.Value = 5
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

    Public Overrides Sub Setup()
        ' A single Grouping built with an empty field stack and CAfieldType.None collects every
        ' task passed to addtask.
        Me.taskGroup = New Grouping(New Stack(Of CAfieldType), CAfieldType.None, "", 0, Nothing, Me.Calc.datafile, Me.Calc)

        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(Reportname)
        progressForm.ProgressBar1.Maximum = 5

        StartPeriod = -1
        ' Unlike the combined histogram, this span ends at lastperiod, not lastperiod+1.
        endPeriod = Calc.lastperiod

        progressForm.Show()

        Me.CreateWorkSheets()
        Me.CreateDates(2, 2, Me.StartPeriod, Me.EndPeriod)
        setupGraph()
        Me.setupOffsets()

        ' Progress shows 1 of 5 once the sheets, dates and chart exist; Finish sets it to 5.
        progressForm.ProgressBar1.Value = 1

    End Sub

    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As Calculation, ByVal destBook As Workbook, ByVal reportOptions As CommitmentsGraphItems)
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Line)

        options = reportOptions
        Me.reportname = "Commitments Graph"
        DestGraphName = "Commitments"
        AppendDataTypeSuffix(reportOptions.dataType)
    End Sub

End Class
