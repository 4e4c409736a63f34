''' <summary>
''' Draws a line graph of finish-date measures for each CA that is picked in the global
''' finish-analysis options. Setup groups tasks on the calculation's reporting field and sizes the
''' period range. addtask feeds both the base class and the grouping. Finish indexes the grouping's
''' children by their field value, then walks the selected CA list in order and writes up to three
''' rows per CA, each added as a chart series. Options come from GlobalOptions.FinishAnalysisOpts;
''' initialise uses its own options argument only to decide whether to build the report.
''' </summary>
Friend Class FinishAnalysis
    Inherits GraphBase
    '       *** Items on the destination worksheet ***
    Private Const HeadingRow As Integer = 1
    Private Const daterow As Integer = 2
    Private Const DataStartRow As Integer = 3
    Private Const HeadingCol As Integer = 1
    Private Const DataStartCol As Integer = 2
    '       ***** Variables for the arguments
    Private options As FinishAnalysisOptions
    Protected taskGroup As Grouping
    ''' <summary>
    ''' Sized in Setup to the number of selected CAs; Finish marks it completed and closes it.
    ''' </summary>
    Private progressForm As ProgressMeter
    '##########################################################################

    '   following routine initialises global variables
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, _
                             ByVal GraphOptions As FinishAnalysisOptions, _
                             ByVal book As Microsoft.Office.Interop.Excel.Workbook, _
                             ByVal calc As Calculation, _
                             ByVal reports As Generic.List(Of ReportBase), _
                             ByVal TaskGraphs As Generic.List(Of ReportBase))

        ' Builds exactly one report whenever the options are not Nothing.
        If GraphOptions Is Nothing Then Exit Sub


        Dim report As New FinishAnalysis(GlobalOptions, calc, book)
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
            ' Keys each child by its reporting-field value. Dictionary.Add throws
            ' ArgumentException if two children share a value.
            taskDict.Add(currentTask.getFieldValue(Calc.getReprotField), currentTask)
        Next

        CurrentRow = DataStartRow
        ' Rows follow CAList order, not the grouping's order. Example: for CAs "A" and "B" with
        ' EACdate and EACt set and no historic data, A fills rows 3 and 4 and B fills rows 5 and
        ' 6.
        For Each currentCA In options.CAList
            ' A CA missing from the grouping is skipped.
            If Not taskDict.ContainsKey(currentCA) Then Continue For
            currentTask = taskDict(currentCA)
            ' Needs both the option and historic data in the calculation. This row stops at status
            ' period 0, while the two EAC rows run to the last period.
            If options.Historical And Calc.haveHistoric Then
                DestSheet.Cells(CurrentRow, 1).value = currentTask.task_Renamed & " Historical Finish"
                currentTask.printEndDate(True, StartPeriod, Calc.statusPeriod0, DestSheet.Cells(CurrentRow, 2))
                Call AddRangeToChart(2, CurrentRow, _
                                     2, endoffset + 1, _
                                     currentTask.task_Renamed & " Finish", _
                                     LineColours.Random)
                CurrentRow = CurrentRow + 1
            End If

            If options.EACdate Then
                DestSheet.Cells(CurrentRow, 1).value = currentTask.task_Renamed & " IEAC(Date)"
                ' Both EAC rows are computed on the cost value type, whatever other value types
                ' exist.
                currentTask.printIEACdate(valueType.typeCost, True, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))

                Call AddRangeToChart(2, CurrentRow, _
                                     2, endoffset + 1, _
                                     currentTask.task_Renamed & " IEAC(Date)", _
                                     LineColours.Random)
                CurrentRow = CurrentRow + 1
            End If

            If options.EACt Then
                DestSheet.Cells(CurrentRow, 1).value = currentTask.task_Renamed & " IEAC1(t)(Date)"
                currentTask.printIEACTdate(valueType.typeCost, True, StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, 2))

                Call AddRangeToChart(2, CurrentRow, _
                                     2, endoffset + 1, _
                                     currentTask.task_Renamed & " IEAC1(t)(Date)", _
                                     LineColours.Random)
                CurrentRow = CurrentRow + 1
            End If
        Next
        '       finish off the spreadsheet
        Call finishGraph("Period", "Finish Date")
        progressForm.Completed()
        progressForm.Close()
    End Sub

    '##########################################################################
    Public Overrides Sub Setup()
        Dim catfield As Stack(Of CAfieldType)
        'create the progrewss bar

        catfield = New Stack(Of CAfieldType)
        catfield.Push(Calc.getReprotField)
        progressForm = ProgressManager.GetSharedInstance.CreateProgressMeter(ReportName)
        progressForm.SetMax(options.CAList.Count)

        taskGroup = New Grouping(catfield, CAfieldType.None, "", 0, Nothing, Calc.datafile, Calc)
        StartPeriod = 0
        ' With only the historical row requested, the range ends at status period 0, since no row
        ' would extend beyond it. Otherwise it ends at the last period.
        If options.EACdate = False And options.EACt = False Then
            EndPeriod = Calc.statusPeriod0

        Else
            EndPeriod = Calc.lastperiod
        End If

        '###########################################################
        '   create the worksheets
        '###########################################################
        CreateWorkSheets()

        '##############################################
        '   Now setup the graph 
        '##############################################
        NoScaleYAxis = True
        CreateDates(daterow, DataStartCol, StartPeriod, _
                    EndPeriod)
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
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Line)
        ' Options are read from the global options, not from a separate argument.
        options = GlobalOptions.FinishAnalysisOpts
        ZeroTasks = True
        ReportName = "Finish Date Analysis"
        DestGraphName = "FinishDate"
        Call AppendDataTypeSuffix(valueType.typeAll)
    End Sub


End Class
