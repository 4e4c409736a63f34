' Writes a chosen set of performance indices for one data type into a worksheet and plots them as
' a line chart. initialise makes one report for each of the cost, work and quantity option sets
' that is not Nothing, and adds it to the shared reports list. Setup opens a progress window,
' builds the sheet, the date row and the chart, and fixes the period range. Finish then writes two
' rows for each enabled index: actual values up to the status period, and estimated values from
' there to the end. It links them as pre- and post-status chart ranges, so Setup must run first.
Imports Excel = Microsoft.Office.Interop.Excel

Class PerformanceIndexGraph
  Inherits GraphBase

  ''' <summary>
  ''' Sheet layout: dates go in row daterow from DataStartCol, index names go in HeadingCol, and
  ''' data rows start at DataStartRow, two rows per enabled index.
  ''' </summary>
  Private Const HeadingRow As Integer = 1
  Private Const daterow As Integer = 2
  Private Const DataStartRow As Integer = 3

  Private Const HeadingCol As Integer = 1
  ''' <summary>
  ''' Dates and actual-value rows both start in this column, so the first value of each row sits
  ''' under the first date.
  ''' </summary>
  Private Const DataStartCol As Integer = 2

  ''' <summary>
  ''' Supplies the data type and the on/off flags; each True flag adds a pair of rows and a chart
  ''' line in Finish.
  ''' </summary>
  Private items As PerformanceIndexGraphItems
  ''' <summary>
  ''' Created in Setup and closed at the end of Finish, so Finish fails if Setup has not run. Its
  ''' bar is set to 1 after Setup and to its maximum of 5 when Finish is done.
  ''' </summary>
  Private progressForm As frmProgress

  ''' <summary>
  ''' Checks the three data types in the order cost, work, quantity, so the reports are appended in
  ''' that order. PerformanceIndexGraphOptions.FinaliseOptions sets a slot to Nothing when none of
  ''' its flags is on, so a data type with nothing selected gets no report. If GraphOptions itself
  ''' is Nothing, nothing is added.
  ''' </summary>
  Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal GraphOptions As PerformanceIndexGraphOptions, ByVal book As Excel.Workbook, ByVal calc As Calculation, ByVal reports As List(Of ReportBase))
    If GraphOptions Is Nothing Then Exit Sub
    Dim newreport As PerformanceIndexGraph
    If Not GraphOptions.ReportOptions(valueType.typeCost) Is Nothing Then
      ' Each report gets the same calculation and workbook, and differs only in the items object,
      ' which carries its data type.
      newreport = New PerformanceIndexGraph(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeCost))
      reports.Add(newreport)
    End If
    If Not GraphOptions.ReportOptions(valueType.typeWork) Is Nothing Then
      newreport = New PerformanceIndexGraph(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeWork))
      reports.Add(newreport)
    End If
    If Not GraphOptions.ReportOptions(valueType.typeQty) Is Nothing Then
      newreport = New PerformanceIndexGraph(GlobalOptions, calc, book, GraphOptions.ReportOptions(valueType.typeQty))
      reports.Add(newreport)
    End If
  End Sub

  ''' <summary>
  ''' The blocks run in a fixed order, and CurrentRow advances only inside a block that runs, so
  ''' disabled indices leave no gap. For example, with only SPI_E and CPI_E set, SPI fills rows 3
  ''' and 4 and the CPI label fills rows 5 and 6. The chart is finished only after every series has
  ''' been added.
  ''' </summary>
  Public Overrides Sub Finish()
    ' Resets the row counter so the layout always starts at DataStartRow, whatever CurrentRow held
    ' before.
    CurrentRow = DataStartRow
    Dim ls As Excel.Series
    Dim indexname As String

    ' Every block follows the same pattern. Row CurrentRow gets the name and actual values from
    ' StartPeriod to Calc.statusPeriod, starting in DataStartCol. Row CurrentRow + 1 gets the
    ' estimated values from Calc.statusPeriod to EndPeriod, starting statusoffset columns to the
    ' right. The second range begins at the period where the first one ends.
    If items.SPI_E Then
      indexname = "SPI"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      ' True is passed for each _E flag; the matching _L block calls the same method with False.
      Calc.PrintSPI(items.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintSPI(items.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ' The pre-status series returned here is handed to AddPostStatusRangeToChart along with the
      ' same name and colour, so the estimated row is added against it rather than as an unrelated
      ' line. Both calls use the same column arguments, DataStartCol and endoffset + 1.
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname, LineColours.SPI_E)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, LineColours.SPI_E, ls)
      ' Two rows are consumed per index: one actual and one estimated.
      CurrentRow += 2
    End If

    If items.SPI_L Then
      indexname = "SPI(L)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      ' Same as the SPI block except that it passes False, and it is labelled and coloured as the
      ' (L) variant.
      Calc.PrintSPI(items.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintSPI(items.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname, LineColours.SPI_L)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, LineColours.SPI_L, ls)
      CurrentRow += 2
    End If

    ' The SPI(t) pair reuses the SPI line colours, SPI_E here and SPI_L below, instead of having
    ' colours of its own.
    If items.SPIt_E Then
      indexname = "SPI(t)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintSPIt(items.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintSPIt(items.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname, LineColours.SPI_E)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, LineColours.SPI_E, ls)
      CurrentRow += 2
    End If

    If items.SPIt_L Then
      indexname = "SPI(t)(L)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintSPIt(items.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintSPIt(items.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname, LineColours.SPI_L)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, LineColours.SPI_L, ls)
      CurrentRow += 2
    End If

    If items.CPI_E Then
      ' Unlike the fixed labels of the other indices, the CPI label comes from strCPI_E and
      ' depends on the report's data type.
      indexname = strCPI_E(items.dataType)
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintCPI(items.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintCPI(items.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname, LineColours.CPI_E)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, LineColours.CPI_E, ls)
      CurrentRow += 2
    End If

    If items.CPI_L Then
      ' The label comes from strCPI_L for the same data type, and the rows and colours follow the
      ' CPI_E block.
      indexname = strCPI_L(items.dataType)
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintCPI(items.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintCPI(items.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname, LineColours.CPI_L)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, LineColours.CPI_L, ls)
      CurrentRow += 2
    End If

    ' From this block on, no colour is passed to either chart call, so these lines take whatever
    ' colour the overloads without one choose.
    If items.SRI_E Then
      indexname = "SRI"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintSRI(items.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintSRI(items.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.SRI_L Then
      indexname = "SRI(L)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintSRI(items.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintSRI(items.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.SPSPI_E Then
      indexname = "SPSPI"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      ' SPSPI and PPI are printed without items.dataType, unlike the other indices; only the
      ' boolean and the period range vary.
      Calc.PrintSPSPI(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintSPSPI(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.SPSPI_L Then
      indexname = "SPSPI(L)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintSPSPI(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintSPSPI(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.PPI_E Then
      indexname = "PPI"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintPPI(True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintPPI(True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.PPI_L Then
      indexname = "PPI(L)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintPPI(False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintPPI(False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.TCPI_BAC_E Then
      indexname = "TCPI(BAC)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      ' The TCPI(BAC) and TCPI(EAC) pairs use separate Calc methods, but follow the same
      ' True/False and row-pair rules as the blocks above.
      Calc.PrintTCPIbac(items.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintTCPIbac(items.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.TCPI_BAC_L Then
      indexname = "TCPI(BAC)(L)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintTCPIbac(items.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintTCPIbac(items.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.TCPI_EAC_E Then
      indexname = "TCPI(EAC)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintTCPIeac(items.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintTCPIeac(items.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.TCPI_EAC_L Then
      indexname = "TCPI(EAC)(L)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintTCPIeac(items.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintTCPIeac(items.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.TSPI_PD_E Then
      indexname = "TSPI (PD)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      ' The TSPI (PD) and TSPI (ED) pairs also take the data type and the E/L flag, and are
      ' charted without a colour argument.
      Calc.PrintTSPIpd(items.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintTSPIpd(items.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.TSPI_PD_L Then
      indexname = "TSPI(PD)(L)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintTSPIpd(items.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintTSPIpd(items.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.TSPI_ED_E Then
      indexname = "TSPI (ED)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintTSPIed(items.dataType, True, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintTSPIed(items.dataType, True, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    If items.TSPI_ED_L Then
      indexname = "TSPI(ED)(L)"
      DestSheet.Cells(CurrentRow, HeadingCol).Value = indexname
      DestSheet.Cells(CurrentRow + 1, HeadingCol).Value = indexname & " (Estimated)"
      Calc.PrintTSPIed(items.dataType, False, StartPeriod, Calc.statusPeriod, DestSheet.Cells(CurrentRow, DataStartCol))
      Calc.PrintTSPIed(items.dataType, False, Calc.statusPeriod, EndPeriod, DestSheet.Cells(CurrentRow + 1, statusoffset + DataStartCol))
      ls = AddPreStatusRangeToChart(DataStartCol, CurrentRow, DataStartCol, endoffset + 1, indexname)
      AddPostStatusRangeToChart(DataStartCol, CurrentRow + 1, DataStartCol, endoffset + 1, indexname, ls)
      CurrentRow += 2
    End If

    ' Runs once all series are in place. The bar goes straight from 1 to 5 because nothing between
    ' Setup and this point updates it.
    FinishGraph("Period", "Index")
    progressForm.ProgressBar1.Value = 5
    ' Closes the window through the same shared helper that created it in Setup.
    progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
  End Sub

  ''' <summary>
  ''' Prepares everything Finish writes into. StartPeriod and EndPeriod set here bound both the date
  ''' row and every Print call in Finish.
  ''' </summary>
  Public Overrides Sub Setup()
    progressForm = progressWindowLocation.GetSharedInstance.NewWindow(reportname)
    ' The bar runs to 5, the value Finish sets just before closing the window.
    progressForm.ProgressBar1.Maximum = 5

    StartPeriod = -1
    ' The estimated rows in Finish run up to this last period of the calculation.
    EndPeriod = Calc.lastperiod

    ' The window is shown before the sheet and chart are built, and moves to 1 once they are
    ' ready.
    progressForm.Show()
    CreateWorkSheets()
    ' Writes the dates for StartPeriod to EndPeriod into row daterow, starting in the same column
    ' Finish uses for the actual rows.
    CreateDates(daterow, DataStartCol, StartPeriod, EndPeriod)
    setupGraph()
    ' Runs after the graph is set up and before the progress update. Finish reads statusoffset and
    ' endoffset when placing rows and chart ranges.
    setupOffsets()
    progressForm.ProgressBar1.Value = 1
  End Sub

  ''' <summary>
  ''' One instance serves one data type. reportItems gives Finish its flags and gives the report its
  ''' data type.
  ''' </summary>
  Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal calc As Calculation, ByVal destBook As Excel.Workbook, ByVal reportItems As PerformanceIndexGraphItems)
    ' The base is built as a line graph; Finish adds one line per enabled index, or a linked
    ' pre/post pair.
    MyBase.New(GlobalOptions, calc, destBook, GraphType.[Line])
    items = reportItems
    ' These chart flags are set here so they are in place before Setup and Finish build the chart.
    Me.NoScaleYAxis = True
    Me.ForceIntegerScale = False
    ReportName = "Performance Index Graph"
    DestGraphName = "PIG"
    ' Uses the items' data type, so each report that initialise creates for cost, work or quantity
    ' gets a suffix for its own type.
    AppendDataTypeSuffix(reportItems.dataType)
  End Sub
End Class
