Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The project jobs of the ribbon, run as the host program runs them.
''' </summary>
Public Class ProjectJobsTests
    ''' <summary>
    ''' Creates a book through the ribbon, checks that its control sheet is very hidden and holds 36
    ''' in B1, then makes it look like a version 1 book and checks that SetupBook raises B1 back to
    ''' 36.
    ''' </summary>
    <Fact>
    Public Sub NewEmptyProjectMakesAnEVEBook()
        Harness.Run(Sub()
                        CloseAll()
                        Click("New Empty Project")
                        Dim wb = ExcelApp.ActiveWorkbook
                        Assert.True(MenuActions.IsEVEBook(wb))
                        Dim control As Excel.Worksheet = wb.Worksheets("Control4")
                        Assert.Equal(Excel.XlSheetVisibility.xlSheetVeryHidden, control.Visible)
                        Assert.Equal(36.0, CDbl(control.Range("B1").Value))
                        ' A version 1 book, whose CA lookup is still "OBS Data", is brought up to date when opened.
                        control.Range("B1").Value = 1
                        ' Setting B1 to 1 and deleting the "CA Data" sheet together is what makes
                        ' the book look like version 1, so SetupBook has to take its upgrade path
                        ' instead of leaving the book as it is.
                        CType(wb.Worksheets("CA Data"), Excel.Worksheet).Delete()
                        Dim file As New evefile
                        file.SetupBook(wb)
                        Assert.Equal(36.0, CDbl(control.Range("B1").Value))
                    End Sub)
    End Sub

    <Fact>
    Public Sub CsvImportWritesEachTaskRow()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim ws = file.datasheet
                        ' Inputcolumns values get 1 added here, so they are taken as zero-based
                        ' against Excel's one-based columns; rows 2 and 3 hold the two tasks in
                        ' order.
                        Assert.Equal("Design", ws.Cells(2, Inputcolumns.ColDescription + 1).Value)
                        Assert.Equal("Build", ws.Cells(3, Inputcolumns.ColDescription + 1).Value)
                        Assert.Equal(3300.0, CDbl(ws.Cells(3, Inputcolumns.ColEAC + 1).Value))
                        Assert.Equal("CA2", ws.Cells(3, 34).Value) ' column 34: CA
                        ' An empty row 4 shows that the import writes no row beyond the last task.
                        Assert.Null(ws.Cells(4, Inputcolumns.ColDescription + 1).Value)
                        ' Closing the import type form ends a second import with the rows kept.
                        Answer("SelectImportType", AddressOf PressCancel)
                        ' openDataFile returns False once the type form is cancelled, and row 2
                        ' still reading "Design" afterwards shows the earlier rows were not
                        ' cleared.
                        Assert.False(file.openDataFile(WriteCsv(#3/15/2024#, "Test|2024-05-01|2024-06-30|0|500|500|500|3|CA3")))
                        Assert.Equal("Design", ws.Cells(2, Inputcolumns.ColDescription + 1).Value)
                        Dim calc = Harness.Calculate(file)
                        Assert.Equal(#3/15/2024#, calc.ActualStatusDate)
                        ' A CA's terms cell holding only a space counts as blank.
                        file.CADataSheet.Cells(4, 9).Value = " "
                        ' This calculation is only required not to throw with the space-only cell;
                        ' its result is not checked.
                        Harness.Calculate(file)
                    End Sub)
    End Sub

    <Fact>
    Public Sub UnapprovedVariationCountsOnceInThousands()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim ws = file.datasheet
                        ws.Cells(2, 19).Value = 100 ' cost variation
                        ws.Cells(2, 20).Value = 200 ' SP variation
                        ws.Cells(2, 32).Value = "Not Approved"
                        Dim options As New CalculationOptions
                        options.CostUnits = UnitScale.Thousands
                        options.IncludeUnaprovedVariances = True
                        Dim calc = Harness.Calculate(file, options)
                        ' The sample book's BAC is 1000 + 3000 = 4000; adding the 100 cost
                        ' variation once gives 4100, which is 4.1 in thousands, while counting it
                        ' twice would give 4.2.
                        Assert.Equal(4.1, calc.BAC(0, valueType.typeCost), 6)
                        Assert.Equal(5.0, calc.SP(0), 6)
                    End Sub)
    End Sub

    <Fact>
    Public Sub CATotalsKeepBAC2QuantityApart()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim ws = file.datasheet
                        ' Row 2 belongs to CA1, so its BACQ of 10 and BACQ2 of 12 must reach that
                        ' CA's totals as two separate values.
                        ws.Cells(2, 27).Value = 10 ' BACQ
                        ws.Cells(2, 28).Value = 12 ' BACQ2
                        ws.Cells(2, 29).Value = 10 ' EACQ
                        ' filteredCACollection is looked up by CA code, and the two asserts check
                        ' that neither quantity overwrites the other.
                        Dim ca = Harness.Calculate(file).filteredCACollection("CA1")
                        Assert.Equal(10.0, ca.bacqValue, 6)
                        Assert.Equal(12.0, ca.BACQ2value, 6)
                    End Sub)
    End Sub

    <Fact>
    Public Sub HistoricalDataRewritesEarlyAndLateSPAlike()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim calc = Harness.Calculate(file)
                        ' The historical data is filled from a first, plain calculation; only the
                        ' second calculation, run with options.historical set, is expected to
                        ' report useHistorical.
                        Call New historical(calc).populateHistoricalData(calc)
                        Dim options As New CalculationOptions
                        options.historical = True
                        calc = Harness.Calculate(file, options)
                        Assert.True(calc.useHistorical)
                        ' Early and late dates are the same, so both SP rows must stay equal.
                        For p = 0 To calc.lastperiod
                            Assert.Equal(calc.PeriodTotals(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPEarly, p),
                                         calc.PeriodTotals(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPLate, p), 6)
                        Next
                    End Sub)
    End Sub

    ''' <summary>
    ''' A new NonZeroArray has no elements, and UBound sits one below LBound, so a For loop from
    ''' LBound to UBound runs zero times.
    ''' </summary>
    <Fact>
    Public Sub EmptyNonZeroArrayHasAnEmptyRange()
        Dim periods As New NonZeroArray(Of Double)
        Assert.Equal(periods.LBound - 1, periods.UBound)
    End Sub
End Class
