Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The Government Agency (CPR) reports: formats 1 to 5 run by MenuActions.RunDod, and the button.
''' </summary>
Public Class DodTests

    ' Monthly periods 0 = Jan .. 3 = Apr 2024. Status date 15-Mar-2024, so the report period is
    ' period 1 (February, ending 29-Feb-2024). Fields: name|start|finish|percent|BAC|EAC|SP|WBS|CA,
    ' then work BAC|work EAC (work percent = cost percent).
    Private Shared ReadOnly Tasks() As String = {
        "Design|2024-01-01|2024-02-29|0.75|1000|1100|1200|1|CA1|100|110",
        "Build|2024-02-01|2024-04-30|0.25|3000|3300|3600|2|CA2|300|330",
        "Test|2024-02-01|2024-03-31|0.5|600|600|700|3|CA1|60|60"}
    Private Const ReportPeriod As Integer = 1

    ''' <summary>
    ''' A new EVE book with the tasks imported through the CSV importer; Harness.WriteCsv writes
    ''' the cost columns and the work columns are filled in here.
    ''' </summary>
    Private Shared Function DodBook(ByVal statusDate As Date, ByVal ParamArray taskLines() As String) As evefile
        Dim csv = WriteCsv(statusDate, taskLines)
        Dim lines = IO.File.ReadAllLines(csv)
        For i = 1 To taskLines.Length
            Dim cols = lines(i).Split(","c), f = taskLines(i - 1).Split("|"c)
            cols(Inputcolumns.colPercentW) = f(3)
            cols(Inputcolumns.ColBACW) = f(9)
            cols(Inputcolumns.ColBACW2) = f(9)
            cols(Inputcolumns.ColEACW) = f(10)
            lines(i) = String.Join(",", cols)
        Next
        IO.File.WriteAllLines(csv, lines)
        Dim file As New evefile
        file.createBook()
        Answer("SelectImportType")
        file.openDataFile(csv)
        Return file
    End Function

    ''' <summary>
    ''' The form's options as its Save functions build them with the form's default fields
    ''' (grouping 3, thresholds -10% / 5%), for the formats given.
    ''' </summary>
    Private Shared Function DodRun(ByVal ParamArray formats() As Integer) As DodForm
        Dim frm As New DodForm
        frm.destBookName = ""
        frm.GlobalReportOpts = New GlobalReportOptions
        Dim common As New DoDCommon With {.Contractor = "ACME", .phase = DoDProjectPhase.Development}
        For Each f In formats
            Select Case f
                Case 1, 2
                    Dim o As New Dod1Options With {.common = common, .WBS = (f = 1), .CA = (f = 2)}
                    o(valueType.typeCost).reportType = DOD1Type.EV_E
                    o.FinaliseOptions()
                    If f = 1 Then frm.GlobalReportOpts.DoD1Opts = o Else frm.GlobalReportOpts.DoD2Opts = o
                Case 3
                    frm.GlobalReportOpts.DoD3Opts = New Dod3Options With {.common = common, .GroupingCount = 3, .runReport = True}
                Case 4
                    frm.GlobalReportOpts.DoD4Opts = New DoD4Options With {.common = common, .GroupingCount = 3, .runReport = True}
                Case 5
                    frm.GlobalReportOpts.DoD5Opts = New DoD5Options With {.common = common, .selected = True,
                        .SVlowThreshold = -0.1, .SVhighThreshold = 0.05, .CVlowThreshold = -0.1, .CVhighThreshold = 0.05}
            End Select
        Next
        Return frm
    End Function

    Private Shared Function FindTask(ByVal t As task, ByVal name As String) As task
        Do Until t Is Nothing
            If t.task_Renamed = name Then Return t
            Dim found = FindTask(t.Child, name)
            If found IsNot Nothing Then Return found
            t = t.GetSibling
        Loop
        Return Nothing
    End Function

    Private Shared Function Num(ByVal ws As Excel.Worksheet, ByVal row As Integer, ByVal col As Integer) As Double
        Return CDbl(ws.Cells(row, col).Value)
    End Function

    ''' <summary>The names in column 1 from row first down to the first empty cell.</summary>
    Private Shared Function Items(ByVal ws As Excel.Worksheet, ByVal first As Integer) As List(Of String)
        Dim l As New List(Of String)
        Do While ws.Cells(first + l.Count, 1).Value IsNot Nothing
            l.Add(CStr(ws.Cells(first + l.Count, 1).Value))
        Loop
        Return l
    End Function

    ''' <summary>
    ''' Checks a CPR 1/2/5 style row: period PV, EV, AC in columns 4-6, cumulative PV, EV, AC in
    ''' 11-13 and BAC, EAC in 18-19, against the item's own figures.
    ''' </summary>
    Private Shared Sub AssertCostRow(ByVal ws As Excel.Worksheet, ByVal row As Integer, ByVal item As PeriodDataBase)
        Dim p = ReportPeriod, c = valueType.typeCost
        Assert.Equal(item.PVrpVal(p, c), Num(ws, row, 4), 6)
        Assert.Equal(item.EVrpVal(p, c, True), Num(ws, row, 5), 6)
        Assert.Equal(item.ACrpVal(p, c, True), Num(ws, row, 6), 6)
        Assert.Equal(item.PVval(p, c), Num(ws, row, 11), 6)
        Assert.Equal(item.EVval(p, c, True), Num(ws, row, 12), 6)
        Assert.Equal(item.ACval(p, c, True), Num(ws, row, 13), 6)
        Assert.Equal(item.BAC(p, c), Num(ws, row, 18), 6)
        Assert.Equal(item.EAC(p, c), Num(ws, row, 19), 6)
    End Sub

    <Fact>
    Public Sub RunDodWritesFormatsOneToFive()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = DodBook(#3/15/2024#, Tasks)
                        Dim calc = Harness.Calculate(file)
                        Assert.Equal(ReportPeriod, calc.realStatusPeriod)
                        Dim frm = DodRun(1, 2, 3, 4, 5)
                        frm.GlobalReportOpts.DoD1Opts.Overhead = 100
                        frm.GlobalReportOpts.DoD1Opts.ManagementReserve = 50
                        MenuActions.RunDod(frm, calc)
                        Dim book = ExcelApp.ActiveWorkbook
                        Assert.NotSame(file.Workbook, book)
                        Dim names = {"Design", "Build", "Test"}

                        ' Format 1: one row per task from row 11, then TOTAL PMB.
                        Dim ws As Excel.Worksheet = book.Worksheets("CPR1")
                        Assert.Equal({"Design", "Build", "Test", "TOTAL PMB"}, Items(ws, 11).Take(4))
                        For i = 0 To 2
                            AssertCostRow(ws, 11 + i, FindTask(calc.head, names(i)))
                        Next
                        AssertCostRow(ws, 14, calc)
                        ' TOTAL (row 21) under BAC adds the overhead and the management reserve.
                        Assert.Equal(calc.BAC(ReportPeriod, valueType.typeCost) + 150, Num(ws, 21, 18), 6)

                        ' Format 2 groups by CA: CA1 holds Design and Test, so its cumulative PV is
                        ' Design's 1000 plus Test's 29 of 60 days of 600.
                        ws = book.Worksheets("CPR2")
                        Assert.Equal({"CA1", "CA2", "TOTAL PMB"}, Items(ws, 11).Take(3))
                        AssertCostRow(ws, 11, calc.filteredCACollection("CA1"))
                        AssertCostRow(ws, 12, calc.filteredCACollection("CA2"))
                        Assert.Equal(1000 + 290.0, Num(ws, 11, 11), 6)
                        AssertCostRow(ws, 13, calc)

                        ' Format 3: planned value of the periods after the report period (Mar, Apr)
                        ' per task from row 13; the end row holds the cumulative PV.
                        ws = book.Worksheets("CPR3")
                        Assert.Equal({"Design", "Build", "Test", "PMB AT END OF REPORT PERIOD"}, Items(ws, 13).Take(4))
                        For i = 0 To 2
                            Dim t = FindTask(calc.head, names(i))
                            Assert.Equal(t.PVrpVal(2, valueType.typeCost), Num(ws, 13 + i, 6), 6)
                            Assert.Equal(t.PVrpVal(3, valueType.typeCost), Num(ws, 13 + i, 7), 6)
                        Next
                        Assert.Equal(calc.PVval(ReportPeriod, valueType.typeCost), Num(ws, 16, 4), 6)
                        Assert.Equal(calc.BAC(ReportPeriod, valueType.typeCost), Num(ws, 22, 18), 6)
                        ' E6, the target budget, is A6 (project budget) plus B6 (negotiated changes).
                        Assert.Equal(calc.BAC(ReportPeriod, valueType.typeCost), Num(ws, 6, 5), 6)

                        ' Format 4 (work): report period PV and actual, cumulative actual, then the
                        ' forecast of each later period under its own date, and the EAC.
                        ws = book.Worksheets("CPR4")
                        Assert.Equal(#3/31/2024#, ws.Cells(6, 7).Value)
                        Assert.Equal(#4/30/2024#, ws.Cells(6, 8).Value)
                        Assert.Equal({"Design", "Build", "Test", "TOTAL DIRECT"}, Items(ws, 8))
                        Dim rows As PeriodDataBase() = {FindTask(calc.head, "Design"), FindTask(calc.head, "Build"), FindTask(calc.head, "Test"), calc}
                        Dim w = valueType.typeWork
                        For i = 0 To 3
                            Dim item = rows(i)
                            Assert.Equal(item.PVrpVal(ReportPeriod, w), Num(ws, 8 + i, 4), 6)
                            Assert.Equal(item.ACrpVal(ReportPeriod, w, True), Num(ws, 8 + i, 5), 6)
                            Assert.Equal(item.ACval(ReportPeriod, w, True), Num(ws, 8 + i, 6), 6)
                            Assert.Equal(item.ACrpVal(2, w, True), Num(ws, 8 + i, 7), 6)
                            Assert.Equal(item.ACrpVal(3, w, True), Num(ws, 8 + i, 8), 6)
                            Assert.Equal(item.EAC(ReportPeriod, w), Num(ws, 8 + i, 18), 6)
                        Next

                        ' Format 5 lists what lies outside -10% / 5%: Design (SV% -25%), Build (SV%
                        ' -22%, CV% -10%) and the total (SV% -20%); Test (SV% +3.4%, CV% and VAC% 0)
                        ' stays out.
                        ws = book.Worksheets("CPR5")
                        Assert.Equal({"Design", "Build", "Total"}, Items(ws, 9))
                        AssertCostRow(ws, 9, FindTask(calc.head, "Design"))
                        AssertCostRow(ws, 11, calc)

                        ' Format 1 with sell prices: the period SPSV (column 13) is ESP (8) - PSP (7)
                        ' on the SUBTOTAL (19) and TOTAL (21) rows too.
                        frm = DodRun(1)
                        frm.GlobalReportOpts.DoD1Opts(valueType.typeCost).reportType = DOD1Type.EVR_E
                        MenuActions.RunDod(frm, calc)
                        ws = ExcelApp.ActiveWorkbook.Worksheets("CPR1")
                        Assert.Equal("SPSV", ws.Cells(9, 13).Value)
                        For Each r In {19, 21}
                            Assert.NotEqual(0.0, Num(ws, r, 8) - Num(ws, r, 7))
                            Assert.Equal(Num(ws, r, 8) - Num(ws, r, 7), Num(ws, r, 13), 6)
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub Format3ReadsBackTheHistoryItWrote()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = DodBook(#3/15/2024#, Tasks)
                        Dim first = Harness.Calculate(file)
                        MenuActions.RunDod(DodRun(3), first)
                        ' A month later Build's budget has grown from 3000 to 3600.
                        file.datasheet.Cells(3, Inputcolumns.ColBAC + 1).Value = 3600
                        file.datasheet.Cells(3, Inputcolumns.ColBAC2 + 1).Value = 3600
                        file.SetStatusDate(#4/15/2024#)
                        Dim calc = Harness.Calculate(file)
                        ' The form lists the history sheets of the project's book by status date.
                        Dim frm = DodRun(3)
                        frm.GlobalReportOpts.DoD3Opts.HistoricSheetName = DoD3History.dod3HistorySheets(file.Workbook)(#2/29/2024#)
                        MenuActions.RunDod(frm, calc)
                        Assert.Equal({#2/29/2024#, #3/31/2024#}, DoD3History.dod3HistorySheets(file.Workbook).Keys.OrderBy(Function(d) d))

                        ' The start row comes from February's history: the PV to the end of February,
                        ' March's and April's PV as planned then; the end row from today's plan.
                        Dim ws As Excel.Worksheet = ExcelApp.ActiveWorkbook.Worksheets("CPR3")
                        ' The report period box (Q3) starts the day after February's status date.
                        Assert.Equal(FormatDate(#3/1/2024#) & " to", ws.Cells(3, 17).Value)
                        Assert.Null(ws.Cells(3, 13).Value)
                        Assert.Equal("PMB AT START OF REPORT PERIOD", ws.Cells(12, 1).Value)
                        Assert.Equal(first.PVval(1, valueType.typeCost), Num(ws, 12, 4), 6)
                        Assert.Equal(first.PVrpVal(2, valueType.typeCost), Num(ws, 12, 5), 6)
                        Assert.Equal(first.PVrpVal(3, valueType.typeCost), Num(ws, 12, 6), 6)
                        Assert.Equal(4600.0, Num(ws, 12, 18), 6)
                        Assert.Equal(4600.0, Num(ws, 6, 1), 6)
                        Assert.Equal("PMB AT END OF REPORT PERIOD", ws.Cells(16, 1).Value)
                        Assert.Equal(calc.PVval(2, valueType.typeCost), Num(ws, 16, 4), 6)
                        ' April's PV of Build went from 30/90 of 3000 to 30/90 of 3600.
                        Assert.Equal(1200.0, Num(ws, 16, 6), 6)
                        Assert.Equal(200.0, Num(ws, 17, 6), 6)
                        Assert.Equal(600.0, Num(ws, 17, 18), 6)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Format3PlannedValueAddsUpToBudget()
        Harness.Run(Sub()
                        CloseAll()
                        ' Run lasts to December 2025 (period 23): after the report period (1) come
                        ' six single months (2-7), four groups of three (8-19) and the rest to
                        ' complete (20-23).
                        Dim calc = Harness.Calculate(DodBook(#3/15/2024#,
                            "Plan|2024-01-01|2024-03-31|0.8|300|330|360|1|CA1|30|33",
                            "Run|2024-01-01|2025-12-31|0.1|2400|2640|2880|2|CA2|240|264"))
                        Dim frm = DodRun(3)
                        frm.GlobalReportOpts.DoD3Opts.UndistributedBudget = 100
                        MenuActions.RunDod(frm, calc)
                        Dim ws As Excel.Worksheet = ExcelApp.ActiveWorkbook.Worksheets("CPR3")
                        ' The end PMB row (15): cumulative PV, the periods and the rest to complete
                        ' add up to the BAC.
                        Dim total = Num(ws, 15, 4)
                        For col = 6 To 16
                            total += Num(ws, 15, col)
                        Next
                        Assert.Equal(2700.0, total, 6)
                        ' The footer total (R21) already holds the undistributed budget: it is the
                        ' total allocated budget (N6), and with no change the difference (Q6) is 0.
                        Assert.Equal(2800.0, Num(ws, 21, 18), 6)
                        Assert.Equal(2800.0, Num(ws, 6, 14), 6)
                        Assert.Equal(0.0, Num(ws, 6, 17), 6)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Format5ByCAListsControlAccountsOutsideThresholds()
        Harness.Run(Sub()
                        CloseAll()
                        Dim calc = Harness.Calculate(DodBook(#3/15/2024#, Tasks))
                        Dim frm = DodRun(5)
                        With frm.GlobalReportOpts.DoD5Opts
                            .byCA = True
                            .SVlowThreshold = -0.2
                            .CVlowThreshold = -0.15
                        End With
                        MenuActions.RunDod(frm, calc)
                        ' CA1 (Design and Test): SV% (1050 - 1290) / 1290 = -18.6%, period SV%
                        ' -14.3%, CV% -7.1%, VAC% -6.25%, all inside. CA2 (Build): SV% -22.4%.
                        ' Total: SV% (1800 - 2256.67) / 2256.67 = -20.2%.
                        Dim ws As Excel.Worksheet = ExcelApp.ActiveWorkbook.Worksheets("CPR5")
                        Assert.Equal({"CA2", "Total"}, Items(ws, 9))
                        AssertCostRow(ws, 9, calc.filteredCACollection("CA2"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Format4ForecastAddsUpToEstimateAtCompletion()
        Harness.Run(Sub()
                        CloseAll()
                        ' Run lasts to December 2025 (period 23): after the report period (1) come
                        ' six single months (2-7), four groups of three (8-19) and the rest to
                        ' complete (20-23).
                        Dim calc = Harness.Calculate(DodBook(#3/15/2024#,
                            "Plan|2024-01-01|2024-03-31|0.8|300|330|360|1|CA1|30|33",
                            "Run|2024-01-01|2025-12-31|0.1|2400|2640|2880|2|CA2|240|264"))
                        MenuActions.RunDod(DodRun(4), calc)
                        Dim ws As Excel.Worksheet = ExcelApp.ActiveWorkbook.Worksheets("CPR4")
                        Assert.Equal(#3/31/2024#, ws.Cells(6, 7).Value)
                        Assert.Equal(#8/31/2024#, ws.Cells(6, 12).Value)
                        Assert.Equal(#11/30/2024#, ws.Cells(6, 13).Value)
                        Assert.Equal(#8/31/2025#, ws.Cells(6, 16).Value)
                        Assert.Equal({"Plan", "Run", "TOTAL DIRECT"}, Items(ws, 8))
                        Assert.Equal(calc.ACrpVal(2, valueType.typeWork, True), Num(ws, 10, 7), 6)
                        ' Cumulative actual, the forecasts and the rest to complete add up to the EAC.
                        For row = 8 To 10
                            Dim total = 0.0
                            For col = 6 To 17
                                total += Num(ws, row, col)
                            Next
                            Assert.Equal(Num(ws, row, 18), total, 6)
                        Next
                        Assert.Equal(264.0 + 33.0, Num(ws, 10, 18), 6)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A run with Format 3 unticked stores no Format 3 dates with the options, and the form reads
    ''' the options again when it opens next. Without a key its Load stops at the licence check
    ''' before reading them, so LoadOptions is called here as Load calls it next.
    ''' </summary>
    <Fact>
    Public Sub OptionsLoadAgainAfterARunWithoutFormat3()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = DodBook(#3/15/2024#, Tasks)
                        Dim frm As New DodForm
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Answer("DodForm", Sub(f)
                                              frm.DOD1Enable.Checked = True
                                              frm.cmdOK.PerformClick()
                                          End Sub)
                        Assert.Equal(DialogResult.OK, frm.ShowDialog())
                        MenuActions.RunDod(frm, Harness.Calculate(file))
                        frm = New DodForm
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Answer("DodForm", Sub(f)
                                              GetType(DodForm).GetMethod("LoadOptions", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing)
                                              PressCancel(f)
                                          End Sub)
                        frm.ShowDialog()
                        Assert.Empty(Unanswered)
                    End Sub)
    End Sub

    ''' <summary>
    ''' With a book that is no project active, Load selects the only project; when it fails to
    ''' load, the user is told and the form closes cancelled without reading options.
    ''' </summary>
    <Fact>
    Public Sub OnlyProjectFailingToLoadCancelsTheForm()
        Harness.Run(Sub()
                        CloseAll()
                        DodBook(#3/15/2024#, Tasks).datasheet.Cells(2, Inputcolumns.ColSummary + 1).Value = "Maybe"
                        ExcelApp.Workbooks.Add()
                        ' What Load throws goes to the handler the host program has.
                        Dim thrown As Exception = Nothing
                        Dim onThrow As System.Threading.ThreadExceptionEventHandler = Sub(o, e) thrown = e.Exception
                        AddHandler Application.ThreadException, onThrow
                        Answer("MessageBoxForm")
                        Dim result = New DodForm().ShowDialog()
                        RemoveHandler Application.ThreadException, onThrow
                        Assert.Null(thrown)
                        Assert.Equal(DialogResult.Cancel, result)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The contract ceilings are money: above the Integer range and with cents they reach the
    ''' options as entered, as does a target profit percent with a fraction.
    ''' </summary>
    <Fact>
    Public Sub ContractCeilingKeepsLargeAmountsAndCents()
        Harness.Run(Sub()
                        CloseAll()
                        DodBook(#3/15/2024#, Tasks)
                        Dim frm As New DodForm
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Answer("DodForm", Sub(f)
                                              frm.DOD1Enable.Checked = True
                                              frm.TargetProfitUsePercent.Checked = True
                                              frm.TargetProfitPercent.Text = "12.5"
                                              frm.ContractCeiling.Text = "3000000000.25"
                                              frm.EstContractCeiling.Text = "1234.56"
                                              frm.cmdOK.PerformClick()
                                          End Sub)
                        Assert.Equal(DialogResult.OK, frm.ShowDialog())
                        Assert.Equal(3000000000.25, frm.GlobalReportOpts.DoD1Opts.ContractCeiling)
                        Assert.Equal(1234.56, frm.GlobalReportOpts.DoD1Opts.EstimatedContractCeiling)
                        Assert.Equal(12.5, frm.GlobalReportOpts.DoD1Opts.targetProfit)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The button opens DodForm, whose preload of the chosen file already reaches the licence
    ''' check: with no key the licence form shows while DodForm loads, and no report is written.
    ''' </summary>
    <Fact>
    Public Sub ButtonStopsAtLicenceCheck()
        Harness.Run(Sub()
                        CloseAll()
                        DodBook(#3/15/2024#, Tasks)
                        Dim opened = False, fromPreload = False
                        Answer("DodForm", Sub(f)
                                              opened = True
                                              PressCancel(f)
                                          End Sub)
                        Answer("frmValidationCode", Sub(f)
                                                        fromPreload = Environment.StackTrace.Contains("DodForm.recalculate")
                                                        PressCancel(f)
                                                    End Sub)
                        Click("Government Agency (CPR) Reports")
                        Assert.True(opened)
                        Assert.True(fromPreload)
                        Assert.Empty(Unanswered)
                        Assert.Equal(1, ExcelApp.Workbooks.Count)
                        Dim sheets = ExcelApp.ActiveWorkbook.Worksheets.Cast(Of Excel.Worksheet)().Select(Function(w) w.Name)
                        Assert.DoesNotContain(sheets, Function(n) n.StartsWith("CPR") Or n.StartsWith("DoD"))
                    End Sub)
    End Sub
End Class
