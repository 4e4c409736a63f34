' Builds a line chart of cost-based management reserve measures on an Excel sheet, writing one
' labelled row of period values per enabled option and plotting it as a series. Initialise creates
' one graph when the cost options survived finalisation, and registers that instance in both
' report lists. Calls must run in a fixed order: Setup, then addtask once per task, then Finish.
' Setup creates taskGroup, which stays Nothing until then, and also builds the sheets, the date
' row and the progress window. Finish reads from the shared taskGroup, whose totals come from the
' tasks given to addtask.
Option Explicit On
Imports ExcelTools = Microsoft.Office.Tools.Excel
Imports Excel = Microsoft.Office.Interop.Excel


Friend Class ManagementReserveGraph
    Inherits GraphBase

#Region "Constants"


    Private Const HeadingRow As Integer = 1
    Private Const daterow As Integer = 2
    ''' <summary>
    ''' Finish writes the first series at this row, just below the date row that Setup fills through
    ''' CreateDates(2, 2, ...).
    ''' </summary>
    Private Const DataStartRow As Integer = 3

    Private Const HeadingCol As Integer = 1
    ''' <summary>
    ''' Each series label goes in column 1 and its values start in this column, so period columns
    ''' line up with the dates written from column 2.
    ''' </summary>
    Private Const DataStartCol As Integer = 2

#End Region


#Region "Variables"
    ''' <summary>
    ''' A single Grouping, created in Setup, that collects every task passed to addtask and produces
    ''' all printed series.
    ''' </summary>
    Protected taskGroup As Grouping
    ''' <summary>
    ''' Flags chosen for this graph. Each true flag adds one row to the sheet, or two rows for the
    ''' AC and EV series.
    ''' </summary>
    Private options As ManagementReserveGraphItems
    ''' <summary>
    ''' Progress runs on a scale of 5. Setup sets it to 1, and Finish sets it to 5 before closing
    ''' the window.
    ''' </summary>
    Private progressForm As frmProgress

