' Builds an Excel column chart of how many tasks fall in each period, with rows for the chosen CA
' values and optionally for the whole project. The shared initialise creates the graph only when
' GraphOptions is set, and adds it to both lists. Setup must run first: it creates the progress
' meter, the task Grouping, the worksheet, the date row and the chart. Each addtask call then
' passes a task both to the base class and to that Grouping. Finish writes one sheet row and chart
' series per enabled category for every listed CA, then closes the progress meter.
Option Strict On

Imports Microsoft.Office.Interop.Excel
Friend Class TaskDensityGraph
    Inherits GraphBase

    ''' <summary>
    ''' Sheet layout: row 1 holds headings, row 2 the period dates, and data rows start at row 3.
    ''' Column 1 holds each row's label, and data starts in column 2.
    ''' </summary>
    Const HeadingRow As Integer = 1
    Const daterow As Integer = 2
    Const DataStartRow As Integer = 3

    Const HeadingCol As Integer = 1
    Const DataStartCol As Integer = 2

    Dim options As FloatAnalysisOptions

    'This holds the task summary data
    Protected taskGroup As Grouping
    Dim progressForm As ProgressMeter
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal GraphOptions As FloatAnalysisOptions, ByVal book As Microsoft.Office.Interop.Excel.Workbook, ByVal calc As Calculation, ByVal reports As System.Collections.Generic.List(Of ReportBase), ByVal taskgraphs As System.Collections.Generic.List(Of ReportBase))
        If GraphOptions Is Nothing Then Exit Sub

        Dim result As New TaskDensityGraph(GlobalOptions, calc, book)
        reports.Add(result)
    
        taskgraphs.Add(result)

    End Sub

    Public Overrides Sub Finish()
        ' need to create a dictionary to easily retieve data for the selected CA's

        Dim currenttask As Grouping
        ' Children are looked up by their report-field value; Add throws if two children share the
        ' same value.
        Dim taskdictionary As New Generic.Dictionary(Of String, Grouping)
        For Each currenttask In taskGroup.children.Values
            taskdictionary.Add(currenttask.GetFieldValue(Calc.getReprotField), _
                            currenttask)
        Next

        CurrentRow = DataStartRow
        For Each CAtext As String In options.CAList
            ' A CA value with no matching task group only raises a message box. CurrentRow
            ' advances only when a row is written, so the rows stay contiguous.
            If Not taskdictionary.ContainsKey(CAtext) Then
                MsgBox("Fail on " + CAtext)
                Continue For
            End If
            currenttask = taskdictionary(CAtext)
            AddTaskToGraph(currenttask)
        Next
        ' The project total uses the root grouping, which receives every task passed to addtask.
        If options.projectTotalCurves Then
            AddTaskToGraph(taskGroup)
        End If
        finishGraph("Period", "Number Of Tasks")
        progressForm.Completed()
        progressForm.Close()

    End Sub

    ''' <summary>
    ''' Writes one row per enabled category in a fixed order: critical, non-critical, near critical,
    ''' non-near critical, then all. For example, with Critical and CATotal on and two CAs, the
    ''' first CA fills rows 3 and 4 and the second fills rows 5 and 6.
    ''' </summary>
    Private Sub AddTaskToGraph(ByVal currenttask As Grouping)
        If options.Critical Then
            CType(DestSheet.Cells(CurrentRow, HeadingCol), Range).Value = currenttask.task_Renamed & " Critical Tasks"
            currenttask.PrintCriticalTaskDensity(StartPeriod, Calc.lastperiod, CType(DestSheet.Cells(CurrentRow, DataStartCol), Range))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, currenttask.task_Renamed & " Critical Tasks", LineColours.Random)
            CurrentRow += 1
        End If

        If options.NonCritical Then
            CType(DestSheet.Cells(CurrentRow, HeadingCol), Range).Value = currenttask.task_Renamed & " Non-Critical Tasks"
            currenttask.PrintNonCriticalTaskDensity(StartPeriod, Calc.lastperiod, CType(DestSheet.Cells(CurrentRow, DataStartCol), Range))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, currenttask.task_Renamed & " Non-Critical Tasks", LineColours.Random)
            CurrentRow += 1
        End If

        If options.NearCritical Then
            CType(DestSheet.Cells(CurrentRow, HeadingCol), Range).Value = currenttask.task_Renamed & " Near Critical Tasks"
            currenttask.PrintNearCriticalTaskDensity(StartPeriod, Calc.lastperiod, CType(DestSheet.Cells(CurrentRow, DataStartCol), Range))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, currenttask.task_Renamed & " Near Critical Tasks", LineColours.Random)
            CurrentRow += 1
        End If

        If options.NonNearCritical Then
            CType(DestSheet.Cells(CurrentRow, HeadingCol), Range).Value = currenttask.task_Renamed & " Non-Near Critical Tasks"
            currenttask.PrintNonNearCriticalTaskDensity(StartPeriod, Calc.lastperiod, CType(DestSheet.Cells(CurrentRow, DataStartCol), Range))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, currenttask.task_Renamed & " Non-Near Critical Tasks", LineColours.Random)
            CurrentRow += 1
        End If

        If options.CATotal Then
            CType(DestSheet.Cells(CurrentRow, HeadingCol), Range).Value = currenttask.task_Renamed & " All Tasks"
            currenttask.PrintTotalTaskDensity(StartPeriod, Calc.lastperiod, CType(DestSheet.Cells(CurrentRow, DataStartCol), Range))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, currenttask.task_Renamed & " All Tasks", LineColours.Random)
            CurrentRow += 1
        End If

    End Sub

    Public Overrides Sub Setup()
        ' A single-level config using the same report field that Finish keys the children by.
        Dim config As New Stack(Of CAfieldType)
        config.Push(Calc.getReprotField)

        progressForm = ProgressManager.GetSharedInstance.CreateProgressMeter(ReportName)
        progressForm.SetMax(options.CAList.Count)

        taskGroup = New Grouping(config, CAfieldType.None, "", 0, Nothing, _
            Calc.datafile, Calc)


        ' Periods run from 0 to Calc.lastperiod; AddTaskToGraph prints over the same range.
        StartPeriod = 0
        EndPeriod = Calc.lastperiod
        CreateWorkSheets()
        CreateDates(daterow, daterow, StartPeriod, EndPeriod)
        ForceIntegerScale = True
        setupGraph()
        setupOffsets()

    End Sub

    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As calculation, ByVal destBook As Microsoft.Office.Interop.Excel.Workbook)
        MyBase.new(GlobalOptions, calc, destBook, GraphType.Column)
        'set defaults
        options = GlobalOptions.TaskDensityOpts
        ZeroTasks = True
        ReportName = "Task Density Analysis"
        DestGraphName = "TaskDesnity"
        AppendDataTypeSuffix(valueType.typeAll)
    End Sub

    ''' <summary>
    ''' taskGroup is only created in Setup, so this must not run before Setup.
    ''' </summary>
    Public Overrides Sub addtask(ByVal currenttask As PeriodDataBase)
        MyBase.addtask(currenttask)
        taskGroup.addtask(currenttask)
    End Sub

End Class
