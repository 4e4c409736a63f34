' Declares the state of a Windows Forms form and holds no logic: a progress bar, an input timer, a
' set of tab pages, a report-options button, groups of radio buttons, collections of controls,
' calculation and report option objects, and a dictionary of controls keyed by string.
Partial Friend Class frmCrossTab
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is a separate flag from the private initializing field, so setting one leaves the other
    ''' unchanged; both start as False.
    ''' </summary>
    Public IsInitializing As Boolean
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to this tooltip.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to this field, and assigning a new object to it moves
    ''' those handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers can touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents InputTimer As System.Windows.Forms.Timer
    Friend WithEvents IntegratedSV As System.Windows.Forms.TabPage
    Friend WithEvents MiscellaneousReports As System.Windows.Forms.TabPage
    Friend WithEvents PerformanceReportSummary As System.Windows.Forms.TabPage
    Friend WithEvents TimeDisplacementAnalyzer As System.Windows.Forms.TabPage
    Friend WithEvents HistoricalData As System.Windows.Forms.TabPage
    Friend WithEvents PerformanceReportDetail As System.Windows.Forms.TabPage
    Friend WithEvents IntegratedReport As System.Windows.Forms.TabPage
    Friend WithEvents CombinedHistogram As System.Windows.Forms.TabPage
    Friend WithEvents VarianceAndIndices As System.Windows.Forms.TabPage
    Friend WithEvents ProductivityReportsAndGraphs As System.Windows.Forms.TabPage
    Friend WithEvents CustomDataReport As System.Windows.Forms.TabPage
    Friend WithEvents ProjectEstimates As System.Windows.Forms.TabPage
    Friend WithEvents CmdReportOptions As System.Windows.Forms.Button
    Friend WithEvents PerformanceGraphs As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons that share a container are mutually exclusive, so the GroupBox that holds each
    ''' set of three decides which choices exclude each other.
    ''' </summary>
    Friend WithEvents optQtyCombPct As System.Windows.Forms.RadioButton
    Friend WithEvents optQtyCombCum As System.Windows.Forms.RadioButton
    Friend WithEvents optQtyCombNone As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents optwrkCombPct As System.Windows.Forms.RadioButton
    Friend WithEvents optwrkCombCum As System.Windows.Forms.RadioButton
    Friend WithEvents optwrkCombNone As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents optcstCombpercent As System.Windows.Forms.RadioButton
    Friend WithEvents optcstCombCum As System.Windows.Forms.RadioButton
    Friend WithEvents optcstCombNone As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents optQTYbecSVCVLate As System.Windows.Forms.RadioButton
    Friend WithEvents optQTYbecSVCVEarly As System.Windows.Forms.RadioButton
    Friend WithEvents optQTYbecSVCVDisable As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents optWRKbecSVCVLate As System.Windows.Forms.RadioButton
    Friend WithEvents optWRKbecSVCVEarly As System.Windows.Forms.RadioButton
    Friend WithEvents optWRKbecSVCVDisable As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents optCSTbecSVCVLate As System.Windows.Forms.RadioButton
    Friend WithEvents optCSTbecSVCVEarly As System.Windows.Forms.RadioButton
    Friend WithEvents optCSTbecSVCVDisable As System.Windows.Forms.RadioButton
    Friend WithEvents optSPbecSVCVLate As System.Windows.Forms.RadioButton
    Friend WithEvents optSPbecSVCVEarly As System.Windows.Forms.RadioButton
    Friend WithEvents optSPbecSVCVDisable As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A Visual Basic Collection indexes from 1 and can store items under string keys.
    ''' </summary>
    Private CAControlColl As Collection
    Private disabledControlCollection As Collection
    Public CAColl As OBSCollection
    Public Options As CalculationOptions
    Public multipage1accessor As TabPageAccessor
    Private tabPagesInfo As TabPageInfoCollection
    ''' <summary>
    ''' String fields start as Nothing until assigned, and repType starts at 0.
    ''' </summary>
    Public SharepointURL As String
    Public repType As Integer
    Private inChkDOD1a2 As Boolean
    Private initializing As Boolean
    Private origionalhistoricSelection As Boolean
    Public destBookName As String
    Private lastSelectedWorkbookName As String
    Public frmtype As String
    Private tmpCalc As Calculation
    Public GlobalReportOpts As GlobalReportOptions
    ''' <summary>
    ''' With the default comparer, keys are case-sensitive; Add throws on a duplicate key, while
    ''' assigning through the indexer replaces the existing entry.
    ''' </summary>
    Public controlsToName As Dictionary(Of String, System.Windows.Forms.Control)

End Class
