Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Builds a column chart with two series per period, PV(RP) and escalated PV(RP), for a single data
''' type. Tasks are gathered into a grouping keyed on CA and printed when Finish runs.
''' </summary>
Class EscalationHistogram
    Inherits GraphBase
    ''' <summary>
    ''' GraphType.Column goes to the base, which makes the chart a column chart. The item's data
    ''' type is kept in options and also passed to AppendDataTypeSuffix, and it is the only thing
    ''' that differs between the instances initialise builds.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As Calculation, _
                      ByVal destBook As Excel.Workbook, ByVal reportOptions As EscalationHistogramItems)
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Column)
        options = reportOptions
        ReportName = "Escalation Histogram"
        DestGraphName = "EscalationHist"
        AppendDataTypeSuffix(reportOptions.dataType)
    End Sub
    Private options As EscalationHistogramItems

    ''' <summary>
    ''' Dates go on row 2 from column 2, as Setup's CreateDates call places them, and the two data
    ''' rows start at row 3.
    ''' </summary>
    Private Const HeadingRow As Integer = 1, daterow As Integer = 2, DataStartRow As Integer = 3

    Private Const HeadingCol As Integer = 1, DataStartCol As Integer = 2

    ''' <summary>
    ''' Setup creates and shows this window and sets its bar to 1 of 5. Finish sets the bar to 5 and
    ''' closes it, so Finish depends on Setup having run first.
    ''' </summary>
    Private progressForm As frmProgress

    ''' <summary>
    ''' Setup creates this grouping with a stack holding only the CA field. addtask feeds it, and
    ''' Finish prepares it and prints from it.
    ''' </summary>
    Protected taskGroup As Grouping

    ''' <summary>
    ''' Does nothing when GraphOptions is Nothing. Otherwise it makes one graph for each of cost,
    ''' work and quantity whose item is still non-Nothing, and adds each graph to both lists.
    ''' Example: if only cost was enabled before FinaliseOptions, only the cost item remains, so
    ''' exactly one graph is created.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, _
                                 ByVal GraphOptions As EscalationHistogramOptions, _
                                 ByVal book As Excel.Workbook, _
                                 ByVal calc As Calculation, _
                                 ByVal reports As List(Of ReportBase), _
                                 ByVal TaskGraphs As List(Of ReportBase))

        If GraphOptions Is Nothing Then Exit Sub

        Dim newGraph As EscalationHistogram
        If GraphOptions(valueType.typeCost) IsNot Nothing Then
            newGraph = New EscalationHistogram(GlobalOptions, calc, book, GraphOptions(valueType.typeCost))
            reports.Add(newGraph)
            TaskGraphs.Add(newGraph)
        End If
        If GraphOptions(valueType.typeWork) IsNot Nothing Then
            newGraph = New EscalationHistogram(GlobalOptions, calc, book, GraphOptions(valueType.typeWork))
            reports.Add(newGraph)
            TaskGraphs.Add(newGraph)
        End If
        If GraphOptions(valueType.typeQty) IsNot Nothing Then
            newGraph = New EscalationHistogram(GlobalOptions, calc, book, GraphOptions(valueType.typeQty))
            reports.Add(newGraph)
            TaskGraphs.Add(newGraph)
        End If
    End Sub
    ''' <summary>
    ''' The base receives the task first, then the grouping. The grouping only exists after Setup,
    ''' so Setup must run before any task is added.
    ''' </summary>
    Public Overrides Sub addtask(ByVal currenttask As PeriodDataBase)
        MyBase.addtask(currenttask)
        Me.taskGroup.addtask(currenttask)
    End Sub
    Public Overrides Sub Finish()
        ' prepareForUse must be called on the grouping before any of its Print calls read totals
        ' from it.
        Me.taskGroup.prepareForUse()
        CurrentRow = DataStartRow
        Dim label As String = "PV(RP)"
        DestSheet.Cells(CurrentRow, 1).Value = label
        ' Values run from StartPeriod (set to -1 in Setup) up to Calc.lastperiod, written
        ' rightward from column 2 of row 3. The series then covers column 2 through endoffset + 1,
        ' with endoffset coming from setupOffsets.
        taskGroup.PrintPVrp(options.dataType, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, DataStartCol))
        Me.AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, label, LineColours.PV)
        CurrentRow += 1

        ' The second series goes on row 4, directly below PV(RP), because CurrentRow was advanced
        ' by one.
        label = "Escalated PV {RP}"
        DestSheet.Cells(CurrentRow, 1).Value = label
        taskGroup.PrintEscalatedPVrp(options.dataType, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(CurrentRow, DataStartCol))
        Me.AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, label, LineColours.EV_E)
        CurrentRow += 1

        ' The category axis is labelled "Period". The value axis label comes from the data type
        ' and its scaling in Calc.
        Me.finishGraph("Period", strlDataType(options.dataType, Calc.GetScaling(options.dataType), Calc))
        progressForm.ProgressBar1.Value = 5
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

    ''' <summary>
    ''' Order matters here: the grouping and progress window are created first, then the period
    ''' range is set, because CreateDates needs StartPeriod and EndPeriod, and setupOffsets runs
    ''' after the sheets and graph exist.
    ''' </summary>
    Public Overrides Sub Setup()
        Dim fields As New Stack(Of CAfieldType)
        fields.Push(CAfieldType.CA)
        taskGroup = New Grouping(fields, CAfieldType.None, "", 0, Nothing, Calc.datafile, Calc)

        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(Me.ReportName)
        progressForm.ProgressBar1.Maximum = 5
        Me.StartPeriod = -1
        Me.EndPeriod = Calc.lastperiod

        progressForm.Show()


        CreateWorkSheets()
        CreateDates(daterow, DataStartCol, StartPeriod, EndPeriod)

        setupGraph()

        setupOffsets()

        progressForm.ProgressBar1.Value = 1
    End Sub


