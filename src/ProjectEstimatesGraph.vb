''' <summary>
''' Builds a line chart of estimate-at-completion series for one data type. The shared initialise
''' makes one graph for each cost, work or quantity item set that is still present and adds it to
''' the report list. Setup opens a progress window, fixes the period span, creates the worksheets,
''' writes dates along row 2, and forms the chart. Finish then writes one row per selected series
''' from row 3 down, adds each row to the chart, finishes the graph and closes the progress window.
''' Setup must run before Finish, because Finish relies on the period span, sheet and progress form
''' that Setup sets.
''' </summary>
Friend Class ProjectEstimatesGraph
    Inherits GraphBase

    ''' <summary>
    ''' Sheet layout: row 1 is the heading, row 2 holds the dates, and series rows start at row 3;
    ''' column 1 holds series names and values start in column 2.
    ''' </summary>
    Const HeadingRow As Integer = 1
    Const daterow As Integer = 2
    Const DataStartRow As Integer = 3

    Const HeadingCol As Integer = 1
    Const DataStartCol As Integer = 2

#Region "Data Structures"
    ''' <summary>
    ''' Options carries the shared Early and ToStatusOnly settings, while items carries the series
    ''' flags and data type for this one graph; both are set only in the constructor.
    ''' </summary>
    Private Options As ProjectEstimatesGraphOptions
    Private items As ProjectEstimatesGraphItems
#End Region

    ''' <summary>
    ''' Created in Setup and closed at the end of Finish; the bar reads 1 after Setup and 5, its
    ''' maximum, at the end of Finish.
    ''' </summary>
    Private progressForm As frmProgress

    ''' <summary>
    ''' Returns without adding anything when GraphOptions is Nothing. Cost, work and quantity are
    ''' checked in that order, so up to three graphs are added, all sharing GlobalOptions, calc, the
    ''' workbook and GraphOptions, but each with its own item set. A type whose item set is Nothing,
    ''' as after FinaliseOptions found no series selected, gets no graph.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal GraphOptions As ProjectEstimatesGraphOptions, ByVal book As Microsoft.Office.Interop.Excel.Workbook, ByVal calc As EVEngine.Calculation, ByVal reports As System.Collections.Generic.List(Of EVEngine.ReportBase))
        If (GraphOptions Is Nothing) Then Return

        If (GraphOptions.ReportOptions(valueType.typeCost) IsNot Nothing) Then
            Dim report As New ProjectEstimatesGraph(GlobalOptions, calc, book, GraphOptions, GraphOptions.ReportOptions(valueType.typeCost))
            reports.Add(report)
        End If

        If (GraphOptions.ReportOptions(valueType.typeWork) IsNot Nothing) Then
            Dim report As New ProjectEstimatesGraph(GlobalOptions, calc, book, GraphOptions, GraphOptions.ReportOptions(valueType.typeWork))
            reports.Add(report)
        End If

        If (GraphOptions.ReportOptions(valueType.typeQty) IsNot Nothing) Then
            Dim report As New ProjectEstimatesGraph(GlobalOptions, calc, book, GraphOptions, GraphOptions.ReportOptions(valueType.typeQty))
            reports.Add(report)
        End If
    End Sub

    ''' <summary>
    ''' Writes each selected series on its own row in a fixed order: IEAC1 to IEAC6, IEAC1(t) to
    ''' IEAC4(t), MEAC, EAC, BAC. Rows are consecutive, so unselected series leave no gaps; with
    ''' only IEAC2 and BAC selected, IEAC2 goes on row 3 and BAC on row 4. Each row gets its name in
    ''' column 1, Calc prints its values from column 2 across StartPeriod to EndPeriod, and the row
    ''' is then passed to AddRangeToChart with endoffset + 1 under that same name.
    ''' </summary>
    Public Overrides Sub Finish()
        Dim DfsItmName As String

        ' Starts at the first data row, just below the dates that Setup wrote on row 2.
        CurrentRow = DataStartRow
        If (items.IEAC1) Then
            ' With Early off, the label gets an "(L)" suffix; Early is also passed to Calc, so the
            ' label and the printed figures follow the same setting.
            If (Options.Early) Then
                DfsItmName = "IEAC1"
            Else
                DfsItmName = "IEAC1(L)"
            End If
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintIEAC1(items.dataType, Options.Early, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName)
            CurrentRow = CurrentRow + 1
        End If
        If (items.IEAC2) Then
            If (Options.Early) Then
                DfsItmName = "IEAC2"
            Else
                DfsItmName = "IEAC2(L)"
            End If
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintIEAC2(items.dataType, Options.Early, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName)
            CurrentRow = CurrentRow + 1
        End If
        If (items.IEAC3) Then
            If (Options.Early) Then
                DfsItmName = "IEAC3"
            Else
                DfsItmName = "IEAC3(L)"
            End If
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintIEAC3(items.dataType, Options.Early, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName)
            CurrentRow = CurrentRow + 1
        End If
        If (items.IEAC4) Then
            If (Options.Early) Then
                DfsItmName = "IEAC4"
            Else
                DfsItmName = "IEAC4(L)"
            End If
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintIEAC4(items.dataType, Options.Early, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName)
            CurrentRow = CurrentRow + 1
        End If
        If (items.IEAC5) Then
            If (Options.Early) Then
                DfsItmName = "IEAC5"
            Else
                DfsItmName = "IEAC5(L)"
            End If
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintIEAC5(items.dataType, Options.Early, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName)
            CurrentRow = CurrentRow + 1
        End If
        If (items.IEAC6) Then
            If (Options.Early) Then
                DfsItmName = "IEAC6"
            Else
                DfsItmName = "IEAC6(L)"
            End If
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintIEAC6(items.dataType, Options.Early, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName)
            CurrentRow = CurrentRow + 1
        End If
        If (items.IEAC1t) Then
            If (Options.Early) Then
                DfsItmName = "IEAC1(t)"
            Else
                DfsItmName = "IEAC1(t)(L)"
            End If
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintIEAC1t(items.dataType, Options.Early, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName)
            CurrentRow = CurrentRow + 1
        End If
        If (items.IEAC2t) Then
            If (Options.Early) Then
                DfsItmName = "IEAC2(t)"
            Else
                DfsItmName = "IEAC2(t)(L)"
            End If
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintIEAC2t(items.dataType, Options.Early, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName)
            CurrentRow = CurrentRow + 1
        End If
        If (items.IEAC3t) Then
            If (Options.Early) Then
                DfsItmName = "IEAC3(t)"
            Else
                DfsItmName = "IEAC3(t)(L)"
            End If
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintIEAC3t(items.dataType, Options.Early, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName)
            CurrentRow = CurrentRow + 1
        End If
        If (items.IEAC4t) Then
            If (Options.Early) Then
                DfsItmName = "IEAC4(t)"
            Else
                DfsItmName = "IEAC4(t)(L)"
            End If
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintIEAC4t(items.dataType, Options.Early, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName)
            CurrentRow = CurrentRow + 1
        End If
        If (items.MEAC) Then
            If (Options.Early) Then
                DfsItmName = "MEAC"
            Else
                DfsItmName = "MEAC(L)"
            End If
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintMEAC(items.dataType, Options.Early, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName)
            CurrentRow = CurrentRow + 1
        End If
        ' EAC and BAC have fixed labels, Calc is not given Early for them, and both lines are
        ' drawn with the LineColours.EAC colour.
        If (items.EAC) Then
            DfsItmName = "EAC"
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintEAC(items.dataType, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, DfsItmName, LineColours.EAC)
            CurrentRow = CurrentRow + 1
        End If
        If (items.BAC) Then
            DfsItmName = "BAC"
            DestSheet.Cells(CurrentRow, HeadingCol).Value = DfsItmName
            Calc.PrintBAC(items.dataType, StartPeriod, EndPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
            AddRangeToChart(DataStartCol, CurrentRow, DataStartCol, EndOffset + 1, DfsItmName, LineColours.EAC)
            CurrentRow = CurrentRow + 1
        End If
        ' Runs only after every series has been added; the label text is built from the data type
        ' together with Calc's scaling for that type.
        finishGraph("Period", Constants_Renamed.strlDataType(items.dataType, Calc.GetScaling(items.dataType), Calc))
        ' Progress jumps from 1 straight to the maximum of 5 just before the window is closed.
        progressForm.ProgressBar1.Value = 5
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

    ''' <summary>
    ''' StartPeriod is -1 in every case; EndPeriod is Calc's status period when ToStatusOnly is set
    ''' and its last period otherwise. The worksheets are created before the dates are written into
    ''' them, and the chart is formed before the offsets that Finish passes to AddRangeToChart are
    ''' calculated.
    ''' </summary>
    Public Overrides Sub Setup()
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        progressForm.ProgressBar1.Maximum = 5

        StartPeriod = -1
        If (Options.ToStatusOnly) Then
            EndPeriod = Calc.statusPeriod
        Else
            EndPeriod = Calc.lastperiod
        End If

        progressForm.Show()
        ' Create worksheets of data and graph
        CreateWorkSheets()

        ' Enter the dates along top of work sheet
        CreateDates(DataStartCol, daterow, StartPeriod, EndPeriod)

        ' Form the chart
        setupGraph()

        ' Calculate offsets
        setupOffsets()

        progressForm.ProgressBar1.Value = 1
    End Sub

    ''' <summary>
    ''' Tells the base to draw a line graph, names the report and sets the graph name to PEG, then
    ''' appends a suffix taken from reportItems.dataType. reportItems must not be Nothing, since its
    ''' dataType is read here; initialise only constructs with item sets it has checked are present.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As EVEngine.Calculation, ByVal destBook As Microsoft.Office.Interop.Excel.Workbook, ByVal reportOptions As ProjectEstimatesGraphOptions, ByVal reportItems As ProjectEstimatesGraphItems)
        MyBase.New(GlobalOptions, calc, destBook, GraphType.Line)
        items = reportItems
        Options = reportOptions
        ReportName = "Project Estimate Graph"
        DestGraphName = "PEG"
        AppendDataTypeSuffix(reportItems.dataType)
    End Sub
End Class
