Imports System.Reflection
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The Project/Cost Management Reports and Investment Analysis jobs: the forms' OK code sets the
''' report options, then MenuActions.RunPMR and RunInvestmentAnalysis write the reports on a
''' calculation that begins behind the licence check.
''' </summary>
Public Class ManagementReportsTests

    ' Sample book: Design 1-Jan..29-Feb-2024 in CA1, BAC 1000, EAC 1100, 75% done; Build
    ' 1-Feb..30-Apr-2024 in CA2, BAC 3000, EAC 3300, 25% done; status date 15-Mar-2024, so the
    ' status period is February. Monthly periods: 0 = Jan, 1 = Feb, 2 = Mar, 3 = Apr.

    ''' <summary>
    ''' Presses the form's OK as a click does; a form left open keeps DialogResult None. The forms
    ''' are not shown: their Load previews the chosen file with a full calculation, which without a
    ''' key stops at the licence check, so the tests set what Load would set.
    ''' </summary>
    Private Shared Sub PressOKUnshown(ByVal f As Form, Optional ByVal result As DialogResult = DialogResult.OK)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.AcceptButton, {EventArgs.Empty})
        Assert.Equal(result, f.DialogResult)
    End Sub

    ''' <summary>
    ''' The PMR form as its Load leaves it (no report ticked, groupings and metrics fields at their
    ''' first choices), writing into a new book.
    ''' </summary>
    Private Shared Function NewPMRForm() As ProjectManagementReports
        Dim frm As New ProjectManagementReports
        frm.GlobalReportOpts = New GlobalReportOptions
        frm.options = New CalculationOptions
        frm.destBookName = ""
        frm.Grouping1.SelectedIndex = 2
        frm.Grouping2.SelectedIndex = 1
        frm.Grouping3.SelectedIndex = 0
        frm.Grouping4.SelectedIndex = 0
        frm.MetricType.SelectedIndex = 0
        frm.MetricRowField.SelectedIndex = 0
        frm.MetricColField.SelectedIndex = 1
        Return frm
    End Function

    ''' <summary>
    ''' The row of ws from firstRow on whose column keyCol holds key.
    ''' </summary>
    Private Shared Function RowOf(ByVal ws As Excel.Worksheet, ByVal firstRow As Integer, ByVal keyCol As Integer, ByVal key As String, Optional ByVal col2 As Integer = 0, Optional ByVal key2 As String = "") As Integer
        For r = firstRow To firstRow + 60
            If CStr(ws.Cells(r, keyCol).Value) = key AndAlso (col2 = 0 OrElse CStr(ws.Cells(r, col2).Value) = key2) Then Return r
        Next
        Throw New Xunit.Sdk.XunitException("No row " & key & " " & key2 & " in " & ws.Name)
    End Function

    ''' <summary>
    ''' The column of ws whose heading in row holds heading, or 0.
    ''' </summary>
    Private Shared Function ColOf(ByVal ws As Excel.Worksheet, ByVal row As Integer, ByVal heading As String) As Integer
        For c = 1 To 60
            If CStr(ws.Cells(row, c).Value) = heading Then Return c
        Next
        Return 0
    End Function

    <Fact>
    Public Sub ButtonsOpenTheirFormsAndStopAtTheLicenceCheck()
        Harness.Run(Sub()
                        CloseAll()
                        SampleBook()
                        For Each job In {"Project/Cost Management Reports", "Investment Analysis"}
                            Dim licence = False
                            ' The form's Load previews the active book, which reaches the licence check.
                            Answer("frmValidationCode", Sub(f)
                                                            licence = True
                                                            PressCancel(f)
                                                        End Sub)
                            Answer(If(job.StartsWith("Project"), "ProjectManagementReports", "frmInvestmentAnalysis"), AddressOf PressCancel)
                            Click(job)
                            Assert.True(licence, job & " did not reach the licence check")
                            Assert.Equal(1, ExcelApp.Workbooks.Count)
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub PmrRunWritesCostManagementAndMetricsSheets()
        Harness.Run(Sub()
                        CloseAll()
                        Dim calc = Harness.Calculate(SampleBook())
                        Dim frm = NewPMRForm()
                        ' Cost management report by CA with the form's ticked measures and SPV, and
                        ' the BAC metrics of each CA by OBS.
                        frm.EnableCMR.Checked = True
                        frm.Grouping2.SelectedIndex = 0
                        frm.chkCSTcdrSPVE.Checked = True
                        frm.EnableMetricsReport.Checked = True
                        frm.MetricCost.Checked = True
                        PressOKUnshown(frm)
                        MenuActions.RunPMR(frm, calc)
                        Assert.Equal(2, ExcelApp.Workbooks.Count)
                        Dim book = ExcelApp.ActiveWorkbook

                        Dim cmr As Excel.Worksheet = book.Worksheets("CMR")
                        Assert.Equal("Cost Management Report: By CA - Monthly As at 29-Feb-2024", cmr.Cells(1, 1).Value)
                        Dim caCol = ColOf(cmr, 8, "CA")
                        Assert.Equal(0, ColOf(cmr, 8, "SPV(L)"))
                        ' By hand at the status period: PV is all of Design and 29 of Build's 90 days,
                        ' EV and AC are the percent done of BAC and of EAC, SPV = PV - AC.
                        Dim expected = New Dictionary(Of String, Double()) From {
                            {"CA1", {1000, 1100, 750, 1000, 0.75 * 1100}},
                            {"CA2", {3000, 3300, 750, 3000 * 29 / 90, 0.25 * 3300}}}
                        For Each ca In expected.Keys
                            Dim r = RowOf(cmr, 9, caCol, ca)
                            Dim v = expected(ca)
                            Assert.Equal(v(0), CDbl(cmr.Cells(r, ColOf(cmr, 8, "BAC")).Value), 6)
                            Assert.Equal(v(1), CDbl(cmr.Cells(r, ColOf(cmr, 8, "EAC")).Value), 6)
                            Assert.Equal(v(2), CDbl(cmr.Cells(r, ColOf(cmr, 8, "EV")).Value), 6)
                            Assert.Equal(v(3), CDbl(cmr.Cells(r, ColOf(cmr, 8, "PV")).Value), 6)
                            Assert.Equal(v(4), CDbl(cmr.Cells(r, ColOf(cmr, 8, "AC")).Value), 6)
                            Assert.Equal(v(3) - v(4), CDbl(cmr.Cells(r, ColOf(cmr, 8, "SPV")).Value), 6)
                        Next
                        Dim totals = RowOf(cmr, 9, caCol - 1, "Totals")
                        Assert.Equal(1500.0, CDbl(cmr.Cells(totals, ColOf(cmr, 8, "EV")).Value), 6)

                        ' Metrics: one row per CA, their BAC, the total and each CA's share.
                        Dim metrics As Excel.Worksheet = book.Worksheets("Metrics - Cst")
                        Assert.Equal("Metrics Report - BAC - Monthly As at 29-Feb-2024", metrics.Cells(1, 1).Value)
                        Dim totalCol = ColOf(metrics, 9, "Total"), shareCol = ColOf(metrics, 9, "% Distribution")
                        Assert.Equal(1000.0, CDbl(metrics.Cells(RowOf(metrics, 10, 2, "CA1"), totalCol).Value), 6)
                        Assert.Equal(3000.0, CDbl(metrics.Cells(RowOf(metrics, 10, 2, "CA2"), totalCol).Value), 6)
                        Assert.Equal(4000.0, CDbl(metrics.Cells(RowOf(metrics, 10, 2, "Total"), totalCol).Value), 6)
                        Assert.Equal(0.75, CDbl(metrics.Cells(RowOf(metrics, 10, 2, "CA2"), shareCol).Value), 6)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ManagementReserveInsideTheProjectReachesTheGraph()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        ' One reserve row of 500 for CA1 on 15-Feb-2024, in period 1.
                        Dim mr = file.createManagementReserveSheet()
                        mr.Cells(2, 1).Value = #2/15/2024#
                        mr.Cells(2, 2).Value = 500
                        mr.Cells(2, 4).Value = "CA1"
                        Dim frm = NewPMRForm()
                        frm.EnableManagementReserveGraph.Checked = True
                        frm.cstmrMGR.Checked = True
                        ' And the cost management report with this period's PSP and the MR.
                        frm.EnableCMR.Checked = True
                        frm.chkSPcdrPSP.Checked = True
                        frm.chkCSTcdrMres.Checked = True
                        PressOKUnshown(frm)
                        MenuActions.RunPMR(frm, Harness.Calculate(file))
                        Dim ws As Excel.Worksheet = ExcelApp.ActiveWorkbook.Worksheets("grMgmtRes")
                        Dim r = RowOf(ws, 3, 1, "MR")
                        ' Columns 2 to 6 are periods -1 to 3: nothing before February, 500 after.
                        For p = -1 To 3
                            Assert.Equal(If(p < 1, 0, 500), CDbl(ws.Cells(r, p + 3).Value), 6)
                        Next
                        ' The reserve row's cumulative MR (the last MR column) sits under its heading.
                        Dim cmr As Excel.Worksheet = ExcelApp.ActiveWorkbook.Worksheets("CMR")
                        Dim mrCol = 0
                        For c = 1 To 60
                            If CStr(cmr.Cells(8, c).Value) = "MR" Then mrCol = c
                        Next
                        Dim reserveRow = Enumerable.Range(9, 30).First(Function(x) Enumerable.Range(1, 5).Any(Function(c) Trim(CStr(cmr.Cells(x, c).Value)) = "Management Reserve"))
                        Assert.Equal(500.0, CDbl(cmr.Cells(reserveRow, mrCol).Value), 6)

                        ' A row after the project's last date (30-Apr-2024) is refused.
                        mr.Cells(2, 1).Value = #5/1/2024#
                        Dim errors = New Calculation().LoadData(file, New CalculationOptions With {.SupressCalculation = True}, Nothing, False)
                        Assert.Equal("The Management Reserve date is after the project end", errors.errors.Single().ErrorString)

                        ' With continue-on-error a text date is reported, and the load goes on.
                        mr.Cells(2, 1).Value = "mid-February"
                        errors = New Calculation().LoadData(file, New CalculationOptions With {.SupressCalculation = True, .continueOnError = True}, Nothing, False)
                        Assert.Equal("The Management Reserve Date is invalid", errors.errors.Single().ErrorString)
                    End Sub)
    End Sub

    <Fact>
    Public Sub EscalationReportsNeedTheEscalationSheet()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        ' Half of CA2 escalates with index B from its base date 31-Jan-2024.
                        Dim caSheet = file.CreateCASheet()
                        caSheet.Cells(4, 1).Value = "CA2"
                        caSheet.Cells(4, 12).Value = #1/31/2024#
                        caSheet.Cells(4, 13).Value = 0.5
                        caSheet.Cells(4, 14).Value = 0.5
                        Dim frm = NewPMRForm()
                        frm.EnableEscalation.Checked = True
                        frm.EnableEscalationSCurve.Checked = True
                        PressOKUnshown(frm)

                        ' Without the "Escalation Indicies" sheet every index is 1: nothing escalates.
                        Assert.Null(file.Escalation)
                        MenuActions.RunPMR(frm, Harness.Calculate(file))
                        Dim ws As Excel.Worksheet = ExcelApp.ActiveWorkbook.Worksheets("Escalations")
                        Dim r = RowOf(ws, 10, 1, "Total", 3, "Escalation")
                        For c = 5 To 8
                            Assert.Equal(0.0, CDbl(ws.Cells(r, c).Value), 6)
                        Next

                        ' The sheet the form's Create Escalation button makes, with index B at 100 on
                        ' the base date, 110 from 31-Mar and 120 from 30-Apr.
                        file.CreateEscalationSheets()
                        Dim esc = file.Escalation
                        Assert.Equal("Escalation Indicies", esc.Name)
                        Dim indexes = {#1/31/2024#, 100, #3/31/2024#, 110, #4/30/2024#, 120}
                        For i = 0 To 2
                            esc.Cells(i + 2, 1).Value = indexes(2 * i)
                            esc.Cells(i + 2, 2).Value = indexes(2 * i + 1)
                            esc.Cells(i + 2, 3).Value = "B"
                        Next
                        MenuActions.RunPMR(frm, Harness.Calculate(file))
                        ws = ExcelApp.ActiveWorkbook.Worksheets("Escalations")
                        r = RowOf(ws, 10, 1, "Total", 3, "Escalation")
                        ' By hand: March escalates half of Build's 31 days by 10%, April half of its
                        ' 30 days by 20%.
                        Dim march = 0.1 * 0.5 * 3000 * 31 / 90, april = 0.2 * 0.5 * 3000 * 30 / 90
                        Assert.Equal(0.0, CDbl(ws.Cells(r, 6).Value), 6)
                        Assert.Equal(march, CDbl(ws.Cells(r, 7).Value), 6)
                        Assert.Equal(march + april, CDbl(ws.Cells(r, 8).Value), 6)
                        Dim curve As Excel.Worksheet = ExcelApp.ActiveWorkbook.Worksheets("grEscalationS")
                        Assert.Equal(4000 + march + april, CDbl(curve.Cells(RowOf(curve, 3, 1, "Escalated PV"), 6).Value), 6)
                    End Sub)
    End Sub

    ' Investment book: Setup spends 1000 in January (done); Sell1 and Sell2 cost 1000 each and
    ' earn 1600 in March and 1800 in April. Status date 15-Feb-2024, so the status period is
    ' January and the cash position (revenue less expenditure) is -1000, 0, 600, 800.

    Private Shared Function InvestmentBook() As evefile
        Dim file As New evefile
        file.createBook()
        Answer("SelectImportType")
        file.openDataFile(WriteCsv(#2/15/2024#, _
            "Setup|2024-01-01|2024-01-31|1|1000|1000|0|1|CA1", _
            "Sell1|2024-03-01|2024-03-31|0|1000|1000|1600|2|CA2", _
            "Sell2|2024-04-01|2024-04-30|0|1000|1000|1800|3|CA2"))
        Return file
    End Function

    ''' <summary>
    ''' The investment form as its Load leaves it and as the user fills it, OK pressed, then the
    ''' run as doInvestmentAnalysis does it: the form's period applied before the load.
    ''' </summary>
    Private Shared Function RunInvestment(ByVal discount As String, ByVal interest As String, ByVal fill As Action(Of frmInvestmentAnalysis)) As Excel.Workbook
        Dim file = InvestmentBook()
        Dim frm As New frmInvestmentAnalysis
        frm.GlobalReportOpts = New GlobalReportOptions With {.InvestmentAnalysis = True}
        frm.destBookName = ""
        frm.txtDiscountRate.Text = discount
        frm.txtFinanceInterest.Text = interest
        fill(frm)
        PressOKUnshown(frm)
        frm.options.calculationtype.setCalculation(frm.period)
        MenuActions.RunInvestmentAnalysis(frm, Harness.Calculate(file, frm.options))
        Return ExcelApp.ActiveWorkbook
    End Function

    ''' <summary>
    ''' The investment custom data report whose title names these rates ("" for none) between
    ''' "Custom Data Report:" and the period type.
    ''' </summary>
    Private Shared Function ReportWithRates(ByVal book As Excel.Workbook, ByVal rates As String) As Excel.Worksheet
        For Each ws As Excel.Worksheet In book.Worksheets
            Dim title = CStr(ws.Cells(1, 1).Value)
            If ws.Name.StartsWith("IA-CDR - Cst") AndAlso title.Substring(0, title.IndexOf(" - Monthly")).Replace("Custom Data Report:", "").Trim() = rates Then Return ws
        Next
        Throw New Xunit.Sdk.XunitException("No report with rates " & rates)
    End Function

    <Fact>
    Public Sub InvestmentAnalysisDiscountsTheCashPositionAtTheFormsRate()
        Harness.Run(Sub()
                        CloseAll()
                        Dim book = RunInvestment("ten", "0", Sub(frm)
                                                                 ' The refused rate keeps the form open
                                                                 ' for the rate typed next.
                                                                 Dim told = ""
                                                                 Answer("MessageBoxForm", Sub(m)
                                                                                              told = MessageText(m)
                                                                                              PressOK(m)
                                                                                          End Sub)
                                                                 PressOKUnshown(frm, DialogResult.None)
                                                                 Assert.Equal("Discount rate must be a number", told)
                                                                 frm.txtDiscountRate.Text = "12"
                                                                 frm.chkspcdrPE.Checked = True
                                                                 frm.chkCSTcdrACE.Checked = False
                                                                 frm.IncludeUndiscounted.Checked = True
                                                                 frm.chkspcdrIRRe.Checked = True
                                                                 frm.txtTermSubstP.Text = "Net Cash"
                                                             End Sub)
                        ' Periods after the status period are discounted by (1 + days/366 * 12%)
                        ' for each period after the first one past the status period.
                        Dim npv As Func(Of Double, Double) = Function(rate) -1000 + 600 / (1 + 31 / 366.0 * rate) + 800 / (1 + 30 / 366.0 * rate) ^ 2
                        Dim ws = ReportWithRates(book, "Discount Rate 12.00%, Finance Interest 0.00%")
                        Dim r = RowOf(ws, 9, 1, "Net Cash(RP)")
                        Dim expected = {-1000, 0, 600 / (1 + 31 / 366.0 * 0.12), 800 / (1 + 30 / 366.0 * 0.12) ^ 2}
                        For p = 0 To 3
                            Assert.Equal(expected(p), CDbl(ws.Cells(r, 3 + p).Value), 6)
                        Next
                        Assert.Equal(npv(0.12), CDbl(ws.Cells(RowOf(ws, 9, 1, "Net Cash"), 2).Value), 6)

                        ' The undiscounted report ("Include Undiscounted") adds the cash position up
                        ' as it is.
                        Dim plain = ReportWithRates(book, "")
                        Assert.Equal(npv(0), CDbl(plain.Cells(RowOf(plain, 9, 1, "Net Cash"), 2).Value), 6)
                        Assert.Equal(400.0, npv(0), 6)

                        ' The IRR is the rate at which the net present value is nil.
                        Dim irr = CDbl(plain.Cells(RowOf(plain, 9, 1, "IRR"), 2).Value)
                        Assert.InRange(npv(irr), -0.01, 0.01)
                    End Sub)
    End Sub

    <Fact>
    Public Sub FinanceInterestReachesOnlyTheReportsAfterItIsApplied()
        Harness.Run(Sub()
                        CloseAll()
                        Dim book = RunInvestment("12", "10", Sub(frm)
                                                                 frm.chkspcdrPE.Checked = False
                                                                 frm.chkCSTcdrACE.Checked = True
                                                                 frm.IncludeUndiscounted.Checked = True
                                                                 frm.IncludeUndiscountedWithInterest.Checked = True
                                                             End Sub)
                        ' January's negative balance of 1000 costs 10% a year for 31 of 366 days.
                        Dim withInterest = 1000 + 0.1 * 1000 * 31 / 366
                        For Each report In {New KeyValuePair(Of String, Double)("", 1000),
                                            New KeyValuePair(Of String, Double)("Finance Interest 10.00%", withInterest),
                                            New KeyValuePair(Of String, Double)("Discount Rate 12.00%, Finance Interest 10.00%", withInterest)}
                            Dim ws = ReportWithRates(book, report.Key)
                            Assert.Equal(report.Value, CDbl(ws.Cells(RowOf(ws, 9, 1, "Expenditure(RP)"), 3).Value), 6)
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub CashPositionShiftsBAC2ByItsTerms()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim options As New CalculationOptions With {.CashPosition = True, .SupressCalculation = True}
                        Dim calc As New Calculation
                        Assert.False(calc.LoadData(file, options, Nothing, False).HasErrors)
                        ' The sample book's BAC2 equals its BAC, so equal terms must give equal rows.
                        Dim ca1 = CType(OBSCollection.CAContainerFactory(CAfieldType.CA), CACollection).getRealCADetails("CA1")
                        ca1.bacterms = 31
                        ca1.bac2terms = 31
                        Assert.False(calc.CalculateLicensed(options, Nothing, False, 0).HasErrors)
                        For p = 0 To calc.lastperiod
                            Assert.Equal(calc.PeriodTotals(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACEarly, p),
                                         calc.PeriodTotals(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Early, p), 6)
                        Next
                    End Sub)
    End Sub
End Class
