''' <summary>
''' Produces scatter charts that plot one percentage measure against another for each period, one
''' chart per data type that has options. The shared Initialise creates a BullsEyeGraph for each of
''' cost, work, quantity and SP whose GraphAtNodes entry is not Nothing; it checks only that the
''' entry is present, not whether it is enabled. Setup writes the period dates into row 2 and
''' prepares the chart. Finish then has calc print the X values into row 3 and the Y values into row
''' 4, and adds those rows to the chart split at the status period. BullseyeGraphItems holds the
''' per-type flags that choose which measures are printed and labelled.
''' </summary>
Friend Class BullsEyeGraph
    Inherits GraphBase

    '///////////////////////
    Private Const HeadingRow As Integer = 1
    ''' <summary>
    ''' Data sheet grid: dates in row 2 and the X and Y values in rows 3 and 4, each row labelled in
    ''' column 1, with data from column 2 onward.
    ''' </summary>
    Private Const daterow As Integer = 2
    Private Const XDataRow As Integer = 3
    Private Const YDataRow As Integer = 4

    Private Const HeadingCol As Integer = 1
    Private Const DataStartCol As Integer = 2

    '///////////////////////
    Private options As BullseyeGraphItems
    ''' <summary>
    ''' Created in Setup with a maximum of 5 and closed at the end of Finish.
    ''' </summary>
    Private Meter As ProgressMeter
    '///////////////////////

    Public Shared Sub Initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal GraphOptions As BullseyeGraphOptions, ByVal book As Microsoft.Office.Interop.Excel.Workbook, ByVal calc As Calculation, ByVal reports As List(Of ReportBase))
        If GraphOptions Is Nothing Then
            Exit Sub
        End If
        Dim report As BullsEyeGraph

        If GraphOptions.GraphAtNodes(valueType.typeCost) IsNot Nothing Then

            report = New BullsEyeGraph(GlobalOptions, calc, book, GraphOptions.GraphAtNodes(valueType.typeCost))
            reports.Add(report)
        End If

        If GraphOptions.GraphAtNodes(valueType.typeWork) IsNot Nothing Then

            report = New BullsEyeGraph(GlobalOptions, calc, book, GraphOptions.GraphAtNodes(valueType.typeWork))
            reports.Add(report)
        End If

        If GraphOptions.GraphAtNodes(valueType.typeQty) IsNot Nothing Then

            report = New BullsEyeGraph(GlobalOptions, calc, book, GraphOptions.GraphAtNodes(valueType.typeQty))
            reports.Add(report)
        End If

        If GraphOptions.GraphAtNodes(valueType.typeSP) IsNot Nothing Then

            report = New BullsEyeGraph(GlobalOptions, calc, book, GraphOptions.GraphAtNodes(valueType.typeSP))
            reports.Add(report)
        End If

    End Sub

    ''' <summary>
    ''' Must run before Finish. It writes dates in row 2 from column 2 for periods 0 to lastperiod,
    ''' so period p lands in column p + 2.
    ''' </summary>
    Public Overrides Sub Setup()
        Meter = ProgressManager.GetSharedInstance.CreateProgressMeter(ReportName)
        Meter.SetMax(5)
        Me.setupOffsets()

        'create sheets and dates
        Me.CreateWorkSheets()

        CreateDates(daterow, DataStartCol, 0, Me.calc.lastperiod)

        'configure this series
        'with no data initially
        Me.setupGraph()

        Meter.IncrementProgress(1)
    End Sub
    ''' <summary>
    ''' Profit picks the pair of measures. Without it, X is SV(t)% when SVt is set and SV%
    ''' otherwise, and Y is CV%; with it, X is PP% and Y is P%. Early chooses the plain labels when
    ''' set and the (L) labels when cleared, and the same flag goes to calc's print calls. Each
    ''' print call fills periods 0 to lastperiod along its row from column 2.
    ''' </summary>
    Public Overrides Sub Finish()
        Dim XAxisSeriesName As String
        Dim YAxisSeriesName As String
        Dim series As Microsoft.Office.Interop.Excel.Series
        If Not options.Profit Then
            If options.SVt Then

                If options.Early Then
                    Me.DestSheet.Cells(XDataRow, HeadingCol).Value = "SV%"
                    XAxisSeriesName = "SV(t)%"
                Else
                    Me.DestSheet.Cells(XDataRow, HeadingCol).Value = "SV%(L)"
                    XAxisSeriesName = "SV(t)%(L)"
                End If

                calc.PrintSVtPercent(options.dataType, options.Early, 0, calc.lastperiod, DestSheet.Cells(XDataRow, DataStartCol))
            Else
                If options.Early Then
                    Me.DestSheet.Cells(XDataRow, HeadingCol).Value = "SV%"
                    XAxisSeriesName = "SV%"
                Else
                    Me.DestSheet.Cells(XDataRow, HeadingCol).Value = "SV%(L)"
                    XAxisSeriesName = "SV%(L)"
                End If
                calc.PrintSVPercent(options.dataType, options.Early, 0, calc.lastperiod, DestSheet.Cells(XDataRow, DataStartCol))
            End If


            If options.Early Then
                Me.DestSheet.Cells(YDataRow, HeadingCol).Value = strCVpercent_E(options.dataType)
                YAxisSeriesName = strCVpercent_E(options.dataType)
            Else
                Me.DestSheet.Cells(YDataRow, HeadingCol).Value = strCVpercent_L(options.dataType)
                YAxisSeriesName = strCVpercent_L(options.dataType)
            End If
            calc.PrintCVPercent(options.dataType, options.Early, 0, calc.lastperiod, DestSheet.Cells(YDataRow, DataStartCol))


        Else 'Profit

            If options.Early Then
                Me.DestSheet.Cells(XDataRow, HeadingCol).Value = "PP%"
                XAxisSeriesName = "PP%"
            Else
                Me.DestSheet.Cells(XDataRow, HeadingCol).Value = "PP%(L)"
                XAxisSeriesName = "PP%(L)"
            End If
            calc.PrintPPpercent(options.Early, 0, calc.lastperiod, DestSheet.Cells(XDataRow, DataStartCol))

            If options.Early Then
                Me.DestSheet.Cells(YDataRow, HeadingCol).Value = "P%"
                YAxisSeriesName = "P%"
            Else
                Me.DestSheet.Cells(YDataRow, HeadingCol).Value = "P%(L)"
                YAxisSeriesName = "P%(L)"
            End If
            calc.PrintPpercent(options.Early, 0, calc.lastperiod, DestSheet.Cells(YDataRow, DataStartCol))

        End If

        ' The literals 2, 3 and 4 are daterow, XDataRow and YDataRow. The data spans lastperiod +
        ' 1 columns from DataStartCol. The first call takes the periods up to statusPeriod, and
        ' the series it returns is handed to the second call, which takes the later periods. Both
        ' calls use a label such as "PP% By P%".
        series = Me.AddPreStatusRangeToChartWithLabel(2, 3, 4, DataStartCol, Me.calc.lastperiod + 1, Me.calc.statusPeriod, XAxisSeriesName + " By " + YAxisSeriesName)
        AddPostStatusRangeToChartWithLabel(2, 3, 4, DataStartCol, Me.calc.lastperiod + 1, XAxisSeriesName + " By " + YAxisSeriesName, series)

        Me.finishGraph(XAxisSeriesName, YAxisSeriesName)
        Meter.Completed()
        Meter.Close()
    End Sub

    ''' <summary>
    ''' Builds an XY scatter chart named BULL, with a suffix added from the data type of the stored
    ''' options.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As Calculation, ByVal destBook As Microsoft.Office.Interop.Excel.Workbook, ByVal reportOptions As BullseyeGraphItems)
        MyBase.New(GlobalOptions, calc, destBook, GraphType.XYScatter)

        options = reportOptions
        Me.ReportName = "Bullseye Chart"
        Me.DestGraphName = "BULL"
        AppendDataTypeSuffix(reportOptions.dataType)

    End Sub

End Class

''' <summary>
''' Options for one bullseye chart of one data type. Enabled starts False and only Enable sets it.
''' Early defaults to True, and Profit and SVt both default to False, so by default the chart plots
''' SV% against the early CV% measure.
''' </summary>
Friend Class BullseyeGraphItems
    Inherits ReportOptionsBase
    Public dataType As valueType
    Private Enabled As Boolean = False
    Public Early As Boolean = True
    Public Profit As Boolean = False
    Public SVt As Boolean


    Public Overrides Function OptionsExist() As Boolean
        Return Enabled
    End Function
    Public Sub Enable()
        Enabled = True
    End Sub

    Public Overrides Sub FinaliseOptions()

    End Sub

    Public Sub New(ByVal itemDataType As valueType)
        Me.dataType = itemDataType
    End Sub
End Class
