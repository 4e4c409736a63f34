' Handles the report-selection dialog: on load it lists the open workbooks and output destinations
' and sets control defaults, and on OK it checks the selected graphs and reports and stores their
' options. The load handler creates a fresh GlobalReportOpts, and each save routine that
' cmdOK_Click runs writes its options into it. Only a completed OK writes the control state and a
' "Saved" value of 5 to the registry, and loadSavedControllSettings restores control state only
' when it finds that 5. setupCashPosition cuts the form down for the cash position variant through
' setLocks. setLocks, disableControls and setChkControl share disabledControlCollection, so one
' locking pass can be undone before the next.
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmCrossTab
    Inherits System.Windows.Forms.Form


#Region "Saving of options"
    Private Function saveFilteredDataReport() As Boolean
        ' Each call builds a new options object and replaces the one in GlobalReportOpts, so
        ' settings from an earlier OK are not merged in.
        Dim frdo As New FilteredDataReportOptions

        frdo.enabled = GetCheckboxValue(chkEnableFilteredDataReport)

        frdo.FinaliseOptions()

        GlobalReportOpts.FilteredDataReportOpts = frdo

        ' Always True; cmdOK_Click calls this only when the checkbox is ticked and ignores the
        ' result.
        Return True
    End Function
    Private Function saveAccruedActualsReport() As Boolean
        ' Mirrors saveFilteredDataReport: a new options object, finalised and then swapped into
        ' GlobalReportOpts.
        Dim aros As New AccruedActualsReportOptions

        aros.enabled = GetCheckboxValue(chkEnableAccruedActualsReport)

        aros.FinaliseOptions()

        GlobalReportOpts.AccruedActualsReportOpts = aros

        Return True
    End Function

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Try

            'Check the fields that can be selected for the graph and save that check
            If frmType = "Cash Position" Then
                ' Set before any validation, so a cash position run keeps this flag even if a
                ' later check aborts the OK.
                GlobalReportOpts.CashPosition = True
            End If

            'EstimatesGraphs
            If chkEnableEstimatesGraphs.Checked Then
                ' The sections below run in a fixed order, and the first save that fails leaves
                ' the dialog open. Options saved by earlier sections stay in GlobalReportOpts.
                If Not SaveProjectEstimatesGraphOptions() Then 'returns false on error
                    Exit Sub
                End If
            End If

            'Detail Report
            If chkEnablePerfReport.Checked Then
                If Not SaveDetailReportOptions() Then 'returns false on error
                    Exit Sub
                End If
            End If

            'Detail Report Summary
            If chkEnablePerfReportSummary.Checked Then
                If Not saveSummaryReportOptions() Then 'returns false on error
                    Exit Sub
                End If
            End If


            'Baseline Report
            If chkEnableCDR.Checked Then
                If Not SaveCDReportOptions() Then 'returns false on error
                    Exit Sub
                End If
            End If

            'PerfGraphs
            If chkEnableHistoricalGraphs.Checked Then
                If Not SaveHistoricalGraphOptions() Then 'returns false on error
                    Exit Sub
                End If
            End If

            'Float Analysis
            If ChkEnableFloatAnalysis.Checked Then
                If Not SaveFloatAnalysis() Then 'returns false on error
                    Exit Sub
                End If
            End If

            'Task Density
            If ChkEnableTaskDensity.Checked Then
                If Not SaveTaskDensity() Then 'returns false on error
                    Exit Sub
                End If
            End If

            'Finish Date Analysis
            If ChkEnableFinishDateAnalysis.Checked Then
                If Not SaveFinishAnalysis() Then 'returns false on error
                    Exit Sub
                End If
            End If


            'Accrued Actuals Report
            If GetCheckboxValue(chkEnableAccruedActualsReport) Then
                ' Unlike the sections above, these two saves always return True, so they cannot
                ' abort the OK.
                saveAccruedActualsReport()
            End If

            'Filtered Data Report
            If GetCheckboxValue(chkEnableFilteredDataReport) Then
                saveFilteredDataReport()
            End If


            Dim ok As Boolean 'tmp variable to hold result.


            'PerfGraphs
            If chkEnablePerfGraphs.Checked Then
                ' VB's Or evaluates both operands, so all three save routines run even after one
                ' returns True. The group passes if at least one succeeds: False, True, False
                ' gives ok = True. Switching to OrElse would skip the later saves.
                ok = SaveCumulativeSCurveOptions()
                ok = ok Or SaveHistogramOptions()
                ok = ok Or SaveCumulativeSCurvePercentOptions()

                If Not ok Then 'returns false on error
                    MsgBox("You have selected Performance Graphs, but have not selected any graph options")
                    Exit Sub
                End If

                ' Checked separately from the three graphs above: the combined S-curve/histogram
                ' routine can fail even when one of those graphs is selected.
                ok = SaveHybridHistogramOptions()
                If Not ok Then 'returns false on error
                    'or there is a problem with the graphs selected
                    MsgBox("You have selected combined S-curve/Histogram graphs, but have not selected the required graphs")
                    Exit Sub
                End If

            End If

            'PerfAndIndicies
            If ChkEnableVarAndInd.Checked Then
                ' Same rule as the performance graphs: all four routines run, and the section
                ' fails only if every one of them returns False.
                ok = SavePerformanceIndexOptions()
                ok = ok Or SaveVarianceGraphOptions()
                ok = ok Or SaveVariancePercentGraphOptions()
                ok = ok Or SaveBullsEyeGraphOptions()

                If Not ok Then 'returns false on error
                    MsgBox("You have selected Variance and Indicies Graphs, but have not selected any graph options")
                    Exit Sub
                End If
            End If


            'Combined histograms/CA Detail Report
            If chkEnableCHG.Checked Or chkEnableCHR.Checked Then
                If chkEnableCHG.Checked Then
                    ' Limits the combined histogram to 256 checked items, the plot limit named in
                    ' the message.
                    If CHGCAListbox.CheckedItems.Count > 256 Then
                        MsgBox("You have selected too may curves on the Combined Histogram Graph. You have selected " & CHGCAListbox.CheckedItems.Count & " items, but Excel can only plot 256.")
                        Exit Sub
                    End If
                End If
                ' Runs when either the combined graph or the combined report is enabled. Indexes 5
                ' and above of cboHistogramField are treated as profit metrics, so they are
                ' rejected unless the cost histogram is chosen. The load default of 3 passes.
                If Not chkCstCHGCost.Checked And cboHistogramField.SelectedIndex >= 5 Then
                    'work and quantity lists Profit Metrics, but the CHG won't have them if it is not running for cost.
                    MsgBox("You have selected profit metrics, but are not runining a cost combined histogram.")
                    Exit Sub
                End If
            End If
            'IRG


            If chkCA.Checked Then
                ' repType is 1 when chkCA is ticked and 0 otherwise.
                repType = 1
            Else
                repType = 0
            End If

            If chkEnableIRG.Checked And Not hasIRGCAes() Then
                MsgBox("You have selected The Integrated report but have not selected any CAs.")
                Exit Sub
            End If

            ' Runs only after all the per-section checks above, so those messages take priority.
            ' Every output's enable checkbox must be listed here, or a form where only that output
            ' is selected would be rejected.
            If chkEnableCDR.Checked = False And chkEnableEstimatesGraphs.Checked = False And chkEnablePerfGraphs.Checked = False And chkEnablePerfReport.Checked = False And chkEnablePerfReportSummary.Checked = False And chkEnableProductivityGraph.Checked = False And chkEnableProductivityReport.Checked = False And chkEnableTDG.Checked = False And chkEnableTDR.Checked = False And ChkEnableVarAndInd.Checked = False And chkEnableAccruedActualsReport.Checked = False And chkEnableHistoricalGraphs.Checked = False And ChkEnableHistoricalReport.Checked = False And chkEnableIRG.Checked = False And chkEnableFilteredDataReport.Checked = False And chkEnableCHR.Checked = False And chkEnableCHG.Checked = False And chkEnableScheduleVarianceRep1.Checked = False And chkEnableScheduleVarianceRep2.Checked = False And chkEnableIntegratedSV.Checked = False And ChkEnableFloatAnalysis.Checked = False And ChkEnableFinishDateAnalysis.Checked = False And ChkEnableTaskDensity.Checked = False Then
                preForm()
                MsgBox("You have not selected a graph or report.")
                postForm()

                Exit Sub
            End If
            ' The registry branch name depends on frmType, so the cash position form and the
            ' cross-tab form each keep their own saved control state.
            If frmType = "Cash Position" Then
                SaveControls("FRMCashPosition", Me.Controls, True, True, True)
            Else
                SaveControls("FRMCrossTab", Me.Controls, True, True, True)
            End If

            GetFile().saveReportPeriod(Options.calculationtype.readSettingsString())

            tmpCalc = Nothing

            ' Setting DialogResult on a modal form closes it and returns OK to the caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            ' Written only after SaveControls succeeds. loadSavedControllSettings treats the value
            ' 5 as proof that a complete set of control values exists under this branch.
            SaveSetting("EVEngine", IIf(frmType = "Cash Position", "FRMCashPosition", "FRMCrossTab"), "Saved", CStr(5))


            GC.Collect()

        Catch ex As Exception
            ' Any exception during validation or saving cancels the dialog rather than leaving it
            ' half-applied with an OK result.
            DisplayException(ex, "while loading the data")
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Return
        End Try

    End Sub
    Public Sub loadSavedControllSettings(ByVal RegistryBranch As String)
        Dim saved As Integer

        ' A missing value falls back to "0", so a first run skips LoadControls and keeps the
        ' designer defaults.
        saved = CInt(GetSetting("EVEngine", RegistryBranch, "Saved", "0"))

        If saved = 5 Then
            LoadControls(RegistryBranch, Me.Controls, True, True, True)
        End If

        ' After restoring, every output's enable checkbox is cleared, so no graph or report starts
        ' selected even if it was saved as ticked. The rest of the restored option settings are
        ' kept.
        chkEnablePerfReport.Checked = False
        chkEnableCDR.Checked = False
        chkEnableEstimatesGraphs.Checked = False
        chkEnablePerfGraphs.Checked = False
        chkEnableProductivityReport.Checked = False
        chkEnableProductivityGraph.Checked = False
        chkEnablePerfReportSummary.Checked = False
        chkEnableTDG.Checked = False
        chkEnableTDR.Checked = False
        ChkEnableVarAndInd.Checked = False
        chkEnableAccruedActualsReport.Checked = False
        chkEnableFilteredDataReport.Checked = False
        chkEnableHistoricalGraphs.Checked = False
        ChkEnableHistoricalReport.Checked = False
        chkEnableIRG.Checked = False
        chkEnableIntegratedSV.Checked = False
        chkEnableCHG.Checked = False
        chkEnableCHR.Checked = False
        chkEnableScheduleVarianceRep1.Checked = False
        chkEnableScheduleVarianceRep2.Checked = False
        ChkEnableFloatAnalysis.Checked = False
        ChkEnableTaskDensity.Checked = False
        ChkEnableFinishDateAnalysis.Checked = False
    End Sub
    Public Sub setupCashPosition()

        ' Clears the enable boxes for every output except the integrated report and SV graph,
        ' schedule variance, float, task density and finish date outputs. The four index
        ' checkboxes are cleared too, because they are disabled further down.
        chkEnablePerfReport.Checked = False
        chkEnableCDR.Checked = False
        chkEnableEstimatesGraphs.Checked = False
        chkEnablePerfGraphs.Checked = False
        chkEnableProductivityReport.Checked = False
        chkEnableProductivityGraph.Checked = False
        chkEnablePerfReportSummary.Checked = False
        chkEnableTDG.Checked = False
        chkEnableTDR.Checked = False
        ChkEnableVarAndInd.Checked = False
        chkEnableAccruedActualsReport.Checked = False
        chkEnableFilteredDataReport.Checked = False
        chkEnableHistoricalGraphs.Checked = False
        ChkEnableHistoricalReport.Checked = False
        chkEnableCHG.Checked = False
        chkEnableCHR.Checked = False
        chkCstEVMIndicesEarly.Checked = False
        chkCstEVMIndicesLate.Checked = False
        chkSPProfitIndicesEarly.Checked = False
        chkSPProfitIndicesLate.Checked = False

        ' Each tab is shrunk to zero size and then removed through multipage1accessor, looked up
        ' by its title text. The titles must match the tab captions exactly.
        GetSharedMultipageAccessor()

        With Multipage1.TabPages(multipage1accessor.indexOf("Combined Histogram"))
            .Size = New System.Drawing.Size(0, 0)
        End With
        multipage1accessor.removePage("Combined Histogram")

        With Multipage1.TabPages(multipage1accessor.indexOf("Integrated Report And Graph"))
            .Size = New System.Drawing.Size(0, 0)
        End With
        multipage1accessor.removePage("Integrated Report And Graph")

        With Multipage1.TabPages(multipage1accessor.indexOf("Project Estimates Graphs"))
            .Size = New System.Drawing.Size(0, 0)
        End With
        multipage1accessor.removePage("Project Estimates Graphs")

        With Multipage1.TabPages(multipage1accessor.indexOf("Performance Report - Summary"))
            .Size = New System.Drawing.Size(0, 0)
        End With
        multipage1accessor.removePage("Performance Report - Summary")

        With Multipage1.TabPages(multipage1accessor.indexOf("Schedule Analysis"))
            .Size = New System.Drawing.Size(0, 0)
        End With
        multipage1accessor.removePage("Schedule Analysis")

        ' Only this page is checked for presence before removal. The other lookups assume their
        ' page is still listed in multipage1accessor.
        If multipage1accessor.indexOf("Productivity Reports And Graphs") <> -1 Then
            With Multipage1.TabPages(multipage1accessor.indexOf("Productivity Reports And Graphs"))
                .Size = New System.Drawing.Size(0, 0)
            End With
            multipage1accessor.removePage("Productivity Reports And Graphs")
        End If
        With Multipage1.TabPages(multipage1accessor.indexOf("Time Displacement Analyzer"))
            .Size = New System.Drawing.Size(0, 0)
        End With
        multipage1accessor.removePage("Time Displacement Analyzer")

        With Multipage1.TabPages(multipage1accessor.indexOf("Miscellaneous Reports"))
            .Size = New System.Drawing.Size(0, 0)
        End With
        multipage1accessor.removePage("Miscellaneous Reports")

        With Multipage1.TabPages(multipage1accessor.indexOf("Integrated SV Graph"))
            .Size = New System.Drawing.Size(0, 0)
        End With
        multipage1accessor.removePage("Integrated SV Graph")

        With Multipage1.TabPages(multipage1accessor.indexOf("Historical Data"))
            .Size = New System.Drawing.Size(0, 0)
        End With
        multipage1accessor.removePage("Historical Data")

        ' Cost and SP are on, work and quantity are off, visible is False. As a result, Wrk- and
        ' Qty-named controls are disabled, unticked and hidden. The CAW, CAQ, QAW and WAQ
        ' checkboxes are disabled. Cst- and SP-named controls are left as they are.
        setLocks(True, False, False, True, False)

        ' setLocks leaves Cst-named controls enabled when cost is present, so these four cost
        ' index boxes have to be disabled here explicitly. The SP ones are untouched by setLocks
        ' for the same reason.
        chkCstEVMIndicesEarly.Enabled = False
        chkCstEVMIndicesLate.Enabled = False
        chkSPProfitIndicesEarly.Enabled = False
        chkSPProfitIndicesLate.Enabled = False

        Frame20.Visible = False
        ' Frame21 stays visible, but every control directly inside it is disabled.
        For Each c As Control In Frame21.Controls
            c.Enabled = False
        Next
        Frame6.Visible = False
        Frame7.Visible = False
        Frame26.Visible = False
        Frame27.Visible = False
        Frame30.Visible = False
        Frame31.Visible = False
        Frame34.Visible = False
        Frame35.Visible = False
        Frame46.Visible = False
        Frame47.Visible = False
        Frame50.Visible = False
        Frame51.Visible = False
        Frame18.Visible = False
        Frame19.Visible = False
        Frame10.Visible = False
        Frame11.Visible = False
        GroupBox22.Visible = False
        GroupBox23.Visible = False
        GroupBox24.Visible = False
        GroupBox25.Visible = False


    End Sub

    Public Function hasIRGCAes() As Boolean
        ' True as soon as at least one item is checked. cmdOK_Click uses this to refuse an
        ' integrated report with no CAs.
        hasIRGCAes = False
        If IRGCAListbox.CheckedItems.Count > 0 Then
            hasIRGCAes = True
        End If
    End Function

    Public Function hasCHGCAes() As Boolean
        ' Same test against the combined histogram list.
        hasCHGCAes = False
        If CHGCAListbox.CheckedItems.Count > 0 Then
            hasCHGCAes = True
        End If
    End Function

    Public Function hasSVIRGCAes() As Boolean
        ' Same test against the integrated SV list.
        hasSVIRGCAes = False
        If SVIRGCAListbox.CheckedItems.Count > 0 Then
            hasSVIRGCAes = True
        End If
    End Function


    Private Sub setChkControl(ByRef ctrl As Windows.Forms.Control, ByRef value As Boolean, Optional ByRef visible As Object = True)
        'sets a control to be enabled/disabled and visible.
        If Not value Then 'disabled
            ' Only the disabling path records the control. A call with value True does not touch
            ' Enabled, so a control disabled earlier is re-enabled only through
            ' disabledControlCollection in setLocks or by the average checkbox handlers.
            ctrl.Enabled = value
            If disabledControlCollection Is Nothing Then
                disabledControlCollection = New VB.Collection
            End If
            ' The collection is created on first use and collects every control disabled since the
            ' last setLocks. setLocks consumes it and then clears it.
            disabledControlCollection.Add(ctrl)
        End If

        ' Visibility is applied whether value is True or False. The default True means a caller
        ' that gives no visible argument always shows the control.
        ctrl.Visible = visible
        If value = False Then
            ' A disabled checkbox is also unticked, so a locked-out option cannot remain selected
            ' and be saved by cmdOK_Click.
            If TypeOf ctrl Is CheckBox Then
                DirectCast(ctrl, CheckBox).Checked = False
            End If
        End If

    End Sub


    Public Sub setLocks(ByVal hasCost As Boolean, ByVal hasWork As Boolean, ByVal hasQuantity As Boolean, _
                        ByVal hasSP As Boolean, ByVal visible As Boolean)

        ' Before a new locking pass, the controls disabled by the previous pass go to
        ' loadPreviouslyDisabledControls and the collection is dropped. Calling setLocks
        ' repeatedly with different measures therefore does not pile up disabled controls.
        If Not disabledControlCollection Is Nothing AndAlso disabledControlCollection.Count > 0 Then 'then perivous drawing was done, so undo it.
            loadPreviouslyDisabledControls(disabledControlCollection)
            disabledControlCollection = Nothing
        End If

        ' Walks the whole form, starting from the top-level control collection.
        disableControls(hasCost, hasWork, hasQuantity, hasSP, visible, Me.Controls)

    End Sub

    Private Sub disableControls(ByVal hasCost As Boolean, ByVal hasWork As Boolean, ByVal hasQuantity As Boolean, _
                                ByVal hasSP As Boolean, ByVal visible As Boolean, ByVal ctrlCollection As Control.ControlCollection)
        For Each c As Control In ctrlCollection
            ' Classifies each control by the three characters after a three-letter prefix,
            ' ignoring case. For example, "chkCstFoo" yields "CST" and "cboWrkPgHtAvgType1" yields
            ' "WRK". The CST, WRK and QTY tests come before the two-character SP test, so their
            ' names never reach it.
            If UCase(Mid(c.Name, 4, 3)) = "CST" Then
                ' The split-average controls also depend on their own average checkbox. They stay
                ' visible when disabled.
                If c.Name = "chkCstPgHtSplitAvg1" Or c.Name = "cboCstPgHtAvgType1" Then
                    ' The split-average box and its type list are enabled only if their average
                    ' box is ticked and cost is present. They take the default visible argument,
                    ' so they stay visible even when locked.
                    setChkControl(c, chkCstPgHtAvg1.Checked And hasCost)
                ElseIf c.Name = "chkCstPgHtSplitAvg2" Or c.Name = "cboCstPgHtAvgType2" Then
                    setChkControl(c, chkCstPgHtAvg2.Checked And hasCost)
                Else
                    ' A control is hidden only when cost is absent and visible is False. With cost
                    ' present it is passed value True, which leaves Enabled unchanged and shows
                    ' it.
                    setChkControl(c, hasCost, IIf(hasCost = False And visible = False, False, True))
                End If
            ElseIf UCase(Mid(c.Name, 4, 3)) = "WRK" Then
                If c.Name = "chkWrkPgHtSplitAvg1" Or c.Name = "cboWrkPgHtAvgType1" Then
                    ' Same rule as the cost split-average controls, driven by the work average
                    ' boxes and hasWork.
                    setChkControl(c, chkWrkPgHtAvg1.Checked And hasWork)
                ElseIf c.Name = "chkWrkPgHtSplitAvg2" Or c.Name = "cboWrkPgHtAvgType2" Then
                    setChkControl(c, chkWrkPgHtAvg2.Checked And hasWork)
                Else
                    ' Same visibility rule as the cost branch, keyed on hasWork.
                    setChkControl(c, hasWork, IIf(hasWork = False And visible = False, False, True))
                End If
            ElseIf UCase(Mid(c.Name, 4, 3)) = "QTY" Then
                If c.Name = "chkQtyPgHtSplitAvg1" Or c.Name = "cboQtyPgHtAvgType1" Then
                    setChkControl(c, chkQtyPgHtAvg1.Checked And hasQuantity)
                ElseIf c.Name = "chkQtyPgHtSplitAvg2" Or c.Name = "cboQtyPgHtAvgType2" Then
                    setChkControl(c, chkQtyPgHtAvg2.Checked And hasQuantity)
                Else
                    ' Same visibility rule as the cost branch, keyed on hasQuantity.
                    setChkControl(c, hasQuantity, IIf(hasQuantity = False And visible = False, False, True))
                End If
            ElseIf UCase(Mid(c.Name, 4, 2)) = "SP" Then
                ' SP-named controls depend on hasCost, not on hasSP. With cost present they are
                ' not touched at all.
                If Not hasCost Then
                    setChkControl(c, False)
                End If
            ElseIf UCase(Strings.Left(c.Name, 6)) = "CHKCAW" Then
                ' Checkboxes starting with CHKCAW need both cost and work, so either one missing
                ' disables them.
                If Not hasCost Or Not hasWork Then
                    setChkControl(c, False)
                End If
            ElseIf UCase(Strings.Left(c.Name, 6)) = "CHKCAQ" Then
                ' Checkboxes starting with CHKCAQ need both cost and quantity.
                If Not hasCost Or Not hasQuantity Then
                    setChkControl(c, False)
                End If
            ElseIf UCase(Strings.Left(c.Name, 6)) = "CHKQAW" Or UCase(Strings.Left(c.Name, 6)) = "CHKWAQ" Then
                ' Checkboxes starting with CHKQAW or CHKWAQ need both quantity and work.
                If Not hasQuantity Or Not hasWork Then
                    setChkControl(c, False)
                End If
            End If

            ' Recurses into containers such as frames, group boxes and tab pages, so nested
            ' controls get the same classification.
            If c.HasChildren Then
                disableControls(hasCost, hasWork, hasQuantity, hasSP, visible, c.Controls)
            End If
        Next

    End Sub

    Public Sub saveControlNames(ByVal ctrlCollection As Control.ControlCollection)
        ' Adds every control's name and the control itself to controlsToName, depth-first through
        ' containers, so nested controls are included.
        For Each c As Control In ctrlCollection
            controlsToName.Add(c.Name, c)
            If c.HasChildren Then
                saveControlNames(c.Controls)

            End If

        Next c

    End Sub


