' Collects the settings for five DoD report formats for an open EVE project workbook, checks them,
' and passes them on through GlobalReportOpts, common and a destination held in destBookName or
' SharepointURL. On load the form lists the open project books and open workbooks and selects a
' project. CboFiles_SelectedIndexChanged then resets options and calls recalculate, which loads
' the project into tmpCalc, drops projects that fail to load and picks a default destination.
' LoadOptions fills the fields from a very hidden options sheet in that workbook, and
' updateOptions enables only the fields the ticked reports use. On OK, cmdOK_Click validates the
' enabled fields, each SaveDODnReportOptions builds its report's options, and saveoptions writes
' the fields back to the same cells LoadOptions reads.
Imports EVEngine.Calculation
Imports EVEngine.CalculationOptions
Imports EVEngine.Compatibility
Imports EVEngine.EVEglobals
Imports EVEngine.Misc
Imports Microsoft.Office.Interop
Friend Class DodForm

    ''' <summary>
    ''' Wraps the workbook named by the selected project in a new evefile on every call, so
    ''' recalculate, saveoptions, LoadOptions and the report period lookup each work on the project
    ''' currently picked in CBOFiles rather than on a stored one.
    ''' </summary>
    Function GetFile() As evefile
        Dim d As New evefile
        d.SetupBook(ExcelApp.Workbooks(CBOFiles.SelectedItem))
        Return d
    End Function
    ''' <summary>
    ''' Reset to fresh defaults each time a different project is selected, replaced by the
    ''' ReportOptions dialog on OK, and has its calculation type edited by the PeriodSelector
    ''' dialog.
    ''' </summary>
    Public options As New CalculationOptions        'EVE Options
    ''' <summary>
    ''' Created in DodForm_Load and filled by the SaveDODnReportOptions functions, one property per
    ''' report format; a report that is unticked or ends without options keeps whatever value that
    ''' property already had.
    ''' </summary>
    Public GlobalReportOpts As GlobalReportOptions
    ''' <summary>
    ''' Empty unless the destination combo is on its second entry and the URL dialog was confirmed;
    ''' that case also empties destBookName.
    ''' </summary>
    Public SharepointURL As String
    ''' <summary>
    ''' Rebuilt in cmdOK_Click from the contractor fields before validation, then shared by
    ''' reference with every report options object the save functions create.
    ''' </summary>
    Public common As DoDCommon                     'pointer to the common DodOption options
    ''' <summary>
    ''' Holds the last project loaded by recalculate; LoadOptions reads its first date for default
    ''' dates, and the ReportOptions dialog is given it. Set to Nothing when a load fails and when
    ''' OK completes.
    ''' </summary>
    Private tmpCalc As Calculation          'Temp calculation to get hold of keys ect.
    ''' <summary>
    ''' An empty string here with SharepointURL also empty means a new workbook is wanted.
    ''' </summary>
    Public destBookName As String          'name of the book to write to.
    ''' <summary>
    ''' Renaming this makes settings saved earlier invisible to LoadOptions, which then falls back
    ''' to its defaults.
    ''' </summary>
    Private Const DoDOptionsSheet = "DoDOptions4"       'sheet in the current book that options are saved to.

    ''' <summary>
    ''' Loads the selected project into a fresh tmpCalc. On failure the project is dropped from
    ''' CBOFiles and another is selected, or, when no other project is left, the form is cancelled;
    ''' on success the destination combo is pointed at the project's own workbook when that workbook
    ''' is listed.
    ''' </summary>
    Private Sub recalculate()
        Dim debugfile As evefile = GetFile()
        Dim I As Integer
        tmpCalc = New Calculation       'clear the whole thing out.
        ' Forces the previous Calculation, now unreferenced, to be collected and finalised before
        ' the new load builds its own data.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim calcOpt As CalculationOptions = options.Clone
        ' Set only on the copy, so options keeps the value the user chose.
        calcOpt.silenceRollups = True
        calcOpt.calculationtype = options.calculationtype
        Dim Openstatus As ErrorList = tmpCalc.LoadData(debugfile, calcOpt, Nothing, True)        'Don't use the default options.
        If Openstatus.HasErrors Then
            'delete it from the CBO and get the next one.
            Dim ItemToRemove As Integer
            ' With one entry left there is nothing to fall back on, so the dialog result becomes
            ' Cancel, which DodForm_Load checks after each selection.
            If CBOFiles.Items.Count = 1 Then
                'this is the last file
                preForm()
                MsgBox("The project in """ & CBOFiles.SelectedItem.ToString & """ has errors.  Run ""Validate Project Data"" to identify the problem." & vbCrLf & "There are no valid project files open")
                postForm()
                tmpCalc = Nothing
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Exit Sub
            Else
                preForm()
                MsgBox("The project in """ & CBOFiles.SelectedItem.ToString & """ has errors.  Run ""Validate Project Data"" to identify the problem." & vbCrLf & "Removing this project from the list of active projects")
                postForm()
                tmpCalc = Nothing
                ' The same position is kept, so the entry that followed the removed one is chosen,
                ' or the new last entry if the last was removed. With three entries and index 2
                ' removed, Count-1 is 1, less than 2, so index 1 is selected; removing index 0
                ' selects the new index 0. A changed selection runs CboFiles_SelectedIndexChanged,
                ' which loads that project.
                ItemToRemove = CBOFiles.SelectedIndex
                CBOFiles.Items.RemoveAt(ItemToRemove)
                'now just set the combo to the next indexed item (or the last one)
                If (CBOFiles.Items.Count - 1) < ItemToRemove Then
                    CBOFiles.SelectedIndex = CBOFiles.Items.Count - 1
                Else
                    CBOFiles.SelectedIndex = ItemToRemove
                End If
                Exit Sub
            End If
        End If
        'fill the dest box
        If cboDestFile.Items.Count > 0 Then
            ' Index 0 is "[New workbook]", the default. The search starts at 1 and stops at the
            ' first entry whose name equals the project's, so an open project is written into its
            ' own workbook by default. Each assignment runs cboDestFile_SelectedIndexChanged,
            ' which updates destBookName.
            cboDestFile.SelectedIndex = 0
            For I = 1 To cboDestFile.Items.Count - 1
                If cboDestFile.Items(I).ToString = CBOFiles.SelectedItem.ToString Then
                    cboDestFile.SelectedIndex = I
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Writes every form field into a fixed cell of the options sheet, creating the sheet when
    ''' needed, so LoadOptions can restore the fields the next time the form opens on this workbook.
    ''' The cells must stay in step with LoadOptions: column A budgeted costs, B their estimates, C
    ''' contract values and dates with the percent flag in C10, D contractor details and phase, E
    ''' the DoD 5 thresholds.
    ''' </summary>
    Private Sub saveoptions()
        'This will save the options back to the spreadsheet workbook_open sub.
        Dim w = GetFile.Workbook


        Dim settingssheet As Excel.Worksheet
        If WorksheetExists(DoDOptionsSheet, w) Then
            settingssheet = w.Sheets(DoDOptionsSheet)
        Else
            ' The Before argument is omitted, so the new sheet goes after the first sheet. A very
            ' hidden sheet is not offered in Excel's Unhide list and can be shown only from code.
            settingssheet = w.Sheets.Add(, w.Sheets(1))
            settingssheet.Name = (DoDOptionsSheet)
            settingssheet.Visible = Excel.XlSheetVisibility.xlSheetVeryHidden
        End If

        'non dates
        'col1
        settingssheet.Range("A1").Value = Overhead.Text
        settingssheet.Range("A2").Value = CostOfMoney.Text
        settingssheet.Range("A3").Value = GeneralAdmin.Text
        settingssheet.Range("A4").Value = UndistributedBudget.Text
        settingssheet.Range("A5").Value = ManagementReserve.Text
        'col2
        settingssheet.Range("B1").Value = EstOverhead.Text
        settingssheet.Range("B2").Value = EstCostOfMoney.Text
        settingssheet.Range("B3").Value = EstGeneralAdmin.Text
        settingssheet.Range("B4").Value = EstUndistributedBudget.Text
        settingssheet.Range("B5").Value = EstManagementReserve.Text
        'Col 3
        settingssheet.Range("C1").Value = UnpricedWork.Text
        settingssheet.Range("C2").Value = BudgetQuantity.Text
        ' C10 sits apart from the C1 to C8 block, and LoadOptions reads it back before C3.
        settingssheet.Range("C10").Value = TargetProfitUsePercent.Checked
        settingssheet.Range("C3").Value = TargetProfitPercent.Text
        settingssheet.Range("C4").Value = ShareRatio.Text
        settingssheet.Range("C5").Value = ContractCeiling.Text
        settingssheet.Range("C6").Value = EstContractCeiling.Text

        ' Dates are stored as their text. A disabled field leaves the cell's earlier value in
        ' place, so the last saved date survives.
        If LastDelivery.Enabled Then settingssheet.Range("C7").Value = LastDelivery.Text
        If ContractEffectiveDate.Enabled Then settingssheet.Range("C8").Value = ContractEffectiveDate.Text

        'col4
        settingssheet.Range("D1").Value = Contractor.Text
        settingssheet.Range("D2").Value = ContractorLocation.Text
        settingssheet.Range("D3").Value = ContractNumber.Text
        settingssheet.Range("D4").Value = ProgramNumber.Text
        ' Stores only whether Development is ticked; LoadOptions ticks Production when this reads
        ' back False.
        settingssheet.Range("D5").Value = (Development.Checked)

        'DoD 5 thresholds
        settingssheet.Range("E1").Value = SVLow.Text
        settingssheet.Range("E2").Value = SVhigh.Text
        settingssheet.Range("E3").Value = CVlow.Text
        settingssheet.Range("E4").Value = CVhigh.Text

    End Sub

    ''' <summary>
    ''' Fills the fields from the cells saveoptions wrote or, when the workbook has no options
    ''' sheet, from fixed defaults. Must run after recalculate has loaded tmpCalc, because the
    ''' default dates come from tmpCalc.firstdate.
    ''' </summary>
    Private Sub LoadOptions()
        'This will load the options from the spreadsheet.
        Dim w = GetFile.Workbook

        If WorksheetExists(DoDOptionsSheet, w) Then
            Dim settingssheet As Excel.Worksheet = w.Sheets(DoDOptionsSheet)

            'non dates
            'col1
            Overhead.Text = settingssheet.Range("A1").Value.ToString
            CostOfMoney.Text = settingssheet.Range("A2").Value.ToString
            GeneralAdmin.Text = settingssheet.Range("A3").Value.ToString
            UndistributedBudget.Text = settingssheet.Range("A4").Value.ToString
            ManagementReserve.Text = settingssheet.Range("A5").Value.ToString
            'col2
            EstOverhead.Text = settingssheet.Range("B1").Value.ToString
            EstCostOfMoney.Text = settingssheet.Range("B2").Value.ToString
            EstGeneralAdmin.Text = settingssheet.Range("B3").Value.ToString
            EstUndistributedBudget.Text = settingssheet.Range("B4").Value.ToString
            EstManagementReserve.Text = settingssheet.Range("B5").Value.ToString
            'Col 3
            UnpricedWork.Text = settingssheet.Range("C1").Value.ToString
            BudgetQuantity.Text = settingssheet.Range("C2").Value.ToString
            ' The text "True" or "False" is converted to Boolean. Setting this can run
            ' TargetProfitUsePercent_CheckedChanged, which resets the profit field to "0", so C3
            ' has to be read after this line and not before it.
            TargetProfitUsePercent.Checked = settingssheet.Range("C10").Value.ToString

            TargetProfitPercent.Text = settingssheet.Range("C3").Value.ToString
            ShareRatio.Text = settingssheet.Range("C4").Value.ToString
            ContractCeiling.Text = settingssheet.Range("C5").Value.ToString
            EstContractCeiling.Text = settingssheet.Range("C6").Value.ToString
            ' saveoptions writes the two dates only when Format 3 is enabled.
            If Not settingssheet.Range("C7").Value Is Nothing Then
                ' The text is parsed with CDate and shown again through FormatDate; an empty cell
                ' leaves the field as it was.
                LastDelivery.Text = FormatDate(CDate(settingssheet.Range("C7").Value.ToString))
            End If
            If Not settingssheet.Range("C8").Value Is Nothing Then
                ContractEffectiveDate.Text = FormatDate(CDate(settingssheet.Range("C8").Value.ToString))
            End If

            'col4
            If Not settingssheet.Range("D1").Value Is Nothing Then
                ' The contractor text cells may be empty, so a missing value becomes an empty
                ' string.
                Contractor.Text = settingssheet.Range("D1").Value.ToString
            Else
                Contractor.Text = ""
            End If
            If Not settingssheet.Range("D2").Value Is Nothing Then
                ContractorLocation.Text = settingssheet.Range("D2").Value.ToString
            Else
                ContractorLocation.Text = ""
            End If
            If Not settingssheet.Range("D3").Value Is Nothing Then
                ContractNumber.Text = settingssheet.Range("D3").Value.ToString
            Else
                ContractNumber.Text = ""
            End If
            If Not settingssheet.Range("D4").Value Is Nothing Then
                ProgramNumber.Text = settingssheet.Range("D4").Value.ToString
            Else
                ProgramNumber.Text = ""
            End If
            ' A missing phase defaults to Development, so one of the two radio buttons ends up
            ' ticked in every branch.
            If Not settingssheet.Range("D5").Value Is Nothing Then
                If CBool(settingssheet.Range("D5").Value.ToString) Then
                    Development.Checked = True
                Else
                    Production.Checked = True
                End If
            Else
                Development.Checked = True
            End If

            'DoD 5 thresholds
            SVLow.Text = (settingssheet.Range("E1").Value.ToString)
            SVhigh.Text = (settingssheet.Range("E2").Value.ToString)
            CVlow.Text = (settingssheet.Range("E3").Value.ToString)
            CVhigh.Text = (settingssheet.Range("E4").Value.ToString)


        Else
            ' Defaults used when the sheet does not exist: all amounts zero, both dates set to the
            ' project's first date, and DoD 5 thresholds of -10 and 5 percent.
            Overhead.Text = "0"
            CostOfMoney.Text = "0"
            GeneralAdmin.Text = "0"
            UndistributedBudget.Text = "0"
            ManagementReserve.Text = "0"
            EstOverhead.Text = "0"
            EstCostOfMoney.Text = "0"
            EstGeneralAdmin.Text = "0"
            EstUndistributedBudget.Text = "0"
            EstManagementReserve.Text = "0"
            UnpricedWork.Text = "0"
            BudgetQuantity.Text = "0"
            TargetProfitUsePercent.Checked = False

            TargetProfitPercent.Text = "0"
            ShareRatio.Text = "0"
            ContractCeiling.Text = "0"
            EstContractCeiling.Text = "0"
            LastDelivery.Text = FormatDate(tmpCalc.firstdate)
            ContractEffectiveDate.Text = FormatDate(tmpCalc.firstdate)
            'col4
            Contractor.Text = ""
            ContractorLocation.Text = ""
            ContractNumber.Text = ""
            ProgramNumber.Text = ""
            Development.Checked = True

            'DoD 5 thresholds
            SVLow.Text = ("-10")
            SVhigh.Text = ("5")
            CVlow.Text = ("-10")
            CVhigh.Text = ("5")
        End If

    End Sub


    ''' <summary>
    ''' Each newly selected project starts from fresh CalculationOptions whose calculation type is
    ''' seeded from the workbook's report period, so settings from the previous project don't carry
    ''' over.
    ''' </summary>
    Private Sub CboFiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBOFiles.SelectedIndexChanged
        Application.DoEvents()
        options = New CalculationOptions()
        options.calculationtype.writeSettignsString(GetFile.getReportPeriod)

        recalculate()
        ' recalculate leaves tmpCalc as Nothing when the selected project failed to load.
        If tmpCalc Is Nothing Then
            Exit Sub
        End If
        If (CBOFiles.SelectedIndex <> -1) And (CBOFiles.SelectedItem.ToString <> "") Then
            ' dod3HistorySheets gives sheet names keyed by date. Each becomes a TwoItemList that
            ' shows the formatted date and holds the sheet name, which SaveDOD3ReportOptions reads
            ' back from Value.
            Dim reportsheets = DoD3History.dod3HistorySheets(ExcelApp.Workbooks(CBOFiles.SelectedItem.ToString))
            Dim twol As TwoItemList
            DoD3SheetBox.Items.Clear()
            For Each d In reportsheets.Keys
                twol = New TwoItemList(FormatDate(d), reportsheets(d))
                DoD3SheetBox.Items.Add(twol)
            Next
            ' Called directly because whether DoD3SheetBox is enabled depends on how many sheets
            ' were just listed.
            DOD3Enable_CheckedChanged(Nothing, Nothing)

            ' Preselects the entry added last, that is, the last key in the dictionary's order.
            If DoD3SheetBox.Items.Count > 0 Then DoD3SheetBox.SelectedIndex = DoD3SheetBox.Items.Count - 1
        End If

    End Sub

    ''' <summary>
    ''' Opens the report options dialog on the current tmpCalc and options. Only on OK are the
    ''' edited options kept and the project reloaded with them; Cancel leaves both untouched.
    ''' </summary>
    Private Sub CmdReportOptions_Click(sender As Object, e As EventArgs) Handles CmdReportOptions.Click
        Dim DoDReportPeriodSelector As New ReportOptions(tmpCalc)
        DoDReportPeriodSelector.Options = options
        DoDReportPeriodSelector.ShowDialog()

        If DoDReportPeriodSelector.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
            DoDReportPeriodSelector.Dispose()
            Exit Sub
        Else
            options = DoDReportPeriodSelector.Options
        End If
        DoDReportPeriodSelector.Dispose()
        DoDReportPeriodSelector = Nothing
        recalculate()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub


    ''' <summary>
    ''' Returns False, leaving GlobalReportOpts.DoD1Opts unchanged, when DoD 1 is unticked or
    ''' FinaliseOptions reports no options; otherwise it stores the new options and returns True.
    ''' The enabled text fields were checked with IsNumeric in cmdOK_Click before CDbl converts them
    ''' here.
    ''' </summary>
    Private Function SaveDOD1ReportOptions() As Boolean
        If Not DOD1Enable.Checked Then Return False

        Dim newoptions As New Dod1Options

        newoptions.common = Me.common

        newoptions.Overhead = CDbl(Overhead.Text.ToString)
        newoptions.CostOfMoney = CDbl(CostOfMoney.Text.ToString)
        newoptions.GeneralAdmin = CDbl(GeneralAdmin.Text.ToString)
        newoptions.UndistributedBudget = CDbl(UndistributedBudget.Text.ToString)
        newoptions.ManagementReserve = CDbl(ManagementReserve.Text.ToString)

        newoptions.EstOverhead = CDbl(EstOverhead.Text.ToString)
        newoptions.EstCostOfMoney = CDbl(EstCostOfMoney.Text.ToString)
        newoptions.EstGeneralAdmin = CDbl(EstGeneralAdmin.Text.ToString)
        newoptions.EstUndistributedBudget = CDbl(EstUndistributedBudget.Text.ToString)
        newoptions.EstManagementReserve = CDbl(EstManagementReserve.Text.ToString)

        newoptions.CostOfUnpricedWork = CDbl(UnpricedWork.Text.ToString)
        newoptions.budgetQuantity = CInt(BudgetQuantity.Text.ToString)
        newoptions.UsePercentForTargetProfit = TargetProfitUsePercent.Checked()
        ' The target profit and the contract ceilings are kept as entered, cents included. The
        ' budget quantity above is a whole number: CInt rounds it to the nearest even number on a
        ' tie and throws OverflowException above 2,147,483,647, though CheckNumericField accepts
        ' such values.
        newoptions.targetProfit = CDbl(TargetProfitPercent.Text.ToString)
        ' The ratio is entered as a percentage and stored as a fraction, so 80 becomes 0.8.
        newoptions.ShareRatioPercent = CDbl(ShareRatio.Text.ToString) / 100
        newoptions.ContractCeiling = CDbl(ContractCeiling.Text.ToString)
        newoptions.EstimatedContractCeiling = CDbl(EstContractCeiling.Text.ToString)

        ' The first ticked format wins; if none of the four radio buttons is ticked, reportType
        ' keeps the value it had before.
        If DOD1EV_E.Checked Then
            newoptions(valueType.typeCost).reportType = DOD1Type.EV_E
        ElseIf DOD1EV_L.Checked Then
            newoptions(valueType.typeCost).reportType = DOD1Type.EV_L
        ElseIf DOD1EVR_E.Checked Then
            newoptions(valueType.typeCost).reportType = DOD1Type.EVR_E
        ElseIf DOD1EVR_L.Checked Then
            newoptions(valueType.typeCost).reportType = DOD1Type.EVR_L
        End If

        newoptions.WBS = True   'always on this option

        newoptions.FinaliseOptions()
        If Not newoptions.OptionsExist Then Return False
        GlobalReportOpts.DoD1Opts = newoptions
        Return True

    End Function
    ''' <summary>
    ''' Uses the same fields as DoD 1 but takes the format from the DoD 2 radio buttons, sets CA
    ''' where DoD 1 sets WBS, and stores the result in GlobalReportOpts.DoD2Opts.
    ''' </summary>
    Private Function SaveDOD2ReportOptions() As Boolean
        If Not DOD2Enable.Checked Then Return False

        Dim newOptions As New Dod1Options

        newOptions.common = Me.common
        newOptions.Overhead = CDbl(Overhead.Text.ToString)
        newOptions.CostOfMoney = CDbl(CostOfMoney.Text.ToString)
        newOptions.GeneralAdmin = CDbl(GeneralAdmin.Text.ToString)
        newOptions.UndistributedBudget = CDbl(UndistributedBudget.Text.ToString)
        newOptions.ManagementReserve = CDbl(ManagementReserve.Text.ToString)

        newOptions.EstOverhead = CDbl(EstOverhead.Text.ToString)
        newOptions.EstCostOfMoney = CDbl(EstCostOfMoney.Text.ToString)
        newOptions.EstGeneralAdmin = CDbl(EstGeneralAdmin.Text.ToString)
        newOptions.EstUndistributedBudget = CDbl(EstUndistributedBudget.Text.ToString)
        newOptions.EstManagementReserve = CDbl(EstManagementReserve.Text.ToString)

        newOptions.CostOfUnpricedWork = CDbl(UnpricedWork.Text.ToString)
        newOptions.budgetQuantity = CInt(BudgetQuantity.Text.ToString)
        newOptions.UsePercentForTargetProfit = TargetProfitUsePercent.Checked()
        newOptions.targetProfit = CDbl(TargetProfitPercent.Text.ToString)
        newOptions.ShareRatioPercent = CDbl(ShareRatio.Text.ToString) / 100
        newOptions.ContractCeiling = CDbl(ContractCeiling.Text.ToString)
        newOptions.EstimatedContractCeiling = CDbl(EstContractCeiling.Text.ToString)

        If DOD2EV_E.Checked Then
            newOptions(valueType.typeCost).reportType = DOD1Type.EV_E
        ElseIf DOD2EV_L.Checked Then
            newOptions(valueType.typeCost).reportType = DOD1Type.EV_L
        ElseIf DOD2EVR_E.Checked Then
            newOptions(valueType.typeCost).reportType = DOD1Type.EVR_E
        ElseIf DOD2EVR_L.Checked Then
            newOptions(valueType.typeCost).reportType = DOD1Type.EVR_L
        End If
        newOptions.CA = True

        newOptions.FinaliseOptions()
        If Not newOptions.OptionsExist Then Return False
        GlobalReportOpts.DoD2Opts = newOptions
        Return True

    End Function

    ''' <summary>
    ''' Builds DoD 3 options from the budgeted cost fields, the two contract dates and the future
    ''' period grouping. The historic sheet comes from the chosen entry in DoD3SheetBox and is left
    ''' unset when nothing is chosen.
    ''' </summary>
    Private Function SaveDOD3ReportOptions() As Boolean
        If Not DOD3Enable.Checked Then Return False

        Dim newOptions As New Dod3Options
        newOptions.common = Me.common
        ' CInt rounds a fractional grouping to the nearest even number on a tie, so 2.5 becomes 2
        ' and 3.5 becomes 4.
        newOptions.GroupingCount = CInt(DoD3FuturePeriodGrouping.Text)

        newOptions.Overhead = CDbl(Overhead.Text.ToString)
        newOptions.CostOfMoney = CDbl(CostOfMoney.Text.ToString)
        newOptions.GeneralAdmin = CDbl(GeneralAdmin.Text.ToString)
        newOptions.UndistributedBudget = CDbl(UndistributedBudget.Text.ToString)
        newOptions.managementReserve = CDbl(ManagementReserve.Text.ToString)
        newOptions.CostOfUnpricedWork = CDbl(UnpricedWork.Text.ToString)
        newOptions.LastDelivery = CDate(LastDelivery.Text)
        newOptions.ContractEffectiveDate = CDate(ContractEffectiveDate.Text)
        If DOD3Enable.Checked Then
            newOptions.runReport = True
            If Not (DoD3SheetBox.SelectedItem Is Nothing) Then newOptions.HistoricSheetName = CType(DoD3SheetBox.SelectedItem, TwoItemList).Value.ToString
        End If
        newOptions.FinaliseOptions()

        If Not newOptions.OptionsExist Then Return False
        GlobalReportOpts.DoD3Opts = newOptions
        Return True

    End Function
    ''' <summary>
    ''' Apart from the shared contractor details, only the future period grouping is taken from the
    ''' form.
    ''' </summary>
    Private Function SaveDOD4ReportOptions() As Boolean
        Dim newOptions As New DoD4Options
        newOptions.common = Me.common
        If Not DOD4Enable.Checked Then Return False
        If DOD4Enable.Checked Then
            newOptions.GroupingCount = CInt(DoD4FuturePeriodGrouping.Text)
            newOptions.runReport = True
        End If

        newOptions.FinaliseOptions()


        If Not newOptions.OptionsExist Then Return False
        GlobalReportOpts.DoD4Opts = newOptions
        Return True
    End Function
    Private Function SaveDOD5ReportOptions() As Boolean
        Dim newOptions As New DoD5Options
        newOptions.common = Me.common
        If Not DoD5Enable.Checked Then Return False
        If DoD5Enable.Checked Then
            ' Thresholds are typed as percentages and stored as fractions, so the defaults -10 and
            ' 5 become -0.1 and 0.05. cmdOK_Click has already refused zero for each of them.
            newOptions.SVlowThreshold = CDbl(SVLow.Text) / 100
            newOptions.SVhighThreshold = CDbl(SVhigh.Text) / 100
            newOptions.CVlowThreshold = CDbl(CVlow.Text) / 100
            newOptions.CVhighThreshold = CDbl(CVhigh.Text) / 100
            newOptions.byCA = ByCA.Checked
            newOptions.selected = True
        End If

        newOptions.FinaliseOptions()


        If Not newOptions.OptionsExist Then Return False
        GlobalReportOpts.DoD5Opts = newOptions
        Return True
    End Function

    ''' <summary>
    ''' Validates only the fields enabled for the ticked reports, stopping with one message at the
    ''' first bad value. It then saves each report's options, writes the fields back to the workbook
    ''' and closes the dialog with OK.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        common = New DoDCommon
        common.Contractor = Contractor.Text
        common.Location = ContractorLocation.Text
        common.programNumber = ProgramNumber.Text
        common.contractNumber = ContractNumber.Text
        If Development.Checked Then
            common.phase = DoDProjectPhase.Development
        Else
            common.phase = DoDProjectPhase.Production
        End If

        ' Keeps the modal form open whenever a check below exits early; only the final assignment
        ' closes it.
        DialogResult = DialogResult.None

        If Not CheckNumericField(Overhead, "Budgeted Overhead") Then Exit Sub
        If Not CheckNumericField(CostOfMoney, "Budgeted Cost of Money") Then Exit Sub
        If Not CheckNumericField(GeneralAdmin, "Budgeted General Administrative") Then Exit Sub
        If Not CheckNumericField(UndistributedBudget, "Budgeted Undistributed Budget") Then Exit Sub
        If Not CheckNumericField(ManagementReserve, "Budgeted Management Reserve") Then Exit Sub

        If Not CheckNumericField(EstOverhead, "Estimated Overhead") Then Exit Sub
        If Not CheckNumericField(EstCostOfMoney, "Estimated Cost of Money") Then Exit Sub
        If Not CheckNumericField(EstGeneralAdmin, "Estimated General Administrative") Then Exit Sub
        If Not CheckNumericField(EstUndistributedBudget, "Estimated Undistributed Budget") Then Exit Sub
        If Not CheckNumericField(EstManagementReserve, "Estimated Management Reserve") Then Exit Sub

        If Not CheckNumericField(UnpricedWork, "Cost of Unpriced work") Then Exit Sub
        If Not CheckNumericField(BudgetQuantity, "Budget Quantity") Then Exit Sub
        If Not CheckNumericField(TargetProfitPercent, "Target Profit Percent") Then Exit Sub

        If Not CheckNumericField(ShareRatio, "Share Ratio Percent") Then Exit Sub
        If Not CheckNumericField(ContractCeiling, "Budgeted Cotnract Ceiling") Then Exit Sub
        If Not CheckNumericField(EstContractCeiling, "Estimated Contract Ceiling") Then Exit Sub
        If Not CheckNumericField(DoD3FuturePeriodGrouping, "DoD 3 Future Period Grouping") Then Exit Sub
        If Not CheckNumericField(DoD4FuturePeriodGrouping, "DoD 4 Future Period Grouping") Then Exit Sub
        If Not CheckNumericField(UnpricedWork, "Cost of Unpriced Work") Then Exit Sub

        If Not CheckDateField(LastDelivery, "Last Delivery Date") Then Exit Sub
        If Not CheckDateField(ContractEffectiveDate, "Effective Delivery Date") Then Exit Sub

        If Not CheckNumericField(SVLow, "DoD 5 Schedule Variance Low") Then Exit Sub
        ' Zero is refused after the numeric check has passed. The low and high values are not
        ' otherwise compared, so a low of -10 and a high of 5 pass.
        If CDbl(SVLow.Text) = 0 Then
            MsgBox("DoD 5 Schedule Variance Low can not be Zero")
            Exit Sub
        End If
        If Not CheckNumericField(SVhigh, "DoD 5 Schedule Variance High") Then Exit Sub
        If CDbl(SVhigh.Text) = 0 Then
            MsgBox("DoD 5 Schedule Variance High can not be Zero")
            Exit Sub
        End If
        If Not CheckNumericField(CVlow, "DoD 5 Cost Variance Low") Then Exit Sub
        If CDbl(CVlow.Text) = 0 Then
            MsgBox("DoD 5 Cost Variance Low can not be Zero")
            Exit Sub
        End If
        If Not CheckNumericField(CVhigh, "DoD 5 Cost Variance High") Then Exit Sub
        If CDbl(CVhigh.Text) = 0 Then
            MsgBox("DoD 5 Cost Variance High can not be Zero")
            Exit Sub
        End If
        'XXXX Be very carful here -- uses "And" instead of "Or" - it will force the optinos to be in a valid state.
        If Not SaveDOD1ReportOptions() And Not SaveDOD2ReportOptions() And Not SaveDOD3ReportOptions() And Not SaveDOD4ReportOptions() And Not SaveDOD5ReportOptions() Then
            MsgBox("No report options have been selected")
            Exit Sub
        End If

        ' The fields are written back only after the options were built, so a failed check leaves
        ' the stored sheet as it was.
        saveoptions()

        ' Drops the loaded project and collects it once the dialog no longer needs it.
        tmpCalc = Nothing
        GC.Collect()
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' A disabled field passes, because no ticked report reads it. IsNumeric fails on empty text,
    ''' so a cleared enabled field is reported by name. CheckDateField follows the same rule with
    ''' IsDate.
    ''' </summary>
    Public Function CheckNumericField(field As TextBox, FeildName As String) As Boolean
        If field.Enabled Then
            If Not IsNumeric(field.Text) Then
                MsgBox(FeildName & " must be a numeric value")
                Return False
            End If
        End If
        Return True
    End Function

    Public Function CheckDateField(field As TextBox, FeildName As String) As Boolean
        If field.Enabled Then
            If Not IsDate(field.Text) Then
                MsgBox(FeildName & " must be a Date")
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Fills the destination combo with two fixed entries followed by every open workbook, splits
    ''' the project list into CBOFiles, and selects the active workbook's project or the first one.
    ''' It then loads the saved options and sets which fields are enabled. Any selection can cancel
    ''' the form through recalculate, so DialogResult is checked after each one.
    ''' </summary>
    Private Sub DodForm_Load(ByVal sender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Dim OpenBooks As String, fileStart As Integer

        Dim i As Integer
        Dim debugfile As evefile = New evefile
        GlobalReportOpts = New GlobalReportOptions

        'CBO file list == local open files to start.
        cboDestFile.Items.Add("[New workbook]")
        ' This entry and the one above must stay at indexes 1 and 0, because
        ' cboDestFile_SelectedIndexChanged and recalculate rely on those positions.
        cboDestFile.Items.Add("[Publish to Sharepoint]")
        For Each item As Excel.Workbook In ExcelApp.Workbooks
            cboDestFile.Items.Add(item.Name)
        Next
        'display names of open projects
        OpenBooks = debugfile.getEVEBooks()
        ' getEVEBooks returns names separated by colons. For "A.xlsx:B.xlsx" the first colon is at
        ' 7, so "A.xlsx" is added and "B.xlsx" is left. No colon remains, so the loop ends and the
        ' line after it adds "B.xlsx"; an empty string adds nothing.
        fileStart = InStr(1, OpenBooks, ":")
        Do While fileStart > 0
            CBOFiles.Items.Add(Strings.Left(OpenBooks, fileStart - 1))
            OpenBooks = Strings.Right(OpenBooks, Len(OpenBooks) - fileStart)
            fileStart = InStr(1, OpenBooks, ":")
        Loop
        If Len(OpenBooks) > 0 Then CBOFiles.Items.Add(OpenBooks)

        If CBOFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
        i = 0
        ' Selecting an entry runs CboFiles_SelectedIndexChanged, which may remove entries, so
        ' Count is read again on each pass.
        Do While i < CBOFiles.Items.Count
            If ExcelApp.ActiveWorkbook.Name = CBOFiles.Items(i).ToString Then
                CBOFiles.SelectedIndex = i
                If DialogResult = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            End If
            i += 1
        Loop

        If CBOFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        ' If the active workbook is not an open project, the first project is selected. That
        ' selection also triggers a load, which may cancel the form as in the loop above.
        If CBOFiles.SelectedIndex = -1 Then CBOFiles.SelectedIndex = 0
        If DialogResult = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' Runs after a project has loaded into tmpCalc, which LoadOptions needs for its default
        ' dates.
        LoadOptions()
        updateOptions()
        'if aborted -- unload themselves
        If CBOFiles.Items.Count = 0 Then DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Index 0 means a new workbook, index 1 publishing to SharePoint, and any other index an open
    ''' workbook by name. In every branch, destBookName and SharepointURL are never both left
    ''' non-empty.
    ''' </summary>
    Private Sub cboDestFile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDestFile.SelectedIndexChanged
        If cboDestFile.SelectedIndex = 0 Then
            'make new book
            destBookName = ""
        Else
            destBookName = cboDestFile.SelectedItem.ToString()
        End If

        If cboDestFile.SelectedIndex = 1 Then
            Dim d As New frmSharepointURL
            d.ShowDialog()
            ' On Cancel the combo goes back to index 0, which runs this handler again and sets
            ' destBookName to empty for a new workbook.
            If d.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                'revert
                cboDestFile.SelectedIndex = 0
                Me.SharepointURL = ""
            Else
                Me.destBookName = ""
                Me.SharepointURL = d.URL()
            End If
        Else
            Me.SharepointURL = ""
        End If
    End Sub


    '--- group option functions ---

    Private Function DoD1Option() As Boolean
        Return DOD1Enable.Checked
    End Function
    Private Function DoD2Option() As Boolean
        Return DOD2Enable.Checked
    End Function
    ''' <summary>
    ''' Each combined function is true when any report it covers is ticked. updateOptions uses them
    ''' for fields shared by several reports, such as DoD12Option for the estimate fields that only
    ''' DoD 1 and DoD 2 read.
    ''' </summary>
    Private Function DoD12Option() As Boolean
        Return DoD1Option() Or DoD2Option()
    End Function

    Private Function DoD3Option() As Boolean
        Return DOD3Enable.Checked
    End Function
    Private Function DoD123Option() As Boolean
        Return DoD12Option() Or DoD3Option()
    End Function

    Private Function DoD4Option() As Boolean
        Return DOD4Enable.Checked
    End Function
    Private Function DoD5Option() As Boolean
        Return DoD5Enable.Checked
    End Function
    Private Function DoD1234Option() As Boolean
        Return DoD123Option() Or DoD4Option()
    End Function
    Private Function DoD12345Option() As Boolean
        Return DoD1234Option() Or DoD5Option()
    End Function

    ''' <summary>
    ''' Enables each field only when at least one ticked report reads it, which also decides which
    ''' fields cmdOK_Click validates. Contractor details serve any report, budgeted costs and
    ''' unpriced work serve DoD 1 to 3, estimates and contract values serve DoD 1 and 2, dates serve
    ''' DoD 3, and thresholds serve DoD 5.
    ''' </summary>
    Private Sub updateOptions()
        'format names
        DOD1EV_E.Enabled = DoD1Option()
        DOD1EV_L.Enabled = DoD1Option()
        DOD1EVR_E.Enabled = DoD1Option()
        DOD1EVR_L.Enabled = DoD1Option()
        DOD2EV_E.Enabled = DoD2Option()
        DOD2EV_L.Enabled = DoD2Option()
        DOD2EVR_E.Enabled = DoD2Option()
        DOD2EVR_L.Enabled = DoD2Option()
        ' The sheet list stays disabled when the project has no DoD 3 history sheets, even with
        ' DoD 3 ticked.
        If DoD3SheetBox.Items.Count > 0 Then
            DoD3SheetBox.Enabled = DoD3Option()
        Else
            DoD3SheetBox.Enabled = False
        End If



        DoD3FuturePeriodGrouping.Enabled = DoD3Option()
        DoD4FuturePeriodGrouping.Enabled = DoD4Option()

        'enablingreport options
        Contractor.Enabled = DoD12345Option()
        ContractorLocation.Enabled = DoD12345Option()
        ContractNumber.Enabled = DoD12345Option()
        ProgramNumber.Enabled = DoD12345Option()
        Development.Enabled = DoD12345Option()
        Production.Enabled = DoD12345Option()

        'economic assumptions
        Overhead.Enabled = DoD123Option()
        CostOfMoney.Enabled = DoD123Option()
        GeneralAdmin.Enabled = DoD123Option()
        UndistributedBudget.Enabled = DoD123Option()
        ManagementReserve.Enabled = DoD123Option()
        EstOverhead.Enabled = DoD12Option()
        EstCostOfMoney.Enabled = DoD12Option()
        EstGeneralAdmin.Enabled = DoD12Option()
        EstUndistributedBudget.Enabled = DoD12Option()
        EstManagementReserve.Enabled = DoD12Option()
        UnpricedWork.Enabled = DoD123Option()
        BudgetQuantity.Enabled = DoD12Option()
        TargetProfitPercent.Enabled = DoD12Option()
        ' Follows the profit field, so the percent flag can change only while the value it governs
        ' is editable.
        TargetProfitUsePercent.Enabled = TargetProfitPercent.Enabled
        ShareRatio.Enabled = DoD12Option()
        ContractCeiling.Enabled = DoD12Option()
        EstContractCeiling.Enabled = DoD12Option()

        'other options
        LastDelivery.Enabled = DoD3Option()
        ContractEffectiveDate.Enabled = DoD3Option()

        SVLow.Enabled = DoD5Option()
        SVhigh.Enabled = DoD5Option()
        CVlow.Enabled = DoD5Option()
        CVhigh.Enabled = DoD5Option()
        ByCA.Enabled = DoD5Option()

    End Sub
    '--- individual field level ---
    Private Sub DOD1Enable_CheckedChanged(sender As Object, e As EventArgs) Handles DOD1Enable.CheckedChanged
        ' Each enable checkbox only refreshes which fields are enabled; nothing is saved until OK.
        updateOptions()
    End Sub

    Private Sub DOD2Enable_CheckedChanged(sender As Object, e As EventArgs) Handles DOD2Enable.CheckedChanged
        updateOptions()
    End Sub

    Private Sub DOD3Enable_CheckedChanged(sender As Object, e As EventArgs) Handles DOD3Enable.CheckedChanged
        updateOptions()
    End Sub

    Private Sub DOD4Enable_CheckedChanged(sender As Object, e As EventArgs) Handles DOD4Enable.CheckedChanged
        updateOptions()
    End Sub

    Private Sub DOD5Enable_CheckedChanged(sender As Object, e As EventArgs) Handles DoD5Enable.CheckedChanged
        updateOptions()
    End Sub
    '--- Target profit handling

    Private Sub TargetProfitUsePercent_CheckedChanged(sender As Object, e As EventArgs) Handles TargetProfitUsePercent.CheckedChanged
        ' The profit value is cleared whenever its meaning switches between a percentage and an
        ' amount; LoadOptions reads the stored value only after it has set this flag.
        If TargetProfitUsePercent.Checked Then
            ProfitLabel.Text = "Target Profit Percent"
        Else
            ProfitLabel.Text = "Target Profit"
        End If
        TargetProfitPercent.Text = "0"
    End Sub

    Private Sub ReportPeriod_Click(sender As Object, e As EventArgs) Handles ReportPeriod.Click
        ' Edits only the calculation type in options. Unlike CmdReportOptions_Click it does not
        ' call recalculate, so tmpCalc keeps the period it was loaded with until the next reload.
        Dim DoDReportPeriodSelector As New PeriodSelector
        DoDReportPeriodSelector.Calc = options.calculationtype
        If DoDReportPeriodSelector.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            options.calculationtype = DoDReportPeriodSelector.Calc
        End If
        DoDReportPeriodSelector.Dispose()

    End Sub
End Class
