Imports System.Threading
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' "EVPM Reports and Graphs" and "Cash Position": frmCrossTab, the ReportBase reports and the legacy
''' reports it runs through RunCrossTab.
''' </summary>
Public Class CrossTabReportsTests

    ' Sample book: Design (CA1) 1-Jan..29-Feb-2024, BAC 1000, 75% done; Build (CA2) 1-Feb..30-Apr-2024,
    ' BAC 3000, 25% done; status date 15-Mar-2024, status period February (period 1, ends 29-Feb).

    ''' <summary>
    ''' Runs body with a handler for what a form's Load throws, as the host program has one (it shows
    ''' the exception; here it is dropped). Without one Mono ends the application's message loops.
    ''' </summary>
    Private Shared Sub AsHost(ByVal body As Action)
        Dim thrown As ThreadExceptionEventHandler = Sub(o, e)
                                                    End Sub
        AddHandler Application.ThreadException, thrown
        Try
            body()
        Finally
            RemoveHandler Application.ThreadException, thrown
        End Try
    End Sub

    ''' <summary>
    ''' Shows the form as the button does, modeless so the test can work it. With no key the preview
    ''' of the chosen file stops at the licence check (answered with Cancel): LoadData then throws and
    ''' Load ends there, so the CA lists stay empty and the filter's pages stay off.
    ''' </summary>
    Private Shared Function ShowWithoutKey(ByVal frm As frmCrossTab) As frmCrossTab
        Answer("frmValidationCode", AddressOf PressCancel)
        AsHost(AddressOf frm.Show)
        Return frm
    End Function

    ''' <summary>Ticks boxes by name, also on the pages Load took off the form.</summary>
    Private Shared Sub Tick(ByVal frm As frmCrossTab, ByVal ParamArray names() As String)
        For Each n In names
            CType(frm.controlsToName(n), CheckBox).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Clicks a button on a page that Load takes off the form (the licensed preview brings such
    ''' pages back): the page is put back and shown first.
    ''' </summary>
    Private Shared Sub ClickOnPage(ByVal frm As frmCrossTab, ByVal b As Button)
        Dim page As Control = b
        Do Until TypeOf page Is TabPage
            page = page.Parent
        Loop
        If Not frm.Multipage1.TabPages.Contains(page) Then frm.Multipage1.TabPages.Add(page)
        frm.Multipage1.SelectedTab = page
        b.PerformClick()
    End Sub

    ''' <summary>count cells of row r from column c on, rounded to 6 places.</summary>
    Private Shared Function Values(ByVal ws As Excel.Worksheet, ByVal r As Integer, ByVal c As Integer, ByVal count As Integer) As Double()
        Return Enumerable.Range(c, count).Select(Function(col) Math.Round(CDbl(ws.Cells(r, col).Value), 6)).ToArray()
    End Function

    ''' <summary>The first row from 1 to 60 whose cell in column col reads text.</summary>
    Private Shared Function RowOf(ByVal ws As Excel.Worksheet, ByVal col As Integer, ByVal text As String) As Integer
        For r = 1 To 60
            If Trim(CStr(ws.Cells(r, col).Value)) = text Then Return r
        Next
        Throw New Xunit.Sdk.XunitException("No row " & text & " on " & ws.Name)
    End Function

    ''' <summary>
    ''' The button opens frmCrossTab, whose preview of the active book already reaches the licence
    ''' check: with no key the licence form shows while the form loads, and no report is written.
    ''' </summary>
    <Fact>
    Public Sub ReportsButtonStopsAtLicenceCheck()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim sheets = file.Workbook.Worksheets.Count
                        Dim opened = False, fromPreview = False
                        Answer("frmCrossTab", Sub(f)
                                                  opened = True
                                                  PressCancel(f)
                                              End Sub)
                        Answer("frmValidationCode", Sub(f)
                                                        fromPreview = Environment.StackTrace.Contains("frmCrossTab.recalculate")
                                                        PressCancel(f)
                                                    End Sub)
                        AsHost(Sub() Click("EVPM Reports and Graphs"))
                        Assert.True(opened)
                        Assert.True(fromPreview)
                        Assert.Empty(Unanswered)
                        Assert.Equal(1, ExcelApp.Workbooks.Count)
                        Assert.Equal(sheets, file.Workbook.Worksheets.Count)
                    End Sub)
    End Sub

    ''' <summary>
    ''' doReports: the form's OK turns the ticked boxes into options; RunCrossTab writes the
    ''' Performance Summary Report (RunReports) and the Combined Histogram report and graph (legacy,
    ''' fed with the CAs ticked in its list) into one new book.
    ''' </summary>
    <Fact>
    Public Sub ReportsJobWritesTickedReportsIntoNewBook()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim calc = Harness.Calculate(file)
                        Dim frm As New frmCrossTab
                        frm.loadSavedControllSettings("FRMCrossTab")
                        ShowWithoutKey(frm)
                        frm.CHGCAListbox.AddListEntries(calc)
                        frm.cboHistogramField.SelectedIndex = 2
                        Tick(frm, "chkEnablePerfReportSummary", "chkCSTprsEVME", "chkEnableCHG", "chkEnableCHR", "chkCstCHGCost")
                        frm.cmdOk.PerformClick()
                        Assert.Equal(DialogResult.OK, frm.DialogResult)

                        MenuActions.RunCrossTab(frm, calc)
                        frm.Close()
                        Assert.Equal(2, ExcelApp.Workbooks.Count)
                        Dim book = ExcelApp.Workbooks(2)
                        Assert.Equal({"CHR - Cost", "PSR - Cst", "grCHR - Cost"}, book.Worksheets.Cast(Of Excel.Worksheet)().Select(Function(w) w.Name).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray())
                        Assert.Equal(1, book.Charts.Count)

                        Dim psr As Excel.Worksheet = book.Worksheets("PSR - Cst")
                        Dim pvRow = RowOf(psr, 3, "PV"), evRow = RowOf(psr, 3, "EV")
                        For p = 0 To 3
                            Assert.Equal(calc.PVval(p, valueType.typeCost), CDbl(psr.Cells(pvRow, 4 + p).Value), 6)
                        Next
                        Assert.Equal(1500.0, CDbl(psr.Cells(evRow, 5).Value), 6)

                        ' PV planned in each month (columns 3 to 6, January to April), per CA and in total.
                        Dim chr As Excel.Worksheet = book.Worksheets("CHR - Cost")
                        Assert.StartsWith("CA1", CStr(chr.Cells(10, 1).Value))
                        Assert.Equal({Math.Round(1000 * 31 / 60, 6), Math.Round(1000 * 29 / 60, 6), 0, 0}, Values(chr, 10, 3, 4))
                        Assert.StartsWith("CA2", CStr(chr.Cells(11, 1).Value))
                        Assert.Equal({0, Math.Round(3000 * 29 / 90, 6), Math.Round(3000 * 31 / 90, 6), 1000}, Values(chr, 11, 3, 4))
                        Assert.Equal("Total", chr.Cells(12, 1).Value)
                        Assert.Equal({0, 1, 2, 3}.Select(Function(p) Math.Round(calc.PVval(p, valueType.typeCost) - calc.PVval(p - 1, valueType.typeCost), 6)).ToArray(), Values(chr, 12, 3, 4))
                    End Sub)
    End Sub

    ''' <summary>
    ''' A CA Equals filter (Report Options) brings the Productivity page back; on a file without
    ''' quantities the preview's locks reach its quantity boxes, so the job builds no quantity
    ''' report or graph (the graph stopped at "Value can't be NaN or infinity").
    ''' </summary>
    <Fact>
    Public Sub CAFilterPageGetsTheFileLocks()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim frm = ShowWithoutKey(New frmCrossTab)
                        ' The preview again, as Report Options runs it, with the filter. Its load stops
                        ' short of the licence check; the test calculates behind it (as Harness.Calculate
                        ' does) when UpdateCombos first reads the loaded file.
                        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                        Dim calculated = False
                        AddHandler frm.controlsToName("chkEnableAccruedActualsReport").EnabledChanged,
                            Sub()
                                If calculated Then Return
                                calculated = True
                                Dim c = CType(GetType(frmCrossTab).GetField("tmpCalc", flags).GetValue(frm), Calculation)
                                c.CalculateLicensed(c.options, Nothing, False, 0)
                            End Sub
                        frm.Options.Filter.PrimaryFilterText = "CA1"
                        frm.Options.SupressCalculation = True
                        GetType(frmCrossTab).GetMethod("recalculate", flags).Invoke(frm, Nothing)
                        Assert.True(frm.Multipage1.TabPages.Contains(frm.ProductivityReportsAndGraphs))
                        Assert.False(frm.chkCAQparACoverAQ.Checked Or frm.chkCAQparACoverAQ.Enabled)
                        frm.chkEnableProductivityReport.Checked = True
                        frm.chkEnableProductivityGraph.Checked = True
                        frm.cmdOk.PerformClick()
                        Assert.Equal(DialogResult.OK, frm.DialogResult)
                        MenuActions.RunCrossTab(frm, Harness.Calculate(file, frm.Options))
                        frm.Close()
                    End Sub)
    End Sub

    ''' <summary>
    ''' doCashPosition: the form in cash mode offers only its four pages; the calculation spreads
    ''' CA1's values 31 days later (its BAC payment terms), and the S-curve comes out with the CP-
    ''' prefix.
    ''' </summary>
    <Fact>
    Public Sub CashPositionJobSpreadsByPaymentTerms()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim caSheet As Excel.Worksheet = file.CADataSheet
                        caSheet.Cells(RowOf(caSheet, 1, "CA1"), 9).Value = 31
                        Dim frm As New frmCrossTab
                        frm.frmtype = "Cash Position"
                        frm.loadSavedControllSettings("FRMCashPosition")
                        frm.setupCashPosition()
                        ShowWithoutKey(frm)
                        Assert.Equal({"Performance Graphs", "Variance and Indices Graphs", "Performance Report - Detail", "Custom Data Report"}, _
                                     frm.Multipage1.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
                        Tick(frm, "chkEnablePerfGraphs", "chkCstPgCSPV")
                        frm.cmdOk.PerformClick()
                        Assert.Equal(DialogResult.OK, frm.DialogResult)
                        Assert.True(frm.GlobalReportOpts.CashPosition)

                        frm.Options.CashPosition = True
                        Dim calc = Harness.Calculate(file, frm.Options)
                        MenuActions.RunCrossTab(frm, calc)
                        frm.Close()
                        Dim ws As Excel.Worksheet = ExcelApp.Workbooks(2).Worksheets("grCP-CumS")
                        Dim pvRow = RowOf(ws, 1, "PV")
                        ' Design moves to 1-Feb..31-Mar: nothing planned in January, 29/60 of it in
                        ' February; Build keeps its dates.
                        Dim cumPV = {0, 1000 * 29 / 60 + 3000 * 29 / 90, 1000 + 3000 * 60 / 90, 4000}
                        For p = 0 To 3
                            Assert.Equal(cumPV(p), calc.PVval(p, valueType.typeCost), 6)
                            Assert.Equal(cumPV(p), CDbl(ws.Cells(pvRow, 3 + p).Value), 6)
                        Next
                    End Sub)
    End Sub

    ''' <summary>
    ''' A legacy report fed through the perform* subs: the Schedule EAC Report by task
    ''' (performPeriodReports), by CA (performPeriodCAReports) and by project
    ''' (performByProjectReports), each on its own sheet.
    ''' </summary>
    <Fact>
    Public Sub ScheduleEACReportIsFedByTaskCAAndProject()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim calc = Harness.Calculate(file)
                        Dim frm = ShowWithoutKey(New frmCrossTab)
                        Tick(frm, "chkEnableScheduleVarianceRep2", "chkCstSVR", "optSVRep2ByTask", "optSVRep2ByCA", "optSVRep2ByProject")
                        Dim book = ExcelApp.Workbooks.Add()
                        ReportsModule.RunCrossTabReports(frm, calc, file, book)
                        frm.Close()

                        ' Build at 29-Feb: PV 3000 * 29/90, EV 25% of 3000; 90 days long, 29 gone,
                        ' 61 left, stretched by 1 / SPI.
                        Dim pv = 3000 * 29 / 90, spi = 750 / pv
                        Dim task As Excel.Worksheet = book.Worksheets("SEAC-Cost - By Task")
                        Dim byCA As Excel.Worksheet = book.Worksheets("SEAC-Cost - By CA")
                        For Each ws In {task, byCA}
                            Assert.Equal("CA1", ws.Cells(9, 3).Value)
                            Assert.Equal({1000.0, 750.0, 0.75, 60.0, 60.0, 0.0}, Values(ws, 9, 5, 6))
                            Assert.Equal("CA2", ws.Cells(10, 3).Value)
                            Assert.Equal(pv, CDbl(ws.Cells(10, 5).Value), 6)
                            Assert.Equal(spi, CDbl(ws.Cells(10, 7).Value), 6)
                            Assert.Equal({90.0, 29.0, 61.0}, Values(ws, 10, 8, 3))
                            Assert.Equal(61 / spi, CDbl(ws.Cells(10, 11).Value), 6)
                            Assert.Null(ws.Cells(11, 3).Value)
                        Next
                        Assert.Equal("Design", task.Cells(9, 4).Value)
                        Dim project As Excel.Worksheet = book.Worksheets("SEAC-Cost - By Project")
                        Assert.Equal(1000 + pv, CDbl(project.Cells(9, 5).Value), 6)
                        Assert.Equal(1500.0, CDbl(project.Cells(9, 6).Value), 6)
                        Assert.Null(project.Cells(10, 1).Value)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Performance Report - Detailed by task: with Build's BAC2 at 6000, its PV2 row's To Complete
    ''' (column 12) is PV2's, 6000 * 61/90, as on the PV2 total row (Design's is 0); an SPV row's
    ''' Total is SPV.
    ''' </summary>
    <Fact>
    Public Sub DetailReportPV2RowTakesPV2ToComplete()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        file.datasheet.Cells(RowOf(file.datasheet, EVEDataColTask, "Build"), EVEDataColBAC2).Value = 6000
                        Dim opts As New GlobalReportOptions With {.DetailReportOps = New DetailReportOptions With {.Period = True, .WBS = True}}
                        opts.DetailReportOps(valueType.typeCost).PV2 = True
                        opts.DetailReportOps(valueType.typeCost).SPV_E = True
                        opts.DetailReportOps.FinaliseOptions()
                        Dim book = ExcelApp.Workbooks.Add()
                        ReportDriver.RunReports(opts, Harness.Calculate(file), book)
                        Dim ws As Excel.Worksheet = book.Worksheets("PDR - Cst")
                        Assert.Equal(6000 * 61 / 90, CDbl(ws.Cells(RowOf(ws, 4, "Build"), 12).Value), 6)
                        ' Design's SPV row totals its SPV (column 13), EAC - SP = 1100 - 1200, not its SV.
                        Assert.Equal(-100.0, CDbl(ws.Cells(RowOf(ws, 10, "SPV"), 13).Value), 6)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Performance Report - Detailed by task with actuals posted to CA1 with no WBS (January 400 and
    ''' 10 h, February 600 and 20 h): the AC/Accrued row below the tasks gives them in the report's
    ''' data type, under the period columns (from column 14).
    ''' </summary>
    <Fact>
    Public Sub DetailReportShowsActualsWithoutWBS()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        file.CreateActualsSheet()
                        For r = 2 To 3
                            file.ActualDataSheet.Cells(r, 1).Value = "Demo"
                            file.ActualDataSheet.Cells(r, 2).Value = If(r = 2, #1/31/2024#, #2/29/2024#)
                            file.ActualDataSheet.Cells(r, 3).Value = 200 * r
                            file.ActualDataSheet.Cells(r, 4).Value = 10 * (r - 1)
                            file.ActualDataSheet.Cells(r, 7).Value = "CA1"
                        Next
                        Dim calc = Harness.Calculate(file)
                        Dim acRow = Function(ops As DetailReportOptions, t As valueType, sheet As String) As Double()
                                        ops(t).AC_E = True
                                        ops.FinaliseOptions()
                                        Dim book = ExcelApp.Workbooks.Add()
                                        ReportDriver.RunReports(New GlobalReportOptions With {.DetailReportOps = ops}, calc, book)
                                        Dim ws As Excel.Worksheet = book.Worksheets(sheet)
                                        Return Values(ws, RowOf(ws, 10, "AC/Accrued"), 14, 2)
                                    End Function
                        Assert.Equal({10.0, 30.0}, acRow(New DetailReportOptions With {.Cumulative = True, .WBS = True}, valueType.typeWork, "PDR - Wrk"))
                        ' From the status period on, February heads column 14 and January is not shown.
                        Assert.Equal({600.0, 0.0}, acRow(New DetailReportOptions With {.Period = True, .WBS = True, .ReportDuration = DetailReportOptions.ReportDurations.FromStatus}, valueType.typeCost, "PDR - Cst"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' OK keeps the form open, saying why, when no report is ticked, and when the Integrated Report
    ''' is ticked with no CA chosen for it.
    ''' </summary>
    <Fact>
    Public Sub OkIsRefusedWithoutAReport()
        Harness.Run(Sub()
                        CloseAll()
                        SampleBook()
                        Dim frm As New frmCrossTab
                        frm.loadSavedControllSettings("FRMCrossTab")
                        ShowWithoutKey(frm)
                        Dim shown As New List(Of String)
                        For i = 1 To 2
                            Answer("MessageBoxForm", Sub(f)
                                                         shown.Add(MessageText(f))
                                                         PressOK(f)
                                                     End Sub)
                        Next
                        frm.cmdOk.PerformClick()
                        Assert.Equal(DialogResult.None, frm.DialogResult)
                        frm.chkEnableIRG.Checked = True
                        frm.cmdOk.PerformClick()
                        Assert.Equal(DialogResult.None, frm.DialogResult)
                        frm.Close()
                        Assert.Equal({"You have not selected a graph or report.", "You have selected The Integrated report but have not selected any CAs."}, shown.ToArray())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Each sort button puts its CA list in code order, keeps each CA's tick, and stores the new
    ''' order on the control sheet.
    ''' </summary>
    <Fact>
    Public Sub SortButtonsOrderCAListsByCode()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim calc = Harness.Calculate(file)
                        Dim frm = ShowWithoutKey(New frmCrossTab)
                        Dim CAs = calc.GetCACollection
                        Dim rows = {RowOf(file.CADataSheet, 1, "CA1"), RowOf(file.CADataSheet, 1, "CA2")}
                        For Each pair In {Tuple.Create(frm.IRGCAListbox, frm.cmdIRGSort), Tuple.Create(frm.CHGCAListbox, frm.cmdCHGSort), _
                                          Tuple.Create(frm.SVIRGCAListbox, frm.cmdSVIRGSortCAes), Tuple.Create(frm.FloatAnalysisBox, frm.FloatSort), _
                                          Tuple.Create(frm.FinishDateBox, frm.FinishDateSort)}
                            Dim list = pair.Item1
                            CAs.getCADetails("CA1").position = 1
                            CAs.getCADetails("CA2").position = 0
                            list.AddListEntries(calc)
                            list.SetItemChecked(1, False)
                            Assert.Equal("CA1", CType(list.Items(1), CAtwoItemList).Value)
                            ClickOnPage(frm, pair.Item2)
                            Assert.Equal({"CA1", "CA2"}, list.Items.Cast(Of CAtwoItemList)().Select(Function(i) CStr(i.Value)).ToArray())
                            Assert.Equal({False, True}, {list.GetItemChecked(0), list.GetItemChecked(1)})
                            Assert.Equal({0.0, 1.0}, rows.Select(Function(r) CDbl(file.ControlSheet.Cells(r, 27).Value)).ToArray())
                            list.SetItemChecked(0, True)
                        Next
                        frm.Close()
                    End Sub)
    End Sub

    ''' <summary>
    ''' Each histogram average box enables its split-average box and average-type list; clearing it
    ''' also clears the split box. The locks a file's fields set keep that rule.
    ''' </summary>
    <Fact>
    Public Sub AverageBoxesEnableSplitAndType()
        Harness.Run(Sub()
                        CloseAll()
                        SampleBook()
                        Dim frm = ShowWithoutKey(New frmCrossTab)
                        Dim find = Function(n As String) frm.Controls.Find(n, True)(0)
                        For Each kind In {"Cst", "Wrk", "Qty"}
                            For Each n In {"1", "2"}
                                Dim avg = CType(find("chk" & kind & "PgHtAvg" & n), CheckBox)
                                Dim split = CType(find("chk" & kind & "PgHtSplitAvg" & n), CheckBox)
                                Dim type = find("cbo" & kind & "PgHtAvgType" & n)
                                avg.Checked = True
                                Assert.True(split.Enabled And type.Enabled, kind & n)
                                split.Checked = True
                                avg.Checked = False
                                Assert.False(split.Checked Or split.Enabled Or type.Enabled, kind & n)
                            Next
                        Next
                        ' A cost-only file locks the work boxes; a file with work hands them back, and a
                        ' split box follows its average box again.
                        frm.setLocks(True, False, False, True, True)
                        Assert.False(find("chkWrkPgHtAvg1").Enabled)
                        frm.setLocks(True, True, True, True, True)
                        Assert.True(find("chkWrkPgHtAvg1").Enabled)
                        Assert.Equal(CType(find("chkWrkPgHtAvg1"), CheckBox).Checked, find("chkWrkPgHtSplitAvg1").Enabled)
                        frm.Close()
                    End Sub)
    End Sub

    ''' <summary>
    ''' chkTDGUseQty fills every curve list with the 5 quantity curves, or with the 24 percent
    ''' curves, in the order the Time Displacement Report reads them.
    ''' </summary>
    <Fact>
    Public Sub TDGUseQtyFillsCurveListsTheReportReads()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim calc = Harness.Calculate(file)
                        Dim frm = ShowWithoutKey(New frmCrossTab)
                        Dim curve = Function(i As Integer) CType(frm.controlsToName("cboCurveField" & i), ComboBox)
                        Dim names = Function() curve(26).Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
                        frm.chkTDGUseQty.Checked = True
                        Assert.Equal({"PV", "EV", "EV(L)", "AQ", "AQ(L)"}, names())
                        frm.chkTDGUseQty.Checked = False
                        Assert.Equal(24, names().Length)
                        Assert.Equal({"Cost PV%", "Cost EV% (BAC)"}, names().Take(2).ToArray())
                        For i = 1 To 26
                            Assert.Equal(24, curve(i).Items.Count)
                            Assert.Equal(0, curve(i).SelectedIndex)
                        Next

                        ' The CA lists as the preview fills them: "None", then CA1 and CA2.
                        Dim combos As New Collection
                        For i = 1 To 26
                            combos.Add(frm.controlsToName("cboCA" & i))
                        Next
                        fillCACodes(combos, calc, "None", False)
                        CType(combos(1), ComboBox).SelectedIndex = 1
                        CType(combos(2), ComboBox).SelectedIndex = 2
                        curve(2).SelectedIndex = 1
                        ' A project total curve whose description is left at "Description" has no label.
                        CType(combos(3), ComboBox).Items.Add(New CAtwoItemList("Project Total", "~*~"))
                        CType(combos(3), ComboBox).SelectedIndex = 3
                        frm.txtCADescription3.Text = "Description"
                        frm.chkEnableTDR.Checked = True
                        Dim book = ExcelApp.Workbooks.Add()
                        ReportsModule.RunCrossTabReports(frm, calc, file, book)
                        frm.Close()
                        Dim ws As Excel.Worksheet = book.Worksheets("TSR")
                        ' Row 10: CA1's cumulative PV as a share of its BAC; row 11: CA2's EV% (BAC).
                        ' Columns 3 to 6 are January to April.
                        Assert.Contains("Cost PV%", CStr(ws.Cells(10, 1).Value))
                        Assert.Equal({Math.Round(31 / 60, 6), 1.0, 1.0, 1.0}, Values(ws, 10, 3, 4))
                        Assert.Contains("Cost EV% (BAC)", CStr(ws.Cells(11, 1).Value))
                        Assert.Equal({0.0, 0.25}, Values(ws, 11, 3, 2))
                        ' The curve separation rows: CA1 - CA2, then CA2 - the unlabelled total.
                        Dim sep = RowOf(ws, 1, "Curve Separation")
                        Assert.StartsWith("CA2", CStr(ws.Cells(sep + 2, 1).Value))
                    End Sub)
    End Sub

    ''' <summary>
    ''' The Task Density graph tells of a selected CA that has no tasks and goes on with the next.
    ''' </summary>
    <Fact>
    Public Sub TaskDensityGraphSkipsACAWithoutTasks()
        Harness.Run(Sub()
                        CloseAll()
                        Dim calc = Harness.Calculate(SampleBook())
                        Dim opts As New GlobalReportOptions
                        opts.TaskDensityOpts = New FloatAnalysisOptions With {.CATotal = True}
                        opts.TaskDensityOpts.addCA("CA9")
                        opts.TaskDensityOpts.addCA("CA1")
                        Answer("MessageBoxForm")
                        Dim book = ExcelApp.Workbooks.Add()
                        ReportDriver.RunReports(opts, calc, book)
                        Assert.Empty(Unanswered)
                        Dim ws As Excel.Worksheet = book.Worksheets("grTaskDesnity")
                        Assert.StartsWith("CA1", CStr(ws.Cells(3, 1).Value))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Report Options (the form's Report Options button): a rollup position typed as "2.5" is taken
    ''' as 2 when the typing pause ends.
    ''' </summary>
    <Fact>
    Public Sub ReportOptionsTakesADecimalRollupPosition()
        Harness.Run(Sub()
                        CloseAll()
                        Using dlg As New ReportOptions(Harness.Calculate(SampleBook()))
                            dlg.Options = New CalculationOptions
                            dlg.StartRollUp.Checked = True
                            dlg.StartRollupEnd.Text = "2.5"
                            dlg.applyrollups()
                            Assert.Equal(2, dlg.Options.rollup.position1)
                        End Using
                    End Sub)
    End Sub
End Class
