''' <summary>
''' Builds a workbook of reports and graphs from one calculation: each report type's initialise call
''' reads its options and adds the report objects it creates to shared lists, and those lists decide
''' which task walks will feed each report. RunReports calls Setup on every report in the custom
''' data list, switches Excel to manual calculation, feeds tasks, then calls Finish on the same list
''' and restores the calculation mode. PeriodReportBase is the base for reports that take tasks one
''' at a time through AddTask and keep the period report type given at construction.
''' GlobalReportOptions carries the shared rates, substitution strings and per-report option objects
''' that RunReports reads.
''' </summary>
Friend MustInherit Class PeriodReportBase
    Inherits ReportBase

#Region "Section Variables"

    ''' <summary>
    ''' Set only by the four-argument constructor; the parameterless one leaves it at the enum's
    ''' default value.
    ''' </summary>
    Protected myReportType As PeriodReportType

#End Region

#Region "Abstract Methods"

    ''' <summary>
    ''' Called once per task by each of the four walks in ReportDriver, so an override must accept
    ''' both tree tasks and CATask items.
    ''' </summary>
    Public MustOverride Sub AddTask(ByVal currentTask As PeriodDataBase)

#End Region

#Region "Public Properties"

    Public ReadOnly Property ReportType() As PeriodReportType
        Get
            Return myReportType
        End Get
    End Property

#End Region