#End Region


#Region "Form Load"

    Private Sub frmCrossTab_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim book As New evefile
        Dim books As String
        Dim j As Integer
        Dim wb As Object
        Dim i As Integer

        ' A fresh options object on each load. cmdOK_Click fills it, and earlier runs do not carry
        ' over.
        GlobalReportOpts = New GlobalReportOptions
        saveControlNames(Me.Controls)

        GetSharedMultipageAccessor()

        ' Each entry pairs a tab title and its page with one or two enable checkboxes and an
        ' OutputValidWhenEnum value.
        tabPagesInfo = New TabPageInfoCollection(multipage1accessor)

        tabPagesInfo.tabPageInfos.Add(New TabPageInfo("Integrated Report And Graph", ("Integrated Report"), Me.IntegratedReport, chkEnableIRG, OutputValidWhenEnum.ValidWhenNoFilters))
        tabPagesInfo.tabPageInfos.Add(New TabPageInfo("Combined Histogram", ("Combined Histogram"), Me.CombinedHistogram, chkEnableCHG, chkEnableCHR, OutputValidWhenEnum.ValidWhenNoFilters))
        tabPagesInfo.tabPageInfos.Add(New TabPageInfo("Time Displacement Analyzer", ("Time Displacement Analyzer"), Me.TimeDisplacementAnalyzer, chkEnableTDG, chkEnableTDR, OutputValidWhenEnum.ValidWhenNoFilters))
        tabPagesInfo.tabPageInfos.Add(New TabPageInfo("Productivity Reports And Graphs", ("Productivity Reports And Graphs"), Me.ProductivityReportsAndGraphs, chkEnableProductivityGraph, chkEnableProductivityReport, OutputValidWhenEnum.ValidWhenFilterEqualsCA))
        tabPagesInfo.tabPageInfos.Add(New TabPageInfo("Integrated SV Graph", ("Integrated SV Graph"), Me.IntegratedSV, chkEnableIntegratedSV, OutputValidWhenEnum.ValidWhenNoFilters))

        RemovePage(Me.CombinedHistogram)
        RemovePage(Me.ProjectEstimates)
        RemovePage(Me.IntegratedReport)
        RemovePage(Me.IntegratedSV)
        RemovePage(Me.ScheduleVariance)
        RemovePage(Me.TimeDisplacementAnalyzer)
        RemovePage(Me.ProductivityReportsAndGraphs)
        RemovePage(Me.HistoricalData)
        RemovePage(Me.MiscellaneousReports)

        ' getEVEBooks returns the file names as one colon-separated string. It is split into
        ' CboFiles further down.
        books = book.getEVEBooks
        System.Windows.Forms.Application.DoEvents()

        ' The 26 CA combo boxes are added in numeric order, so each one's position in
        ' CAControlColl follows its number.
        CAControlColl.Add(Me.cboCA1)
        CAControlColl.Add(Me.cboCA2)
        CAControlColl.Add(Me.cboCA3)
        CAControlColl.Add(Me.cboCA4)
        CAControlColl.Add(Me.cboCA5)
        CAControlColl.Add(Me.cboCA6)
        CAControlColl.Add(Me.cboCA7)
        CAControlColl.Add(Me.cboCA8)
        CAControlColl.Add(Me.cboCA9)
        CAControlColl.Add(Me.cboCA10)
        CAControlColl.Add(Me.cboCA11)
        CAControlColl.Add(Me.cboCA12)
        CAControlColl.Add(Me.cboCA13)
        CAControlColl.Add(Me.cboCA14)
        CAControlColl.Add(Me.cboCA15)
        CAControlColl.Add(Me.cboCA16)
        CAControlColl.Add(Me.cboCA17)
        CAControlColl.Add(Me.cboCA18)
        CAControlColl.Add(Me.cboCA19)
        CAControlColl.Add(Me.cboCA20)
        CAControlColl.Add(Me.cboCA21)
        CAControlColl.Add(Me.cboCA22)
        CAControlColl.Add(Me.cboCA23)
        CAControlColl.Add(Me.cboCA24)
        CAControlColl.Add(Me.cboCA25)
        CAControlColl.Add(Me.cboCA26)

        ' Nothing is passed for both sender and arguments, so the handler must not read them.
        chkTDGUseQty_CheckedChanged(Nothing, Nothing) 'call routine to set it right.

        System.Windows.Forms.Application.DoEvents()

        ' The two fixed entries must stay at indexes 0 and 1, because
        ' cboDestFile_SelectedIndexChanged treats those indexes as new workbook and SharePoint.
        ' The open workbooks follow from index 2.
        cboDestFile.Items.Add("[New workbook]")
        cboDestFile.Items.Add("[Publish to Sharepoint]")
        For Each wb In ExcelApp.Workbooks
            cboDestFile.Items.Add(wb.name)
        Next
        ' Selecting index 0 runs cboDestFile_SelectedIndexChanged, which clears destBookName and
        ' SharepointURL.
        cboDestFile.SelectedIndex = 0

        initializing = True 'suppress warning messages.

        ' Splits on each colon. For "A.xlsx:B.xlsx", i is 7, so "A.xlsx" is added and books
        ' becomes "B.xlsx". No colon is left, so the remainder is added after the loop. A trailing
        ' colon leaves an empty remainder, which is skipped.
        i = InStr(1, books, ":")
        Do While i > 0
            CboFiles.Items.Add(Strings.Left(books, i - 1))
            books = Strings.Right(books, Len(books) - i)
            i = InStr(1, books, ":")
        Loop
        If Len(books) > 0 Then CboFiles.Items.Add(books)


        '' The next block of code is added to handle the scenario where there are no files.
        If CboFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        For j = 0 To CboFiles.Items.Count - 1
            ' Preselects the active workbook if it is in the list. Changing SelectedIndex can run
            ' the list's change handler, and if that leaves DialogResult set to Cancel, loading
            ' stops here.
            If ExcelApp.ActiveWorkbook.Name = CboFiles.Items(j).ToString Then
                CboFiles.SelectedIndex = j
                If DialogResult = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        Next
        'setup the user data
        If CboFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        ' Falls back to the first file when the active workbook is not one of the listed files.
        If CboFiles.SelectedIndex = -1 Then
            CboFiles.SelectedIndex = 0
        End If

        ' Index 3 is below the threshold of 5 that cmdOK_Click treats as profit metrics, so the
        ' default passes that check.
        cboHistogramField.SelectedIndex = 3
        cboCstPgHtAvgType1.SelectedIndex = 0
        cboWrkPgHtAvgType1.SelectedIndex = 0 'ordinary
        cboQtyPgHtAvgType1.SelectedIndex = 0 'ordinary

        cboCstPgHtAvgType2.SelectedIndex = 2 'SPI
        cboWrkPgHtAvgType2.SelectedIndex = 2 'SPI
        cboQtyPgHtAvgType2.SelectedIndex = 2 'SPI


        Me.Multipage1.SelectedTab = PerformanceGraphs

        initializing = False


    End Sub

