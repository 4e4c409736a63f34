Imports Microsoft.Office.Interop

''' <summary>
''' The jobs behind the ribbon buttons. Each Sub is passed to RibonActions.PerformMenuAction, which
''' catches and shows any exception and clears the shared state afterwards. Where a form's answers
''' feed a run, the run is a Friend Sub that takes the form and the loaded calculation, so it can be
''' called without the dialog.
''' </summary>
Module MenuActions

#Region "Shared pieces"

    ''' <summary>
    ''' A book is an EVE book when it holds both the control sheet and the data sheet, the same test
    ''' as evefile.getEVEBooks.
    ''' </summary>
    Friend Function IsEVEBook(ByVal book As Excel.Workbook) As Boolean
        Return Not book Is Nothing AndAlso WorksheetExists("Control4", book) AndAlso WorksheetExists("EVE Project Data", book)
    End Function

    ''' <summary>
    ''' The active workbook when it is an EVE book; otherwise the user picks one of the open EVE
    ''' books, and the picker says so when there is none. Nothing when there is no book or the user
    ''' cancels.
    ''' </summary>
    Friend Function GetEVEFile(ByVal caption As String) As evefile
        Dim file As New evefile
        If IsEVEBook(ExcelApp.ActiveWorkbook) Then
            file.SetupBook(ExcelApp.ActiveWorkbook)
            Return file
        End If
        Dim picker As New ValidateFileOptions
        If Not picker.SetupForm(False, caption) Then Return Nothing
        If Not ShowForm(picker) Then Return Nothing
        Return picker.GetFile()
    End Function

    ''' <summary>
    ''' The book an import writes into: the active EVE book, else a new one.
    ''' </summary>
    Friend Function ImportTarget() As evefile
        Dim file As New evefile
        If IsEVEBook(ExcelApp.ActiveWorkbook) Then
            file.SetupBook(ExcelApp.ActiveWorkbook)
        Else
            file.createBook()
        End If
        Return file
    End Function

    Private Function ShowForm(ByVal frm As Form) As Boolean
        preForm()
        ShowForm = frm.ShowDialog() = DialogResult.OK
        postForm()
    End Function

    ''' <summary>
    ''' Loads the file, and calculates it unless the options suppress that. When LoadData returns
    ''' errors they are shown and Nothing is returned.
    ''' </summary>
    Friend Function LoadCalc(ByVal file As evefile, ByVal options As CalculationOptions) As Calculation
        Dim calc As New Calculation
        Dim errors As ErrorList = calc.LoadData(file, options, Nothing, False)
        If errors.HasErrors Then
            ShowErrors(errors)
            Return Nothing
        End If
        Return calc
    End Function

    ''' <summary>
    ''' Lists the errors and warnings, or says that the data is valid when there are none.
    ''' </summary>
    Friend Sub ShowErrors(ByVal errors As ErrorList)
        preForm()
        If errors.NotEmpty Then
            Dim view As New ErrorListForm(errors)
            view.ShowDialog()
        Else
            MsgBox("The project data is valid.")
        End If
        postForm()
    End Sub

    ''' <summary>
    ''' Runs the reports into the book a report form chose: a new book for "" or "[New workbook]",
    ''' otherwise the named open book. With a SharePoint URL the reports go into a new book that is
    ''' saved to that URL, and hasSharepoint is set only while they run. Empty sheets of a new book
    ''' are deleted.
    ''' </summary>
    Friend Sub RunIntoDestBook(ByVal destBookName As String, ByVal SharepointURL As String, ByVal run As Action(Of Excel.Workbook))
        Dim newBook As Boolean = destBookName = "" Or destBookName = "[New workbook]" Or SharepointURL <> ""
        Dim book As Excel.Workbook
        If newBook Then
            book = ExcelApp.Workbooks.Add
        Else
            book = ExcelApp.Workbooks(destBookName)
        End If
        hasSharepoint = SharepointURL <> ""
        Try
            run(book)
            If newBook Then deleteEmptySheets(book)
            If hasSharepoint Then book.SaveAs(SharepointURL)
        Finally
            hasSharepoint = False
        End Try
    End Sub

#End Region

#Region "Project"

    Public Sub CreateDataFileHandler()
        Dim file As New evefile
        file.createBook()
    End Sub

    Public Sub doDataValidation()
        Dim frm As New ValidateFileOptions
        If Not frm.SetupForm(False, "Validate Project Data") Then Exit Sub
        If Not ShowForm(frm) Then Exit Sub
        ShowErrors(New Calculation().LoadData(frm.GetFile(), frm.options, Nothing, False))
    End Sub

    ''' <summary>
    ''' As in evefile.CopyNewEVEData: the dates come from a load without calculation, and OK on the
    ''' form writes the status date.
    ''' </summary>
    Public Sub changeStatusDate()
        Dim file As evefile = GetEVEFile("Change Status Date")
        If file Is Nothing Then Exit Sub
        Dim options As New CalculationOptions
        options.Actuals = False
        options.historical = False
        options.SupressCalculation = True
        Dim calc As Calculation = LoadCalc(file, options)
        If calc Is Nothing Then Exit Sub
        Dim frm As New frmStausDate
        frm.Setup(file, calc.firstdate, calc.ActualStatusDate)
        ShowForm(frm)
    End Sub

#End Region

#Region "Import"

    Public Sub openDataFile()
        Dim filename As Object = New EVEImporterUtils().openFileDialouge(New evefile().getFiletypes(), "Import Project")
        If TypeOf filename Is Boolean Then Exit Sub
        ImportTarget().openDataFile(CStr(filename))
    End Sub

    Public Sub openEstimateDataFile()
        Dim filename As Object = New EVEImporterUtils().openFileDialouge(New evefile().getEstimateFiletypes(), "Import Estimate")
        If TypeOf filename Is Boolean Then Exit Sub
        ImportTarget().openEstimateDataFile(CStr(filename))
    End Sub

    Public Sub OpenActualDataFile()
        Dim file As evefile = GetEVEFile("Import Actuals")
        If file Is Nothing Then Exit Sub
        Dim filename As Object = New EVEImporterUtils().openFileDialouge("Excel Workbooks (*.xlsx;*.xls),*.xlsx;*.xls", "Import Actuals")
        If TypeOf filename Is Boolean Then Exit Sub
        file.importActuals(CStr(filename))
    End Sub

#End Region

#Region "Historical"

    Public Sub historicalData()
        Dim file As evefile = GetEVEFile("Update Historical Data")
        If file Is Nothing Then Exit Sub
        If Not file.checkHistoricalOptions() Then Exit Sub
        Dim options As New CalculationOptions
        options.calculationtype.writeSettignsString(file.GetHistoricalPeriod())
        Dim calc As Calculation = LoadCalc(file, options)
        If calc Is Nothing Then Exit Sub
        Dim hist As New historical(calc)
        hist.populateHistoricalData(calc)
    End Sub

    Public Sub doClearHistoricalData()
        Dim file As evefile = GetEVEFile("Clear Historical Data")
        If file Is Nothing Then Exit Sub
        file.clearHistoricaldata()
    End Sub

#End Region

#Region "WBS Hierarchy"

    ''' <summary>
    ''' The WBS options form for the file and separator; Nothing when cancelled.
    ''' </summary>
    Private Function GetWBSOptions() As WBSHeirachyOptions
        Dim frm As New WBSHeirachyOptions
        If Not frm.SetupForm() Then Return Nothing
        If Not ShowForm(frm) Then Return Nothing
        Return frm
    End Function

    ''' <summary>
    ''' WBSHeirachy loads the data itself and returns False when the load fails.
    ''' </summary>
    Private Sub ReportDataProblem()
        preForm()
        MsgBox("There is a problem with the EVE data. Please use Validate Data to find and fix the errors.")
        postForm()
    End Sub

    Public Sub doWBSSheet()
        Dim frm As WBSHeirachyOptions = GetWBSOptions()
        If frm Is Nothing Then Exit Sub
        Dim wbs As New WBSHeirachy(frm.GetFile(), frm.WBSseperator)
        If Not wbs.CreateDetailsSheet() Then ReportDataProblem()
    End Sub

    Public Sub doWBSHeirachy()
        Dim frm As WBSHeirachyOptions = GetWBSOptions()
        If frm Is Nothing Then Exit Sub
        Dim wbs As New WBSHeirachy(frm.GetFile(), frm.WBSseperator)
        If Not wbs.CreateDataSheet() Then ReportDataProblem()
    End Sub

    ''' <summary>
    ''' Setup erases the data sheet, so the calculation is loaded first; each task is then written
    ''' back as one row.
    ''' </summary>
    Public Sub doFlattenWBSHeirachy()
        Dim file As evefile = GetEVEFile("Level WBS Hierarchy")
        If file Is Nothing Then Exit Sub
        Dim calc As Calculation = LoadCalc(file, New CalculationOptions)
        If calc Is Nothing Then Exit Sub
        Dim flat As New WBSHeirachyFlatten(file, calc)
        flat.Setup()
        ReportDriver.runPeriodReports(New List(Of ReportBase) From {flat}, New List(Of ReportBase), calc.head)
        flat.Finish()
    End Sub

#End Region

#Region "Project Controls"

    Public Sub doContolSheet()
        Dim file As evefile = GetEVEFile("Create Project Controls Sheet")
        If file Is Nothing Then Exit Sub
        preForm()
        Dim rates As Boolean = MsgBox("Include the schedule of rates in the Project Controls sheet?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
        postForm()
        Dim calc As Calculation = LoadCalc(file, New CalculationOptions)
        If Not calc Is Nothing Then CreateControlsSheet(calc, rates)
    End Sub

    ''' <summary>
    ''' The sheet goes into the source book, where ControlsEntryForm and ReadControlsSheet look for
    ''' it.
    ''' </summary>
    Friend Sub CreateControlsSheet(ByVal calc As Calculation, ByVal scheduleOfRates As Boolean)
        Dim opts As New GlobalReportOptions
        opts.ProjectControlsSheetOps = New ProjectControlsSheetOption
        opts.ProjectControlsSheetOps.selected = True
        opts.ProjectControlsSheetOps.ScheduleOfRates = scheduleOfRates
        ReportDriver.RunReports(opts, calc, calc.datafile.Workbook)
    End Sub

    Public Sub doUpdateFromContolSheet()
        Dim file As evefile = GetEVEFile("Update from Controls Sheet")
        If file Is Nothing Then Exit Sub
        Dim reader As New ReadControlsSheet
        reader.readdata(file)
    End Sub

    Public Sub doManagementSheet()
        Dim file As evefile = GetEVEFile("Create Management Reserve Sheet")
        If file Is Nothing Then Exit Sub
        file.createManagementReserveSheet()
    End Sub

#End Region

#Region "Edit"

    Public Sub doDataEntryWizard()
        Dim file As evefile = GetEVEFile("Edit Project Data")
        If file Is Nothing Then Exit Sub
        Dim frm As New DataEntryForm
        If frm.setupForm(file) Then ShowForm(frm)
    End Sub

    Public Sub doContolSheetWizard()
        Dim file As evefile = GetEVEFile("Edit Project Controls Data")
        If file Is Nothing Then Exit Sub
        Dim frm As New ControlsEntryForm
        If frm.setupForm(file) Then ShowForm(frm)
    End Sub

    Public Sub doEditCA()
        ShowForm(New frmCADetails)
    End Sub

#End Region

#Region "EVEngine"

    Public Sub doEditProfile()
        ShowForm(New frmProfiles)
    End Sub

    Public Sub doAbout()
        ShowForm(New AboutBox)
    End Sub

    Public Sub doGetUserKeys()
        SecurityCodes.getUserKeys()
    End Sub

#End Region

#Region "Reports"

    Public Sub doReports()
        Dim frm As New frmCrossTab
        frm.loadSavedControllSettings("FRMCrossTab")
        CrossTab(frm)
    End Sub

    Public Sub doCashPosition()
        Dim frm As New frmCrossTab
        frm.frmtype = "Cash Position"
        frm.loadSavedControllSettings("FRMCashPosition")
        frm.setupCashPosition()
        CrossTab(frm)
    End Sub

    ''' <summary>
    ''' In cash mode the calculation spreads the values by each CA's payment terms.
    ''' </summary>
    Private Sub CrossTab(ByVal frm As frmCrossTab)
        If Not ShowForm(frm) Then Exit Sub
        If frm.frmtype = "Cash Position" Then frm.Options.CashPosition = True
        Dim calc As Calculation = LoadCalc(frm.GetFile(), frm.Options)
        If Not calc Is Nothing Then RunCrossTab(frm, calc)
    End Sub

    ''' <summary>
    ''' The ReportBase reports first, then the legacy reports ticked on the form.
    ''' </summary>
    Friend Sub RunCrossTab(ByVal frm As frmCrossTab, ByVal calc As Calculation)
        RunIntoDestBook(frm.destBookName, frm.SharepointURL,
            Sub(book As Excel.Workbook)
                ReportDriver.RunReports(frm.GlobalReportOpts, calc, book)
                ReportsModule.RunCrossTabReports(frm, calc, calc.datafile, book)
            End Sub)
    End Sub

    Public Sub doDod()
        Dim frm As New DodForm
        If Not ShowForm(frm) Then Exit Sub
        Dim calc As Calculation = LoadCalc(frm.GetFile(), frm.options)
        If Not calc Is Nothing Then RunDod(frm, calc)
    End Sub

    ''' <summary>
    ''' Each format whose options the form set gets its report; performPeriodReports and
    ''' performPeriodCAReports feed each one by its byCA setting.
    ''' </summary>
    Friend Sub RunDod(ByVal frm As DodForm, ByVal calc As Calculation)
        Dim opts As GlobalReportOptions = frm.GlobalReportOpts
        RunIntoDestBook(frm.destBookName, frm.SharepointURL,
            Sub(book As Excel.Workbook)
                Dim reports As New Collection
                If Not opts.DoD1Opts Is Nothing Then
                    Dim cpr1 As New CPR1and2Report
                    cpr1.heading = "DoD CPR 1"
                    If cpr1.Initialise(opts.DoD1Opts, book, calc) Then reports.Add(cpr1)
                End If
                If Not opts.DoD2Opts Is Nothing Then
                    Dim cpr2 As New CPR1and2Report
                    cpr2.heading = "DoD CPR 2"
                    If cpr2.Initialise(opts.DoD2Opts, book, calc) Then reports.Add(cpr2)
                End If
                If Not opts.DoD3Opts Is Nothing Then
                    Dim cpr3 As New CPR3Report
                    If cpr3.Initialise(opts.DoD3Opts, book, calc) Then reports.Add(cpr3)
                End If
                If Not opts.DoD4Opts Is Nothing Then
                    Dim cpr4 As New CPR4Report
                    cpr4.heading = "DoD CPR 4"
                    cpr4.Initialise(opts.DoD4Opts, book, calc)
                    reports.Add(cpr4)
                End If
                If Not opts.DoD5Opts Is Nothing Then
                    Dim cpr5 As New CPR5Report
                    cpr5.heading = "DoD CPR 5"
                    If cpr5.Initialise(opts.DoD5Opts, book, calc) Then reports.Add(cpr5)
                End If
                ReportsModule.performPeriodReports(reports, calc.head)
                ReportsModule.performPeriodCAReports(reports, calc.filteredCACollection)
                For Each report As Object In reports
                    report.finish()
                Next
            End Sub)
    End Sub

    Public Sub doPMR()
        Dim frm As New ProjectManagementReports
        If Not ShowForm(frm) Then Exit Sub
        Dim calc As Calculation = LoadCalc(frm.GetFile(), frm.options)
        If Not calc Is Nothing Then RunPMR(frm, calc)
    End Sub

    Friend Sub RunPMR(ByVal frm As ProjectManagementReports, ByVal calc As Calculation)
        RunIntoDestBook(frm.destBookName, frm.SharepointURL, Sub(book As Excel.Workbook) ReportDriver.RunReports(frm.GlobalReportOpts, calc, book))
    End Sub

    ''' <summary>
    ''' The form's OK does not apply its period, so it is applied here before the load.
    ''' </summary>
    Public Sub doInvestmentAnalysis()
        Dim frm As New frmInvestmentAnalysis
        If Not ShowForm(frm) Then Exit Sub
        frm.options.calculationtype.setCalculation(frm.period)
        Dim calc As Calculation = LoadCalc(frm.GetFile(), frm.options)
        If Not calc Is Nothing Then RunInvestmentAnalysis(frm, calc)
    End Sub

    ''' <summary>
    ''' The undiscounted run comes before ApplyInterest adds the finance interest to the
    ''' calculation; the undiscounted run with interest and the main run come after it.
    ''' </summary>
    Friend Sub RunInvestmentAnalysis(ByVal frm As frmInvestmentAnalysis, ByVal calc As Calculation)
        Dim opts As GlobalReportOptions = frm.GlobalReportOpts
        calc.amInvetstmentAnalysis = True
        RunIntoDestBook(frm.destBookName, frm.SharepointURL,
            Sub(book As Excel.Workbook)
                If frm.IncludeUndiscounted.Checked Then ReportDriver.RunReports(Undiscounted(opts, False), calc, book)
                calc.ApplyInterest(opts.InterestRate)
                If frm.IncludeUndiscountedWithInterest.Checked Then ReportDriver.RunReports(Undiscounted(opts, True), calc, book)
                ReportDriver.RunReports(opts, calc, book)
            End Sub)
    End Sub

    ''' <summary>
    ''' duplicate copies only the rates and flags, so the three reports the investment form sets are
    ''' carried over; the discount rate is dropped.
    ''' </summary>
    Private Function Undiscounted(ByVal opts As GlobalReportOptions, ByVal withInterest As Boolean) As GlobalReportOptions
        Dim copy As GlobalReportOptions = opts.duplicate()
        copy.UseDiscountrate = False
        copy.DiscountRate = 0
        copy.UseInterestRate = withInterest
        copy.CumulativeSCurveOpts = opts.CumulativeSCurveOpts
        copy.HistogramOpts = opts.HistogramOpts
        copy.customDataReportOpts = opts.customDataReportOpts
        Return copy
    End Function

    Public Sub DoCertificates()
        Dim frm As New frmCertificate
        If Not ShowForm(frm) Then Exit Sub
        Dim calc As Calculation = LoadCalc(frm.GetFile(), frm.options)
        If Not calc Is Nothing Then RunCertificate(frm, calc)
    End Sub

    ''' <summary>
    ''' In the order Certificate's comments set, on the calculation of the form's file. Percentages
    ''' go in as whole numbers.
    ''' </summary>
    Friend Sub RunCertificate(ByVal frm As frmCertificate, ByVal calc As Calculation)
        Dim cert As New Certificate
        cert.setupHeadings(calc.datafile, frm)
        cert.init(calc, frm.options.Actuals, frm.byCA)
        cert.setupCertBooks(frm.destBookName)
        If frm.chkImport.Checked Then cert.LoadPreviousCert(ExcelApp.Workbooks(frm.cboPrevBook.SelectedItem).Worksheets(frm.cboPrevSheet.SelectedItem))
        cert.CalculateCertificate(CType(frm.cboStartPeriod.SelectedItem, PeriodDate).Period, CType(frm.cboEndPeriod.SelectedItem, PeriodDate).Period,
            CType(frm.datatype, offsetConstantEnum), CDbl(frm.txtRetentionPercent.Text), CDbl(frm.txtOtherAdjustment.Text),
            CDbl(frm.txtCumTotalEarnedPrev.Text), CDbl(frm.txtRetentionPrev.Text), CDbl(frm.txtCarry.Text))
        cert.createcertificate()
        If frm.chkContSheet.Checked Then cert.continuationsheet()
        cert.CreateSummarySheet()
        cert.finaliseCertificate()
        cert.activateCertificate()
    End Sub

#End Region

End Module