#End Region
    ''' <summary>
    ''' Reads only the cost entry, because the options indexer throws for any other value type. The
    ''' same graph object goes into both reports and TaskGraphs.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal GraphOptions As ManagementReserveGraphOptions, ByVal book As Excel.Workbook, _
                                 ByVal calc As Calculation, ByVal reports As List(Of ReportBase), ByVal TaskGraphs As List(Of ReportBase))
        If GraphOptions Is Nothing Then Return

        ' This is Nothing when ManagementReserveGraphOptions.FinaliseOptions found no flag set, so
        ' no graph is created for an empty selection.
        If GraphOptions.ReportOptions(valueType.typeCost) IsNot Nothing Then
            Dim newgraph As New ManagementReserveGraph(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeCost))
            reports.Add(newgraph)
            TaskGraphs.Add(newgraph)
        End If

    End Sub
    Public Overrides Sub addtask(ByVal currenttask As PeriodDataBase)
        ' The base class sees the task first, then the grouping adds it to the totals that Finish
        ' prints.
        MyBase.addtask(currenttask)
        taskGroup.addtask(currenttask)
    End Sub
    Public Overrides Sub Finish()
        Dim cv As Excel.Series
        Dim series_name As String

        ' Must run before any Print call on the group, since every series below reads from it.
        taskGroup.prepareForUse()


        ' Rows are filled one after another, so a series' row depends on which earlier flags are
        ' on. For example, with CV_E and AC_E on, CV_E takes row 3, AC_E takes rows 4 and 5, and
        ' the next series starts at row 6.
        Me.CurrentRow = DataStartRow

        ' The E and L variants of CV differ only in the Boolean passed to PrintCV (True for E,
        ' False for L). Both span StartPeriod to EndPeriod in a single row.
        If options.CV_E Then
            series_name = Constants_Renamed.strCV_E(valueType.typeCost)
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintCV(Me.options.dataType, True, Me.StartPeriod, Me.EndPeriod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            cv = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, Me.endoffset + 1, series_name, LineColours.CV_E)
            CurrentRow += 1
        End If
        If options.CV_L Then
            series_name = Constants_Renamed.strCV_L(valueType.typeCost)
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintCV(Me.options.dataType, False, Me.StartPeriod, Me.EndPeriod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            cv = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, Me.endoffset + 1, series_name, LineColours.CV_L)
            CurrentRow += 1
        End If
        ' MR has no data type argument and is added without an explicit line colour.
        If options.MR Then
            series_name = "MR"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintMR(Me.StartPeriod, Me.EndPeriod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            cv = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, Me.endoffset + 1, series_name)
            CurrentRow += 1
        End If

        ' The AC series is split into two rows. The first holds StartPeriod up to the status
        ' period. The second, labelled "(Estimated)", holds status period to EndPeriod and starts
        ' statusoffset columns to the right, so each value stays under its own date column. For
        ' example, with statusoffset 4 the estimated values begin in column 6.
        If options.AC_E Then
            series_name = SubstituteAC_E(Constants_Renamed.strAC_E(options.dataType))
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            DestSheet.Cells(Me.CurrentRow + 1, 1).value = series_name & " (Estimated)"
            Me.taskGroup.PrintAC(options.dataType, True, Me.StartPeriod, Me.Calc.statusPeriod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            Me.taskGroup.PrintAC(options.dataType, True, Me.Calc.statusPeriod, Me.EndPeriod, DestSheet.Cells(Me.CurrentRow + 1, Me.statusoffset + DataStartCol))
            cv = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, Me.endoffset + 1, series_name, LineColours.AC_E)
            ' The series returned for the first row is passed here so that the estimated row is
            ' tied to it. Both ranges cover the same columns, 2 through endoffset + 1.
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, Me.endoffset + 1, series_name, cv)
            Me.CurrentRow += 2
        End If
        If options.AC_L Then
            series_name = SubstituteAC_L(Constants_Renamed.strAC_L(options.dataType))
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            DestSheet.Cells(Me.CurrentRow + 1, 1).value = series_name & " (Estimated)"
            Me.taskGroup.PrintAC(options.dataType, False, Me.StartPeriod, Me.Calc.statusPeriod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            Me.taskGroup.PrintAC(options.dataType, False, Me.Calc.statusPeriod, Me.EndPeriod, DestSheet.Cells(Me.CurrentRow + 1, Me.statusoffset + DataStartCol))
            cv = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, Me.endoffset + 1, series_name, LineColours.AC_L)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, Me.endoffset + 1, series_name, cv)
            Me.CurrentRow += 2
        End If
        ' Same two-row split as AC. PrintEV's Boolean is True for this variant and False for
        ' EV(L).
        If options.EV_E Then
            series_name = "EV"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            DestSheet.Cells(Me.CurrentRow + 1, 1).value = series_name & " (Estimated)"
            Me.taskGroup.PrintEV(options.dataType, True, Me.StartPeriod, Me.Calc.statusPeriod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            Me.taskGroup.PrintEV(options.dataType, True, Me.Calc.statusPeriod, Me.EndPeriod, DestSheet.Cells(Me.CurrentRow + 1, statusoffset + DataStartCol))
            cv = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, Me.endoffset + 1, series_name, LineColours.EV_E)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, Me.endoffset + 1, series_name, cv)
            Me.CurrentRow += 2
        End If
        If options.EV_L Then
            series_name = "EV(L)"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            DestSheet.Cells(Me.CurrentRow + 1, 1).value = series_name & " (Estimated)"
            Me.taskGroup.PrintEV(options.dataType, False, Me.StartPeriod, Me.Calc.statusPeriod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            Me.taskGroup.PrintEV(options.dataType, False, Me.Calc.statusPeriod, Me.EndPeriod, DestSheet.Cells(Me.CurrentRow + 1, statusoffset + DataStartCol))
            cv = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, Me.endoffset + 1, series_name, LineColours.EV_L)
            AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, 2, Me.endoffset + 1, series_name, cv)
            Me.CurrentRow += 2
        End If
        ' This series and the ones below through BAC_RMR3_L (except RMR3) print up to
        ' Calc.lastperiod, which equals EndPeriod as set in Setup. They use a single
        ' AddRangeToChart call instead of the pre/post status pair.
        If options.PV Then
            series_name = "PV"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintPV(options.dataType, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.PV)
            CurrentRow += 1
        End If
        If options.AV Then
            series_name = "AV"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintAV(options.dataType, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.PV)
            CurrentRow += 1
        End If
        If options.NV Then
            series_name = "NV"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintNV(options.dataType, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.PV)
            CurrentRow += 1
        End If
        If options.VR Then
            series_name = "VR"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintVR(options.dataType, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.PV)
            Me.CurrentRow += 1
        End If
        If options.BAC Then
            series_name = "BAC"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintBAC(options.dataType, Me.StartPeriod, Me.Calc.lastperiod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.BAC)
            CurrentRow += 1
        End If
        If options.EAC Then
            series_name = "EAC"
            DestSheet.Cells(CurrentRow, 1).value = series_name
            Me.taskGroup.PrintEAC(options.dataType, Me.StartPeriod, Me.Calc.lastperiod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.EAC)
            CurrentRow += 1
        End If
        If options.RMR1 Then
            series_name = "MR - AV"
            DestSheet.Cells(CurrentRow, 1).value = series_name
            Me.taskGroup.PrintRMR1(options.dataType, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.Random)
            CurrentRow += 1
        End If
        If options.RMR2 Then
            series_name = "MR - VR"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintRMR2(options.dataType, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.Random)
            CurrentRow += 1
        End If
        ' Unlike most series, the RMR3 calls take no data type. They are added with the pre-status
        ' method, like CV and MR.
        If options.RMR3_E Then
            series_name = "MR - AV + CV"
            DestSheet.Cells(CurrentRow, 1).value = series_name
            Me.taskGroup.PrimtRMR3(True, Me.StartPeriod, Me.EndPeriod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            cv = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, Me.endoffset + 1, series_name)
            Me.CurrentRow += 1
        End If
        If options.RMR3_L Then
            series_name = "MR - AV + CV(L)"
            DestSheet.Cells(CurrentRow, 1).value = series_name
            Me.taskGroup.PrimtRMR3(False, Me.StartPeriod, Me.EndPeriod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            cv = AddPreStatusRangeToChart(DataStartCol, CurrentRow, 2, Me.endoffset + 1, series_name)
            Me.CurrentRow += 1
        End If
        If options.BAC_RMR1 Then
            series_name = "BAC + MR - AV"
            DestSheet.Cells(CurrentRow, 1).value = series_name
            Me.taskGroup.PrintBAC_RMR1(options.dataType, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.Random)
            CurrentRow += 1
        End If
        If options.BAC_RMR2 Then
            series_name = "BAC + MR - VR"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintBAC_RMR2(options.dataType, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.Random)
            CurrentRow += 1
        End If
        ' The Boolean again selects the E variant (True) or the L variant (False), while the label
        ' gets the "(L)" suffix.
        If options.BAC_RMR3_E Then
            series_name = "BAC + MR - AV + CV"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintBAC_RMR3(options.dataType, True, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.Random)
            CurrentRow += 1
        End If
        If options.BAC_RMR3_L Then
            series_name = "BAC + MR - AV + CV(L)"
            DestSheet.Cells(Me.CurrentRow, 1).value = series_name
            Me.taskGroup.PrintBAC_RMR3(options.dataType, False, Me.StartPeriod, Calc.lastperiod, DestSheet.Cells(Me.CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, Me.endoffset + 1, series_name, LineColours.Random)
            CurrentRow += 1
        End If


        ' The vertical axis label is built from the data type and its scaling factor from Calc.
        ' The horizontal axis is titled "Period".
        MyBase.finishGraph("Period", Constants_Renamed.strlDataType(options.dataType, Calc.GetScaling(options.dataType), Calc))
        ' Setting the bar to its maximum of 5 marks the report as done before the shared progress
        ' window manager closes the form.
        progressForm.ProgressBar1.Value = 5
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub
    ''' <summary>
    ''' Builds an empty top-level Grouping with an empty field stack and no grouping field, then
    ''' shows progress. It sets the period range before CreateDates uses it. Graph setup and offsets
    ''' follow.
    ''' </summary>
    Public Overrides Sub Setup()

        ' taskGroup only exists from this point, so addtask or Finish called before Setup would
        ' dereference Nothing.
        taskGroup = New Grouping(New Stack(Of CAfieldType), CAfieldType.None, "", 0, Nothing, Me.Calc.datafile, Me.Calc)

        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        progressForm.ProgressBar1.Maximum = 5

        ' The date row and every pre-status series start from this same StartPeriod, which keeps
        ' all rows aligned column for column.
        Me.StartPeriod = -1
        Me.EndPeriod = Calc.lastperiod

        progressForm.Show()
        CreateWorkSheets()
        CreateDates(2, 2, Me.StartPeriod, Me.EndPeriod)
        Me.setupGraph()
        Me.setupOffsets()
        progressForm.ProgressBar1.Value = 1

    End Sub
    ''' <summary>
    ''' Stores the flag set and sets the report and sheet names. AppendDataTypeSuffix then receives
    ''' the flags' data type to extend those names.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As Calculation, ByVal destBook As Excel.Workbook, ByVal reportOptions As ManagementReserveGraphItems)
        'Constructor for the class
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Line)

        options = reportOptions
        ReportName = "Management Reserve Graph"
        DestGraphName = "MgmtRes"
        AppendDataTypeSuffix(reportOptions.dataType)
    End Sub

End Class