#Region "Constructor and Destructor"

    Public Sub New()
        MyBase.new()
    End Sub

    ''' <summary>
    ''' Hands the shared options, calculation and destination workbook to ReportBase and then
    ''' records which period layout this instance produces.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, ByVal DestBook As Microsoft.Office.Interop.Excel.Workbook, ByVal reporttype As PeriodReportType)

        'Constructor
        MyBase.New(GlobalOptions, Calc, DestBook)
        myReportType = reporttype

    End Sub

#End Region

#Region "Report Processing"


#End Region

End Class

Module ReportDriver

#Region "Interface with Core Report Engine"

    ''' <summary>
    ''' Every initialise call gets customdatareports, so that list gathers the reports needing Setup
    ''' and Finish. The other lists are filled only by the calls that receive them, and each list is
    ''' then fed by its own walk. For example, a report added only to PeriodCAReports sees just the
    ''' filtered CA tasks.
    ''' </summary>
    Public Sub RunReports(ByVal ReportOptions As GlobalReportOptions, ByVal calc As Calculation, ByVal DestBook As Microsoft.Office.Interop.Excel.Workbook)


        Dim report As ReportBase
        Dim customdatareports As New List(Of ReportBase)
        Dim periodReports As New List(Of ReportBase)
        Dim PeriodCAReports As New List(Of ReportBase)
        Dim GraphReports As New List(Of ReportBase)
        Dim BYprojectCareports As New List(Of ReportBase)
        Dim ByProjectReports As New List(Of ReportBase)
        Dim CurrentCalcState As Microsoft.Office.Interop.Excel.XlCalculation

        'CustomDataReports
        CustomDataReport.initialise(ReportOptions, ReportOptions.customDataReportOpts, calc, customdatareports, DestBook)

        'Summary Reports
        SummaryReport.initialise(ReportOptions, ReportOptions.SummaryReportOpts, calc, customdatareports, periodReports, DestBook)

        'detail reports
        ReportCrosstab.initialise(ReportOptions, ReportOptions.DetailReportOps, calc, customdatareports, periodReports, PeriodCAReports, ByProjectReports, BYprojectCareports, DestBook)

        'cost management reports
        Costmanagementreport.initalise(ReportOptions, ReportOptions.costManagaementReportOpts, calc, customdatareports, periodReports, PeriodCAReports, ByProjectReports, BYprojectCareports, DestBook)

        'project control Sheet
        ProjectControlSheet.initialise(ReportOptions, ReportOptions.ProjectControlsSheetOps, calc, customdatareports, periodReports, DestBook)

        'commitments report
        CommitmentsReport.initialise(ReportOptions, customdatareports, periodReports, calc, DestBook)

        'metrics
        MetricsReport.initialise(ReportOptions, ReportOptions.MetricsReportOpts, calc, customdatareports, periodReports, DestBook)

        'variations
        VariationsReport.initialise(ReportOptions, ReportOptions.VariationsReportOpts, calc, customdatareports, periodReports, PeriodCAReports, ByProjectReports, BYprojectCareports, DestBook)

        'Accrued acutals
        AccruedActualsReport.initialise(ReportOptions, ReportOptions.AccruedActualsReportOpts, calc, customdatareports, DestBook)

        'Filtered data
        FilteredDataReport.initialise(ReportOptions, ReportOptions.FilteredDataReportOpts, calc, customdatareports, periodReports, DestBook)

        'project variations
        ProjectVariationsReport.initalise(ReportOptions, ReportOptions.ProjectVariationsReportOpts, calc, customdatareports, periodReports, DestBook)

        'escalation
        EscalationReport.initialise(ReportOptions, ReportOptions.EscalationReportOpts, calc, customdatareports, periodReports, DestBook)

        'graphs
        BullsEyeGraph.Initialise(ReportOptions, ReportOptions.BullseyeGraphOpts, DestBook, calc, customdatareports)
        PerformanceIndexGraph.initialise(ReportOptions, ReportOptions.PerformanceIndexGraphOpts, DestBook, calc, customdatareports)
        VarianceGraph.initialise(ReportOptions, ReportOptions.VarianceGraphOpts, DestBook, calc, customdatareports)
        VariancePercentGraph.initialise(ReportOptions, ReportOptions.VariancePercentGraphOpts, DestBook, calc, customdatareports)
        CumulativeSCurve.initialise(ReportOptions, ReportOptions.CumulativeSCurveOpts, DestBook, calc, customdatareports)
        Histogram.initialise(ReportOptions, ReportOptions.HistogramOpts, DestBook, calc, customdatareports)
        CumulativeSCurvePercent.initialise(ReportOptions, ReportOptions.CumulativeSCurvePercentOpts, DestBook, calc, customdatareports)
        HybridHistogram.initialise(ReportOptions, ReportOptions.HybridHistogramOpts, DestBook, calc, customdatareports)
        ProjectEstimatesGraph.initialise(ReportOptions, ReportOptions.ProjectEstimateGraphOpts, DestBook, calc, customdatareports)
        HistoricalGraph.initialise(ReportOptions, ReportOptions.HistoricalGraphOpts, DestBook, calc, customdatareports)
        ' From here on the graph calls also take GraphReports, which runPeriodReports feeds with
        ' the same tree tasks as the period reports.
        CommitmentsGraph.initialise(ReportOptions, ReportOptions.CommitmentsGraphOpts, DestBook, calc, customdatareports, GraphReports)
        ManagementReserveGraph.initialise(ReportOptions, ReportOptions.ManagementReserveGraphOpts, DestBook, calc, customdatareports, GraphReports)

        FloatAnalysis.initialise(ReportOptions, ReportOptions.FloatAnalysisOpts, DestBook, calc, customdatareports, GraphReports)
        TaskDensityGraph.initialise(ReportOptions, ReportOptions.TaskDensityOpts, DestBook, calc, customdatareports, GraphReports)
        FinishAnalysis.initialise(ReportOptions, ReportOptions.FinishAnalysisOpts, DestBook, calc, customdatareports, GraphReports)
        EscalationSCurve.initialise(ReportOptions, ReportOptions.EscalationSCurveOpts, DestBook, calc, customdatareports, GraphReports)
        EscalationHistogram.initialise(ReportOptions, ReportOptions.EscalationhistOpts, DestBook, calc, customdatareports, GraphReports)
        'During the Require Task Selection call for each report selected has not been set up
        For Each report In customdatareports
            report.Setup()
        Next

        ' The current mode is kept so it can be put back once every report has finished writing.
        CurrentCalcState = ExcelApp.Calculation
        ' Manual calculation stops Excel recalculating after each cell the reports write during
        ' the task walks below.
        ExcelApp.Calculation = Microsoft.Office.Interop.Excel.XlCalculation.xlCalculationManual

        ' The four walks run in this fixed order, so a report placed in more than one list
        ' receives tree tasks before CA, by-project CA and project total tasks.
        runPeriodReports(periodReports, GraphReports, calc.head)
        runPeriodCAReports(PeriodCAReports, calc.filteredCACollection)
        runByProjectCAReports(BYprojectCareports, calc)
        runByProjectReports(ByProjectReports, calc)

        ' Finish runs only after all four walks, so each report has seen every task it will be
        ' given.
        For Each report In customdatareports
            report.Finish()
        Next
        ExcelApp.Calculation = CurrentCalcState

    End Sub

    ''' <summary>
    ''' Each item in reports must be a PeriodReportBase and each item in graphs a GraphBase, because
    ''' For Each converts every element to the loop variable's type. The walk is depth first: the
    ''' current task, then its child subtree, then its siblings. Only a task whose isSibling is
    ''' False walks its sibling chain, and each sibling reached is handled with its own subtree.
    ''' </summary>
    Public Sub runPeriodReports(ByRef reports As List(Of ReportBase), ByRef graphs As List(Of ReportBase), ByRef current As task)

        Dim rep As PeriodReportBase
        Dim graph As GraphBase
        Dim asibling As task

        For Each rep In reports
            ' A task is added if UseTask is set, or if the report takes zero tasks and the task is
            ' not a summary. For example, UseTask False, includeZeroTasks True and Summary False
            ' adds it, but the same with Summary True skips it.
            If ((current.UseTask) Or (rep.includeZeroTasks And Not current.Summary)) Then
                rep.AddTask(current)
            End If
        Next

        ' Graphs use the same inclusion rule as the reports, checked against each graph's own
        ' includeZeroTasks.
        For Each graph In graphs
            If ((current.UseTask) Or (graph.includeZeroTasks And Not current.Summary)) Then
                graph.addtask(current)
            End If
        Next

        If Not (current.Child Is Nothing) Then runPeriodReports(reports, graphs, current.Child)
        ' The sibling loop calls GetSibling again on each task it visits, so the chain continues
        ' until GetSibling returns Nothing.
        If Not current.isSibling Then
            asibling = current.GetSibling
            While Not asibling Is Nothing
                runPeriodReports(reports, graphs, asibling)
                asibling = asibling.GetSibling()
            End While
        End If

    End Sub
    ''' <summary>
    ''' Unlike the tree walk there is no UseTask or zero-task check here, so every CA task reaches
    ''' every report. Tasks come in ascending key order because the collection is a
    ''' SortedDictionary, and each task is given to all reports before the next task.
    ''' </summary>
    Public Sub runPeriodCAReports(ByRef reports As List(Of ReportBase), ByRef CACollection As SortedDictionary(Of String, CATask))

        Dim rep As PeriodReportBase
        Dim cat As CATask


        For Each cat In CACollection.Values
            For Each rep In reports

                rep.AddTask(cat)

            Next
        Next

    End Sub
    ''' <summary>
    ''' Projects come in the order of CAByProject's values, and within each project the CA tasks
    ''' come in ascending key order. Every task goes to every report without filtering.
    ''' </summary>
    Public Sub runByProjectCAReports(ByRef reports As List(Of ReportBase), ByVal calc As Calculation)

        Dim rep As PeriodReportBase
        Dim cat As CATask
        Dim projectCA As SortedDictionary(Of String, CATask)


        For Each projectCA In calc.CAByProject.Values
            For Each cat In projectCA.Values
                For Each rep In reports
                    rep.AddTask(cat)
                Next
            Next
        Next

    End Sub
    ''' <summary>
    ''' Each project total in TotalsByProject is handed to every report in turn, with no inclusion
    ''' check.
    ''' </summary>
    Public Sub runByProjectReports(ByRef reports As List(Of ReportBase), ByVal calc As Calculation)

        Dim rep As PeriodReportBase
        Dim task As CATask


        For Each task In calc.TotalsByProject.Values
            For Each rep In reports
                rep.AddTask(task)
            Next
        Next

    End Sub