#End Region

#Region "Destination file select"


    Private Sub cboDestFile_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDestFile.SelectedIndexChanged

        ' Index 0 means a new workbook, which is signalled by an empty destBookName. Any other
        ' index first takes the item's text.
        If cboDestFile.SelectedIndex = 0 Then
            destBookName = ""
        Else
            destBookName = cboDestFile.SelectedItem
        End If


        ' Picking the SharePoint entry opens the URL prompt. If the prompt is cancelled, setting
        ' index 0 re-enters this handler, which clears destBookName and SharepointURL. If a URL is
        ' given, destBookName is cleared and only SharepointURL is set.
        If cboDestFile.SelectedIndex = 1 Then
            Dim form As New frmSharepointURL()
            form.ShowDialog()

            If form.DialogResult = Windows.Forms.DialogResult.Cancel Then
                cboDestFile.SelectedIndex = 0
                SharepointURL = ""
            Else
                destBookName = ""
                SharepointURL = form.URL()
            End If
        Else
            ' Choosing a workbook or a new workbook always discards any earlier SharePoint URL.
            SharepointURL = ""
        End If


    End Sub


#End Region



    Private Sub cmdIRGAddAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIRGAddAll.Click
        ' The Add All, Remove All and Sort buttons below each hand straight to the list control's
        ' own SelectAll, DeselectAll or sortme method.
        IRGCAListbox.SelectAll()
    End Sub

    Private Sub cmdCHGAddAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCHGAddAll.Click

        CHGCAListbox.SelectAll()

    End Sub

    Private Sub cmdSVIRGAddAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSVIRGAddAll.Click

        SVIRGCAListbox.SelectAll()

    End Sub

    Private Sub FloatSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FloatSelectAll.Click

        FloatAnalysisBox.SelectAll()

    End Sub

    Private Sub FinishDateSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FinishDateSelectAll.Click

        FinishDateBox.SelectAll()

    End Sub

    Private Sub cmdCHGRemoveAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCHGRemoveAll.Click

        CHGCAListbox.DeselectAll()

    End Sub

    Private Sub cmdIRGRemoveAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIRGRemoveAll.Click
        IRGCAListbox.DeselectAll()
    End Sub

    Private Sub cmdSVIRGRemoveAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSVIRGRemoveAll.Click
        SVIRGCAListbox.DeselectAll()
    End Sub

    Private Sub FloatDeSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FloatDeSelectAll.Click

        FloatAnalysisBox.DeselectAll()

    End Sub

    Private Sub FinishDateDeselectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FinishDateDeselectAll.Click

        FinishDateBox.DeselectAll()

    End Sub

    Private Sub cmdIRGSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIRGSort.Click
        IRGCAListbox.sortme()
    End Sub

    Private Sub cmdCHGSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCHGSort.Click
        CHGCAListbox.sortme()
    End Sub

    Private Sub cmdSVIRGSortCAes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSVIRGSortCAes.Click
        SVIRGCAListbox.sortme()
    End Sub

    Private Sub FloatSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FloatSort.Click
        FloatAnalysisBox.sortme()
    End Sub

    Private Sub FinishDateSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FinishDateSort.Click
        FinishDateBox.sortme()
    End Sub

    ''' <summary>
    ''' Each average box enables its split-average box and average-type list. A cleared box also
    ''' clears its split average.
    ''' </summary>
    Private Sub chkCstPgHtAvg1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCstPgHtAvg1.CheckedChanged
        ' These handlers are what re-enable the split controls. disableControls uses the same
        ' average box when locking them, and setChkControl never re-enables a control by itself.
        chkCstPgHtSplitAvg1.Enabled = chkCstPgHtAvg1.Checked
        cboCstPgHtAvgType1.Enabled = chkCstPgHtAvg1.Checked
        If Not chkCstPgHtAvg1.Checked Then chkCstPgHtSplitAvg1.Checked = False
    End Sub

    Private Sub chkCstPgHtAvg2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCstPgHtAvg2.CheckedChanged
        ' Same pattern for the second cost average; its type list defaults to index 2 at load.
        chkCstPgHtSplitAvg2.Enabled = chkCstPgHtAvg2.Checked
        cboCstPgHtAvgType2.Enabled = chkCstPgHtAvg2.Checked
        If Not chkCstPgHtAvg2.Checked Then chkCstPgHtSplitAvg2.Checked = False
    End Sub

    Private Sub chkWrkPgHtAvg1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkWrkPgHtAvg1.CheckedChanged
        ' Work measure counterpart of the cost handler above.
        chkWrkPgHtSplitAvg1.Enabled = chkWrkPgHtAvg1.Checked
        cboWrkPgHtAvgType1.Enabled = chkWrkPgHtAvg1.Checked
        If Not chkWrkPgHtAvg1.Checked Then chkWrkPgHtSplitAvg1.Checked = False
    End Sub

    Private Sub chkWrkPgHtAvg2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkWrkPgHtAvg2.CheckedChanged
        chkWrkPgHtSplitAvg2.Enabled = chkWrkPgHtAvg2.Checked
        cboWrkPgHtAvgType2.Enabled = chkWrkPgHtAvg2.Checked
        If Not chkWrkPgHtAvg2.Checked Then chkWrkPgHtSplitAvg2.Checked = False
    End Sub

    Private Sub chkQtyPgHtAvg1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkQtyPgHtAvg1.CheckedChanged
        ' Quantity measure counterpart of the cost handler above.
        chkQtyPgHtSplitAvg1.Enabled = chkQtyPgHtAvg1.Checked
        cboQtyPgHtAvgType1.Enabled = chkQtyPgHtAvg1.Checked
        If Not chkQtyPgHtAvg1.Checked Then chkQtyPgHtSplitAvg1.Checked = False
    End Sub

    Private Sub chkQtyPgHtAvg2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkQtyPgHtAvg2.CheckedChanged
        chkQtyPgHtSplitAvg2.Enabled = chkQtyPgHtAvg2.Checked
        cboQtyPgHtAvgType2.Enabled = chkQtyPgHtAvg2.Checked
        If Not chkQtyPgHtAvg2.Checked Then chkQtyPgHtSplitAvg2.Checked = False
    End Sub


End Class
