Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The report infrastructure (ReportDriver, ReportBase, GraphBase) run on the sample book, and a
''' report book saved to .xlsx and opened again.
''' </summary>
Public Class ReportInfrastructureTests

    ' Sample book: Design 1-Jan..29-Feb-2024, BAC 1000, 75% done; Build 1-Feb..30-Apr-2024,
    ' BAC 3000, 25% done; status date 15-Mar-2024, so the last complete (status) period ends
    ' 29-Feb-2024. Monthly periods: 0 = Jan, 1 = Feb, 2 = Mar, 3 = Apr.

    ''' <summary>
    ''' Options that run the cost, work and quantity Performance Summary Reports asked for.
    ''' </summary>
    Private Shared Function SummaryOptions(ByVal ParamArray types() As valueType) As GlobalReportOptions
        Dim opts As New GlobalReportOptions
        opts.SummaryReportOpts = New SummaryReportOptions
        For Each t In types
            opts.SummaryReportOpts(t).Indicies_E = True
        Next
        opts.SummaryReportOpts.FinaliseOptions()
        Return opts
    End Function

    ''' <summary>
    ''' The row of the summary sheet whose code column (3) holds code.
    ''' </summary>
    Private Shared Function CodeRow(ByVal ws As Excel.Worksheet, ByVal code As String) As Integer
        For r = 9 To 60
            If CStr(ws.Cells(r, 3).Value) = code Then Return r
        Next
        Throw New Xunit.Sdk.XunitException("No row " & code)
    End Function

    <Fact>
    Public Sub SummaryReportSheetHoldsCalculatedValues()
        Harness.Run(Sub()
                        CloseAll()
                        Dim calc = Harness.Calculate(SampleBook())
                        Dim book = ExcelApp.Workbooks.Add()
                        ReportDriver.RunReports(SummaryOptions(valueType.typeCost), calc, book)
                        Dim ws As Excel.Worksheet = book.Worksheets("PSR - Cst")

                        Assert.Equal("Performance Summary Report - Monthly As at 29-Feb-2024", ws.Cells(1, 1).Value)
                        Assert.Equal("Project: Demo", ws.Cells(3, 1).Value)
                        Assert.Equal(3, calc.lastperiod)
                        ' Dates in row 8 from column 4: one period end per column, period 0 to the last.
                        Dim ends = {#1/31/2024#, #2/29/2024#, #3/31/2024#, #4/30/2024#}
                        For p = 0 To 3
                            Assert.Equal(ends(p), ws.Cells(8, 4 + p).Value)
                        Next
                        Assert.Null(ws.Cells(8, 8).Value)

                        ' The report sums the tasks the driver fed it; the calculation keeps its own totals.
                        Dim pvRow = CodeRow(ws, "PV"), evRow = CodeRow(ws, "EV")
                        For p = 0 To 3
                            Assert.Equal(calc.PVval(p, valueType.typeCost), CDbl(ws.Cells(pvRow, 4 + p).Value), 6)
                            Assert.Equal(calc.EVval(p, valueType.typeCost, True), CDbl(ws.Cells(evRow, 4 + p).Value), 6)
                        Next
                        ' By hand: to 29-Feb Design is all planned and Build 29 of its 90 days.
                        Assert.Equal(1000 + 3000 * 29 / 90, CDbl(ws.Cells(pvRow, 5).Value), 6)
                        Assert.Equal(4000.0, CDbl(ws.Cells(pvRow, 7).Value), 6)
                        ' At the status period EV = 75% of 1000 + 25% of 3000.
                        Assert.Equal(1500.0, CDbl(ws.Cells(evRow, 5).Value), 6)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SheetNamesCarryModePrefixAndValueTypeSuffix()
        Harness.Run(Sub()
                        CloseAll()
                        Dim calc = Harness.Calculate(SampleBook())

                        Dim opts = SummaryOptions(valueType.typeCost, valueType.typeWork, valueType.typeQty)
                        opts.CashPosition = True
                        opts.CumulativeSCurveOpts = New CumulativeSCurveOptions
                        opts.CumulativeSCurveOpts(valueType.typeCost).PV = True
                        opts.CumulativeSCurveOpts.FinaliseOptions()
                        Dim book = ExcelApp.Workbooks.Add()
                        ReportDriver.RunReports(opts, calc, book)
                        Dim names = book.Sheets.Cast(Of Object)().Select(Function(s) CStr(s.Name)).ToList()
                        For Each n In {"CP-PSR - Cst", "CP-PSR - Wrk", "CP-PSR - Qty", "grCP-CumS", "CP-CumS - Cst"}
                            Assert.Contains(n, names)
                        Next

                        ' Investment analysis takes its own prefix, even with cash position set.
                        opts = SummaryOptions(valueType.typeCost)
                        opts.CashPosition = True
                        opts.InvestmentAnalysis = True
                        book = ExcelApp.Workbooks.Add()
                        ReportDriver.RunReports(opts, calc, book)
                        Assert.Equal("IA-PSR - Cst", CType(book.Worksheets(1), Excel.Worksheet).Name)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Options that run the cost S-curve, which writes its dates in row 2 from column 2, from
    ''' period -1 to the last period.
    ''' </summary>
    Private Shared Function SCurveOptions() As GlobalReportOptions
        Dim opts As New GlobalReportOptions
        opts.CumulativeSCurveOpts = New CumulativeSCurveOptions
        opts.CumulativeSCurveOpts(valueType.typeCost).PV = True
        opts.CumulativeSCurveOpts.FinaliseOptions()
        Return opts
    End Function

    <Fact>
    Public Sub CreateDatesRunsFromPeriodBeforeFirstToLast()
        Harness.Run(Sub()
                        CloseAll()
                        Dim book = ExcelApp.Workbooks.Add()
                        ReportDriver.RunReports(SCurveOptions(), Harness.Calculate(SampleBook()), book)
                        Dim ws As Excel.Worksheet = book.Worksheets("grCumS")
                        ' Period -1 is the month before the first task starts.
                        Assert.Equal(#12/31/2023#, ws.Cells(2, 2).Value)
                        Assert.Equal(#1/31/2024#, ws.Cells(2, 3).Value)
                        Assert.Equal(#4/30/2024#, ws.Cells(2, 6).Value)
                        Assert.Null(ws.Cells(2, 7).Value)
                    End Sub)
    End Sub

    <Fact>
    Public Sub CreateDatesNamesQuarters()
        Harness.Run(Sub()
                        CloseAll()
                        Dim quarterly As New CalculationOptions
                        quarterly.calculationtype.setCalculation(periodCalculations.CalculationType.Quarterly)
                        Dim book = ExcelApp.Workbooks.Add()
                        ReportDriver.RunReports(SCurveOptions(), Harness.Calculate(SampleBook(), quarterly), book)
                        Dim ws As Excel.Worksheet = book.Worksheets("grCumS")
                        ' The tasks run from January to April 2024: Q1 and Q2, with Q4 2023 before them.
                        Assert.Equal("Q4 2023", ws.Cells(2, 2).Value)
                        Assert.Equal("Q1 2024", ws.Cells(2, 3).Value)
                        Assert.Equal("Q2 2024", ws.Cells(2, 4).Value)
                        Assert.Null(ws.Cells(2, 5).Value)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ReportBookSavedAsXlsxOpensWithSameValues()
        Harness.Run(Sub()
                        CloseAll()
                        Dim calc = Harness.Calculate(SampleBook())
                        Dim book = ExcelApp.Workbooks.Add()
                        ReportDriver.RunReports(SummaryOptions(valueType.typeCost), calc, book)
                        Dim before = SheetValues(book)
                        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "eve" & Guid.NewGuid().ToString("N") & ".xlsx")
                        book.SaveAs(path)
                        book.Close()
                        Try
                            Dim after = SheetValues(ExcelApp.Workbooks.Open(path))
                            Assert.Equal(before.Keys, after.Keys)
                            For Each name In before.Keys
                                Assert.Equal(before(name), after(name))
                            Next
                        Finally
                            CloseAll()
                            IO.File.Delete(path)
                        End Try
                    End Sub)
    End Sub

    ''' <summary>
    ''' Every worksheet's cells from A1 to the end of its used range, by sheet name.
    ''' </summary>
    Private Shared Function SheetValues(ByVal book As Excel.Workbook) As Dictionary(Of String, Object(,))
        Dim values As New Dictionary(Of String, Object(,))
        For Each ws As Excel.Worksheet In book.Worksheets
            Dim used = ws.UsedRange
            Dim last As Excel.Range = ws.Cells(used.Row + used.Rows.Count - 1, used.Column + used.Columns.Count - 1)
            values(ws.Name) = CType(ws.Range(ws.Cells(1, 1), last).Value, Object(,))
        Next
        Return values
    End Function
End Class