#End Region

End Module

''' <summary>
''' Its fields are plain public members with no validation, and RunReports reads the per-report
''' option objects directly from them.
''' </summary>
Friend Class GlobalReportOptions
    Public CashPosition As Boolean
    Public InvestmentAnalysis As Boolean
    Public InterestRate As Double
    Public DiscountRate As Double
    ''' <summary>
    ''' Both Use flags start True for a new instance, including the one built by duplicate.
    ''' </summary>
    Public UseInterestRate As Boolean = True
    Public UseDiscountrate As Boolean = True

    'Substitution Strings
    Public ACSubst As String
    Public ESPSubst As String
    Public PSubst As String
    Public InterestSubst As String
    Public DiscountSubst As String


    'Custom Report Options
    Public customDataReportOpts As CustomDataReportOptions

    'Detail Report Options
    Public DetailReportOps As DetailReportOptions

    'Summary report options 
    Public SummaryReportOpts As SummaryReportOptions

    'Costmanagement report Options
    Public costManagaementReportOpts As CostManagementReportOptions

    'Commitments Report Options
    Public commitmentsReportOpts As commitmentsReportOptions

    'Metrics Report Options
    Public MetricsReportOpts As MetricsReportOptions

    'Variations Report Options
    Public VariationsReportOpts As VariationsReportOptions

    'Accrued Actuals report Options
    Public AccruedActualsReportOpts As AccruedActualsReportOptions

    'filtered data Report Options
    Public FilteredDataReportOpts As FilteredDataReportOptions

    'Project Variations report options
    Public ProjectVariationsReportOpts As ProjectVariationsReportOptions

    'Escalation Report options
    Public EscalationReportOpts As EscalationReportOptions


    'Core Option Setting
    Public DoD1Opts As Dod1Options
    ''' <summary>
    ''' DoD2Opts has the same type as DoD1Opts, so both accept the same option class.
    ''' </summary>
    Public DoD2Opts As Dod1Options
    Public DoD3Opts As Dod3Options
    Public DoD4Opts As DoD4Options
    Public DoD5Opts As DoD5Options

    'DOD Graph Options
    Public HistoricalGraphOpts As HistoricalGraphOptions
    Public BullseyeGraphOpts As BullseyeGraphOptions
    Public VarianceGraphOpts As VarianceGraphOptions
    Public VariancePercentGraphOpts As VarianceGraphOptions
    Public PerformanceIndexGraphOpts As PerformanceIndexGraphOptions
    Public CumulativeSCurveOpts As CumulativeSCurveOptions
    Public HistogramOpts As HistogramOptions
    Public CumulativeSCurvePercentOpts As CumulativeSCurveOptions
    Public HybridHistogramOpts As HybridHistogramOptions
    Public ProjectEstimateGraphOpts As ProjectEstimatesGraphOptions



    'Project Support Report options
    Public ProjectControlsSheetOps As ProjectControlsSheetOption

    'DOE Graphs options
    Public CommitmentsGraphOpts As CommitmentsGraphOptions
    Public ManagementReserveGraphOpts As ManagementReserveGraphOptions
    Public EscalationSCurveOpts As EscalationSCurveOptions
    Public EscalationhistOpts As EscalationHistogramOptions
    'DOE Project control support options
    Public FloatAnalysisOpts As FloatAnalysisOptions
    ''' <summary>
    ''' TaskDensityOpts has the same type as FloatAnalysisOpts, and RunReports passes it to
    ''' TaskDensityGraph.
    ''' </summary>
    Public TaskDensityOpts As FloatAnalysisOptions
    Public FinishAnalysisOpts As FinishAnalysisOptions



    Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Copies only the cash, investment and rate values and the five substitution strings.
    ''' UseInterestRate and UseDiscountrate are not copied, so the copy keeps their True defaults,
    ''' and every report and graph option object in the copy stays Nothing.
    ''' </summary>
    Public Function duplicate() As GlobalReportOptions
        Dim newoptions As New GlobalReportOptions

        newoptions.CashPosition = Me.CashPosition
        newoptions.InvestmentAnalysis = Me.InvestmentAnalysis
        newoptions.InterestRate = Me.InterestRate
        newoptions.DiscountRate = Me.DiscountRate
        newoptions.ACSubst = Me.ACSubst
        newoptions.ESPSubst = Me.ESPSubst
        newoptions.PSubst = Me.PSubst
        newoptions.InterestSubst = Me.InterestSubst
        newoptions.DiscountSubst = Me.DiscountSubst

        Return newoptions

    End Function

End Class

''' <summary>
''' Option classes for individual reports derive from this base, which makes each one report whether
''' any options are set and finalise them.
''' </summary>
Friend MustInherit Class ReportOptionsBase
#Region "Abstract Methods"

    Public MustOverride Function OptionsExist() As Boolean

#End Region

#Region "Finalisation"
    Public MustOverride Sub FinaliseOptions()
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Protected, so the constructor can be called only from a derived option class.
    ''' </summary>
    Protected Sub New()


    End Sub

#End Region

End Class
