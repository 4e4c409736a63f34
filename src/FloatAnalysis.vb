''' <summary>
''' Draws a column graph of task counts by float category for each CA that is picked in the global
''' float options, optionally followed by the same categories for the whole project. Setup groups
''' tasks on the calculation's reporting field over periods 0 to the last period. addtask feeds the
''' base class and the grouping. Finish indexes the grouping's children by field value, then sends
''' each selected CA, and then the root grouping, through AddTaskToGraph. AddTaskToGraph writes one
''' row and chart series per enabled category.
''' </summary>
Friend Class FloatAnalysis
    Inherits GraphBase
    '       *** Items on the destination worksheet ***
    Private Const HeadingRow As Integer = 1
    Private Const daterow As Integer = 2
    Private Const DataStartRow As Integer = 3
    Private Const HeadingCol As Integer = 1
    Private Const DataStartCol As Integer = 2
    '       ***** Variables for the arguments
    Private options As FloatAnalysisOptions
    Protected taskGroup As Grouping
    ''' <summary>
    ''' Sized in Setup to the number of selected CAs; Finish marks it completed and closes it.
    ''' </summary>
    Private progressForm As ProgressMeter
    '##########################################################################

    '   following routine initialises global variables
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, _
                             ByVal GraphOptions As FloatAnalysisOptions, _
                             ByVal book As Microsoft.Office.Interop.Excel.Workbook, _
                             ByVal calc As Calculation, _
                             ByVal reports As Generic.List(Of ReportBase), _
                             ByVal TaskGraphs As Generic.List(Of ReportBase))

        Dim report As FloatAnalysis
        ' One report is built whenever the options are not Nothing; the report's own options are
        ' then taken from GlobalOptions.
        If GraphOptions Is Nothing Then Exit Sub


        report = New FloatAnalysis(GlobalOptions, calc, book)
        reports.Add(report)
        TaskGraphs.Add(report)

    End Sub

    ''' <summary>
    '''   print out the analysis data into the workshet
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Finish()
        'loop round and dump values for each CA Don't need to graph first column
        Dim currentCA As String
        Dim currentTask As Grouping


        ' build the dictionary of CAs
        Dim taskDict As New Generic.Dictionary(Of String, Grouping)
        For Each currentTask In taskGroup.children.Values
            ' Dictionary.Add throws ArgumentException if two children report the same field value.
            taskDict.Add(currentTask.getFieldValue(Calc.getReprotField), currentTask)

        Next

        CurrentRow = DataStartRow
        ' Rows follow CAList order. Every call to AddTaskToGraph advances the shared CurrentRow,
        ' so the order of calls fixes the row layout.
        For Each currentCA In options.CAList
            ' A CA missing from the grouping shows a message and is skipped.
            If Not taskDict.ContainsKey(currentCA) Then MsgBox("Fail on " + currentCA) : Continue For
            currentTask = taskDict(currentCA)
            Call AddTaskToGraph(currentTask)

        Next
        ' The root grouping holds every task added, so these rows give project totals below all
        ' the CA rows.
        If options.projectTotalCurves Then
            Call AddTaskToGraph(taskGroup)
        End If

        '       finish off the spreadsheet
        Call finishGraph("Period", "Number Of Tasks")
        progressForm.Completed()
        progressForm.Close()
    End Sub
    ''' <summary>
    ''' Writes up to five rows for one grouping in a fixed order: critical, non-critical, near
    ''' critical, non-near critical, then all tasks. Example: CAList {"A"} with Critical and CATotal
    ''' set and project totals on gives A's rows in 3 and 4 and the project rows in 5 and 6.
    ''' </summary>
    Private Sub AddTaskToGraph(ByVal currenttask As Grouping)
        If options.Critical Then
            DestSheet.Cells(CurrentRow, 1).value = currenttask.task_Renamed & " Critical Tasks"
            ' Counts run from StartPeriod to the last period and start at column 2, matching the
            ' date row.
            Call currenttask.printCriticalTasks(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))
            ' tell the chart about the new data range
            Call AddRangeToChart(2, CurrentRow, _
                                 2, endoffset + 1, _
                                 currenttask.task_Renamed & " Critical Tasks", _
                                 LineColours.Random)
            CurrentRow = CurrentRow + 1
        End If

        If options.NonCritical Then
            DestSheet.Cells(CurrentRow, 1).value = currenttask.task_Renamed & " Non-Critical Tasks"
            Call currenttask.printNonCriticalTasks(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))

            Call AddRangeToChart(2, CurrentRow, _
                                 2, endoffset + 1, _
                                 currenttask.task_Renamed & " Non-Critical Tasks", _
                                 LineColours.Random)
            CurrentRow = CurrentRow + 1
        End If

        If options.NearCritical Then
            DestSheet.Cells(CurrentRow, 1).value = currenttask.task_Renamed & " Near Critical Tasks"
            Call currenttask.printNearCriticalTasks(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))

            Call AddRangeToChart(2, CurrentRow, _
                                 2, endoffset + 1, _
                                 currenttask.task_Renamed & " Near Critical Tasks", _
                                 LineColours.Random)
            CurrentRow = CurrentRow + 1
        End If

        If options.NonNearCritical Then
            DestSheet.Cells(CurrentRow, 1).value = currenttask.task_Renamed & " Non-Near Critical Tasks"
            Call currenttask.PrintNonNearCriticalTasks(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))

            Call AddRangeToChart(2, CurrentRow, _
                                 2, endoffset + 1, _
                                 currenttask.task_Renamed & " Non-Near Critical Tasks", _
                                 LineColours.Random)
            CurrentRow = CurrentRow + 1
        End If

        If options.CATotal Then
            DestSheet.Cells(CurrentRow, 1).value = currenttask.task_Renamed & " All Tasks"
            Call currenttask.printTotalTasks(StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))

            Call AddRangeToChart(2, CurrentRow, _
                                 2, endoffset + 1, _
                                 currenttask.task_Renamed & " All Tasks", _
                                 LineColours.Random)
            CurrentRow = CurrentRow + 1
        End If

    End Sub

    '##########################################################################
    Public Overrides Sub Setup()
        Dim catfield As Stack(Of CAfieldType)
        'create the progrewss bar

        catfield = New Stack(Of CAfieldType)
        ' Groups on the calculation's reporting field, so the CA names in the options are matched
        ' against that field's values.
        catfield.Push(Calc.getReprotField)   ' the grouping
        progressForm = ProgressManager.GetSharedInstance.CreateProgressMeter(ReportName)
        progressForm.SetMax(options.CAList.Count)

        taskGroup = New Grouping(catfield, CAfieldType.None, "", 0, Nothing, Calc.datafile, Calc)
        StartPeriod = 0
        ' Unlike the finish analysis, the range always runs to the last period.
        EndPeriod = Calc.lastperiod

        '###########################################################
        '   create the worksheets
        '###########################################################
        CreateWorkSheets()

        CreateDates(daterow, DataStartCol, StartPeriod, _
                    EndPeriod)
        ' Values are whole task counts, so integer scaling is set before setupGraph runs.
        ForceIntegerScale = True
        setupGraph()
        setupOffsets()

    End Sub
    Public Overrides Sub addtask(ByVal currenttask As PeriodDataBase)
        Call MyBase.addtask(currenttask)

        ' Setup must have run first, because taskGroup is created there.
        taskGroup.addtask(currenttask)
    End Sub
    ''' <summary>
    ''' constructor
    ''' </summary>
    ''' <param name="calc">calculation engine</param>
    ''' <param name="destBook">the report workbook</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, _
                   ByVal calc As Calculation, _
                   ByVal destBook As Microsoft.Office.Interop.Excel.Workbook)
        ' Uses the column graph type, whereas the finish and escalation graphs use lines.
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Column)
        options = GlobalOptions.FloatAnalysisOpts
        ZeroTasks = True
        ReportName = "Float Analysis"
        DestGraphName = "Float"
        Call AppendDataTypeSuffix(valueType.typeAll)
    End Sub

End Class