End Class
''' <summary>
''' Settings for one data type. It counts as present only when enabled is True, which makes
''' EscalationHistogramOptions drop it during finalising.
''' </summary>
Class EscalationHistogramItems
    Inherits ReportOptionsBase


    Public dataType As valueType

    Public enabled As Boolean = False

    Public Overrides Function OptionsExist() As Boolean
        Return enabled
    End Function

    Public Overrides Sub FinaliseOptions()
    End Sub
    Public Sub New(ByVal itemType As valueType)
        dataType = itemType
    End Sub

End Class
''' <summary>
''' Holds one item per data type. FinaliseOptions replaces each disabled item with Nothing, and
''' initialise treats Nothing as "no graph for this type".
''' </summary>
Class EscalationHistogramOptions
    Inherits ReportOptionsBase
    Protected myCostOptions As EscalationHistogramItems
    Protected myQtyOptions As EscalationHistogramItems
    Protected myWorkOptions As EscalationHistogramItems

    Public Overrides Function OptionsExist() As Boolean
        ' True when at least one of the three items is non-Nothing. Straight after construction
        ' this is always True, because the constructor creates all three.
        Dim exist As Boolean = Not (myCostOptions Is Nothing And myQtyOptions Is Nothing And myWorkOptions Is Nothing)
        Return exist
    End Function

    ''' <summary>
    ''' Each item must still be non-Nothing when this runs, as it is after construction, because
    ''' each one is dereferenced before its check. Every item that is not enabled becomes Nothing.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        If myCostOptions.OptionsExist = False Then
            myCostOptions = Nothing
        End If

        myWorkOptions.FinaliseOptions()
        If myWorkOptions.OptionsExist = False Then
            myWorkOptions = Nothing
        End If

        myQtyOptions.FinaliseOptions()
        If myQtyOptions.OptionsExist = False Then
            myQtyOptions = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns the item for the given type, or Nothing if finalising dropped it. Any other
    ''' valueType throws ApplicationException.
    ''' </summary>
    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As EscalationHistogramItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
                Case Else
                    Throw New ApplicationException("Invalid data type in EscalationSCurveItems.ReportOptions")

            End Select
        End Get
    End Property

    ''' <summary>
    ''' All three items start disabled, so unless something sets enabled, FinaliseOptions clears
    ''' them all.
    ''' </summary>
    Public Sub New()
        myCostOptions = New EscalationHistogramItems(valueType.typeCost)
        myWorkOptions = New EscalationHistogramItems(valueType.typeWork)
        myQtyOptions = New EscalationHistogramItems(valueType.typeQty)

    End Sub

End Class
