' Drives the cross-tab report dialog's project selection and the gathering of its graph options.
' Choosing a workbook in CboFiles resets Options, reads the report period from that workbook and
' calls recalculate. recalculate loads a Calculation into tmpCalc, then refreshes the CA list
' boxes, combo boxes and value-type locks through UpdateCombos, and removes a project that fails
' to load from the list. Combo handlers keep description text boxes in step with cboCA selections
' and keep cboIRGCA selections distinct. Each Save function turns a group of check boxes into an
' options object, finalises it, and stores it in GlobalReportOpts only when at least one option
' exists; otherwise it returns False.
Imports System.Math
Imports Microsoft.Office.Interop
Imports System.Collections.ObjectModel


Partial Friend Class frmCrossTab
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every CA-driven list and the value-type locks from tmpCalc. recalculate calls it
    ''' after a successful load. It returns at once when no calculation is loaded, so the lists then
    ''' keep their previous contents.
    ''' </summary>
    Private Sub UpdateCombos()
        If tmpCalc Is Nothing Then Exit Sub
        CAColl = tmpCalc.GetCACollection
        ProgressBar1.Value = 0


        ' Each of the five list boxes fills its own entries from the same calculation, so all of
        ' them show the CA values of the file just loaded.
        CHGCAListbox.AddListEntries(tmpCalc)
        IRGCAListbox.AddListEntries(tmpCalc)
        SVIRGCAListbox.AddListEntries(tmpCalc)
        FloatAnalysisBox.AddListEntries(tmpCalc)
        FinishDateBox.AddListEntries(tmpCalc)
        ' The accrued-actuals report can be enabled only when the project holds actuals. The same
        ' line runs again at the end, after setLocks and fillCACodes, so HaveActuals has the last
        ' word on its Enabled state.
        chkEnableAccruedActualsReport.Enabled = tmpCalc.HaveActuals

        ' DoEvents lets the form repaint between the slow steps. It can also run queued handlers,
        ' such as clicks, before UpdateCombos has finished.
        System.Windows.Forms.Application.DoEvents()

        ' setLocks is told which value types the project has (cost, work, quantity, SP). It is
        ' called again further down, after the CA combos have been refilled.
        setLocks(tmpCalc.hasCost, tmpCalc.hasWork, tmpCalc.hasQty, tmpCalc.hasSP, True)

        System.Windows.Forms.Application.DoEvents()

        ' Fills the controls held in CAControlColl with the CA codes from the same calculation.
        fillCACodes(CAControlColl, tmpCalc, "None", False)

        ' The Cash Position form gets no extra entry. For every other form type, a "Project Total"
        ' item whose value is "~*~" is added at the end of each of cboCA1 to cboCA26.
        If frmtype <> "Cash Position" Then
            For i As Integer = 1 To 26
                CType(controlsToName("cboCA" & CInt(i)), System.Windows.Forms.ComboBox).Items.Add(New CAtwoItemList("Project Total", "~*~"))
            Next
        End If
        setLocks(tmpCalc.hasCost, tmpCalc.hasWork, tmpCalc.hasQty, tmpCalc.hasSP, True)
        chkEnableAccruedActualsReport.Enabled = tmpCalc.HaveActuals
    End Sub


    ''' <summary>
    ''' Wraps an open Excel workbook in a new evefile, looking it up in ExcelApp.Workbooks by the
    ''' selected CboFiles item. Each call builds a fresh object, so callers that call it twice get
    ''' two separate evefiles for the same workbook.
    ''' </summary>
    Public Function GetFile() As evefile
        Dim curBook As New evefile
        curBook.SetupBook(ExcelApp.Workbooks(CboFiles.SelectedItem))
        Return curBook

    End Function

    ''' <summary>
    ''' Loads tmpCalc from the selected file with a silenced clone of Options. A file with errors is
    ''' dropped from the list and the next one is selected; with no file left the dialog cancels.
    ''' </summary>
    Private Sub recalculate()
        ' The load works on a clone, so setting silenceRollups does not change the Options object
        ' that the report-options and period dialogs edit.
        Dim cloneOptions As CalculationOptions = Options.Clone
        Dim currentFileIndex As Integer

        cloneOptions.silenceRollups = True
        ' calculationtype is set from Options directly rather than left to whatever Clone copies
        ' of it.
        cloneOptions.calculationtype = Options.calculationtype
        tmpCalc = New Calculation
        ' Only HasErrors of the load result is checked. On failure tmpCalc goes back to Nothing,
        ' so UpdateCombos and the Save paths see no calculation.
        If tmpCalc.LoadData(GetFile(), cloneOptions, Nothing, True).HasErrors Then
            tmpCalc = Nothing
            preForm()
            ' A count of 1 means the failing file is the only one listed. It stays in the list and
            ' the dialog closes with Cancel.
            If CboFiles.Items.Count = 1 Then
                MsgBox("The project in """ & CboFiles.SelectedItem.ToString & """ has errors.  Run ""Validate Project Data"" to identify the problem." & vbCrLf & "There are no valid project files open")
                postForm()
                DialogResult = System.Windows.Forms.DialogResult.Cancel
            Else
                MsgBox("The project in """ & CboFiles.SelectedItem.ToString & """ has errors.  Run ""Validate Project Data"" to identify the problem." & vbCrLf & "Removing this project from the list of active projects")
                postForm()
                ' The index is read before RemoveAt, because removing the selected item can clear
                ' the selection.
                currentFileIndex = CboFiles.SelectedIndex
                CboFiles.Items.RemoveAt(currentFileIndex)
                ' Min(index, Count - 1) keeps the same position, or moves to the new last item
                ' when the removed file was last. For example, removing index 2 of three files
                ' leaves two, and Min(2, 1) selects index 1. That selection change runs
                ' CboFiles_SelectedIndexChanged, which loads the next file through recalculate, so
                ' a run of failing files is removed one after another.
                CboFiles.SelectedIndex = Math.Min(currentFileIndex, CboFiles.Items.Count - 1)
            End If
            ' Leaves before the filter and combo updates, which need a loaded tmpCalc.
            Exit Sub
        End If
        ' The tab pages are told the filter state before the combos are refilled.
        tabPagesInfo.actionFilterChange(Options.Filter.HasFilter, Options.Filter.CanDoOnlyByfield(CAfieldType.CA))
        UpdateCombos()
    End Sub

    Private Sub CboFiles_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboFiles.SelectedIndexChanged
        ' recalculate's RemoveAt can clear the selection before it selects the next file.
        If CboFiles.SelectedIndex = -1 Then Exit Sub
        System.Windows.Forms.Application.DoEvents()
        ' Every file change starts from fresh CalculationOptions, so report options chosen for the
        ' previous file are dropped.
        Options = New CalculationOptions
        ' The report period is read from the newly selected workbook and written into
        ' calculationtype before the load. GetFile builds a separate evefile here from the one
        ' recalculate loads.
        Options.calculationtype.writeSettignsString(GetFile.getReportPeriod)
        recalculate()
    End Sub

    ''' <summary>
    ''' The dialog receives the current tmpCalc and Options. On Cancel nothing changes. On OK its
    ''' options replace Options and the file is reloaded, so tmpCalc reflects them.
    ''' </summary>
    Private Sub CmdReportOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdReportOptions.Click
        Dim dlg As New ReportOptions(tmpCalc)
        dlg.Options = Options
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            dlg.Dispose()
            Exit Sub
        End If
        Options = dlg.Options
        dlg.Dispose()
        recalculate()
    End Sub

    ''' <summary>
    ''' Edits only Options.calculationtype and does not reload. tmpCalc keeps the data loaded with
    ''' the earlier period until recalculate runs again, after a file change or after accepting
    ''' report options.
    ''' </summary>
    Private Sub CmdPeriod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPeriod.Click
        Dim dlg As New PeriodSelector
        dlg.Calc = Options.calculationtype
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            dlg.Dispose()
            Exit Sub
        End If
        Options.calculationtype = dlg.Calc
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the Description of the CAtwoItemList selected in cboCA&lt;number&gt; into
    ''' txtCADescription&lt;number&gt;. The controls are found by name through controlsToName. On
    ''' the Cash Position form it does nothing.
    ''' </summary>
    Private Sub fillTDACADescription(ByRef rfrm As frmCrossTab, ByRef number As Integer)
        If frmtype <> "Cash Position" Then
            CType(rfrm.controlsToName("txtCADescription" & CInt(number)), System.Windows.Forms.TextBox).Text = CType(CType(rfrm.controlsToName("cboCA" & CInt(number)), System.Windows.Forms.ComboBox).SelectedItem, CAtwoItemList).Description
        End If
    End Sub

    ''' <summary>
    ''' Index 0 of cboDestFile maps to an empty destBookName. Any other selection uses the item's
    ''' text as the destination book name.
    ''' </summary>
    Private Sub cboDestFile_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDestFile.TextChanged
        If cboDestFile.SelectedIndex = 0 Then
            destBookName = ""
        Else
            destBookName = cboDestFile.SelectedItem.ToString
        End If


    End Sub

    ''' <summary>
    ''' Re-enables each control in the collection. Check boxes and radio buttons also get their
    ''' Checked state back from the "EVEngine"/"FRMCashPosition" settings, keyed by control name;
    ''' other control types are only enabled.
    ''' </summary>
    Private Sub loadPreviouslyDisabledControls(ByRef DisabledControls As Collection)
        For Each curControl As System.Windows.Forms.Control In DisabledControls
            curControl.Enabled = True
            If TypeOf curControl Is System.Windows.Forms.CheckBox Then
                ' The current Checked state is passed as the default, so a control with no stored
                ' setting keeps its state. The stored string, such as "True", is converted back to
                ' Boolean.
                CType(curControl, System.Windows.Forms.CheckBox).Checked = CType(GetSetting("EVEngine", "FRMCashPosition", curControl.Name, CStr(CType(curControl, System.Windows.Forms.CheckBox).Checked)), Boolean)
            ElseIf TypeOf curControl Is System.Windows.Forms.RadioButton Then
                CType(curControl, System.Windows.Forms.RadioButton).Checked = CType(GetSetting("EVEngine", "FRMCashPosition", curControl.Name, CStr(CType(curControl, System.Windows.Forms.RadioButton).Checked)), Boolean)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Returns True when the selected item of any of cboIRGCA1 to cboIRGCA60 has text equal to CA.
    ''' The scan stops at the first match and returns False when none match.
    ''' </summary>
    Public Function inIRGCA(ByRef CA As String) As Boolean
        inIRGCA = False
        For i As Integer = 1 To 60
            If CType(controlsToName("cboIRGCA" & CInt(i)), System.Windows.Forms.ComboBox).SelectedItem.ToString = CA Then
                inIRGCA = True
                Exit For
            End If
        Next i
    End Function

    ''' <summary>
    ''' Keeps the cboIRGCA combos free of duplicates. When combo CAControlNum holds the same Value
    ''' as another selected combo, it is reset to index 0.
    ''' </summary>
    Private Sub CAChange(ByRef CAControlNum As Integer)
        For i As Integer = 1 To 60
            ' The changed combo is not compared with itself.
            If Not i = CAControlNum Then
                ' Both selections must be present. When either is Nothing, the loop ends at the
                ' Else below.
                If (Not CType(controlsToName("cboIRGCA" & CInt(CAControlNum)), System.Windows.Forms.ComboBox).SelectedItem Is Nothing) And (Not CType(controlsToName("cboIRGCA" & CInt(i)), System.Windows.Forms.ComboBox).SelectedItem Is Nothing) Then
                    If CType(CType(controlsToName("cboIRGCA" & CInt(CAControlNum)), System.Windows.Forms.ComboBox).SelectedItem, CAtwoItemList).Value = CType(CType(controlsToName("cboIRGCA" & CInt(i)), System.Windows.Forms.ComboBox).SelectedItem, CAtwoItemList).Value Then
                        ' Only the combo just changed is reset, and the loop stops at the first
                        ' duplicate found.
                        CType(controlsToName("cboIRGCA" & CInt(CAControlNum)), System.Windows.Forms.ComboBox).SelectedIndex = 0
                        Exit For
                    End If
                Else
                    ' The scan ends at the first other combo with no selection. For example, with
                    ' CAControlNum = 3 and combo 4 empty, only combos 1 and 2 are compared and
                    ' combos 5 to 60 are never checked. If combo 3 itself has no selection, the
                    ' loop stops at i = 1.
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each cboCA1 to cboCA26 handler passes its own number, so the description box with the same
    ''' number is updated.
    ''' </summary>
    Private Sub cboCA1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA1.SelectedIndexChanged
        fillTDACADescription(Me, 1)
    End Sub

    Private Sub cboCA2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA2.SelectedIndexChanged
        fillTDACADescription(Me, 2)
    End Sub

    Private Sub cboCA3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA3.SelectedIndexChanged
        fillTDACADescription(Me, 3)
    End Sub

    Private Sub cboCA4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA4.SelectedIndexChanged
        fillTDACADescription(Me, 4)
    End Sub

    Private Sub cboCA5_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA5.SelectedIndexChanged
        fillTDACADescription(Me, 5)
    End Sub

    Private Sub cboCA6_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA6.SelectedIndexChanged
        fillTDACADescription(Me, 6)
    End Sub

    Private Sub cboCA7_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA7.SelectedIndexChanged
        fillTDACADescription(Me, 7)
    End Sub

    Private Sub cboCA8_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA8.SelectedIndexChanged
        fillTDACADescription(Me, 8)
    End Sub

    Private Sub cboCA9_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA9.SelectedIndexChanged
        fillTDACADescription(Me, 9)
    End Sub

    Private Sub cboCA10_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA10.SelectedIndexChanged
        fillTDACADescription(Me, 10)
    End Sub

    Private Sub cboCA11_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA11.SelectedIndexChanged
        fillTDACADescription(Me, 11)
    End Sub

    Private Sub cboCA12_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA12.SelectedIndexChanged
        fillTDACADescription(Me, 12)
    End Sub

    Private Sub cboCA13_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA13.SelectedIndexChanged
        fillTDACADescription(Me, 13)
    End Sub

    Private Sub cboCA14_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA14.SelectedIndexChanged
        fillTDACADescription(Me, 14)
    End Sub

    Private Sub cboCA15_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA15.SelectedIndexChanged
        fillTDACADescription(Me, 15)
    End Sub

    Private Sub cboCA16_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA16.SelectedIndexChanged
        fillTDACADescription(Me, 16)
    End Sub

    Private Sub cboCA17_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA17.SelectedIndexChanged
        fillTDACADescription(Me, 17)
    End Sub

    Private Sub cboCA18_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA18.SelectedIndexChanged
        fillTDACADescription(Me, 18)
    End Sub

    Private Sub cboCA19_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA19.SelectedIndexChanged
        fillTDACADescription(Me, 19)
    End Sub

    Private Sub cboCA20_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA20.SelectedIndexChanged
        fillTDACADescription(Me, 20)
    End Sub

    Private Sub cboCA21_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA21.SelectedIndexChanged
        fillTDACADescription(Me, 21)
    End Sub

    Private Sub cboCA22_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA22.SelectedIndexChanged
        fillTDACADescription(Me, 22)
    End Sub

    Private Sub cboCA23_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA23.SelectedIndexChanged
        fillTDACADescription(Me, 23)
    End Sub

    Private Sub cboCA24_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA24.SelectedIndexChanged
        fillTDACADescription(Me, 24)
    End Sub

    Private Sub cboCA25_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA25.SelectedIndexChanged
        fillTDACADescription(Me, 25)
    End Sub

    Private Sub cboCA26_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA26.SelectedIndexChanged
        fillTDACADescription(Me, 26)
    End Sub

    ''' <summary>
    ''' Fills cboCurveField1 to 26. The item order is the field number TimeDisplacementGraph.printvalues
    ''' reads from SelectedIndex: quantity values when checked, percentages otherwise.
    ''' </summary>
    Private Sub chkTDGUseQty_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTDGUseQty.CheckedChanged
        ' The quantity list has 5 fields and the percentage list 24. With quantities checked,
        ' index 3 is "AQ"; otherwise index 3 is "Cost EV% (EAC)".
        Dim fields() As String
        If chkTDGUseQty.Checked Then
            fields = New String() {"PV", "EV", "EV(L)", "AQ", "AQ(L)"}
        Else
            fields = New String() {"Cost PV%", "Cost EV% (BAC)", "Cost EV(L)% (BAC)", "Cost EV% (EAC)", "Cost EV(L)% (EAC)", "Cost AC% (BAC)", "Cost AC(L)% (BAC)", "PSP%", "ESP%", "ESP(L)%", _
                                   "Work PV%", "Work EV% (BAC)", "Work EV(L)% (BAC)", "Work EV% (EAC)", "Work EV(L)% (EAC)", "Work AW% (BAC)", "Work AW(L)% (BAC)", _
                                   "Qty PV%", "Qty EV% (BAC)", "Qty EV(L)% (BAC)", "Qty EV% (EAC)", "Qty EV(L)% (EAC)", "Qty AQ% (BAC)", "Qty AQ(L)% (BAC)"}
        End If
        For i As Integer = 1 To 26
            ' Found on the page, which Load takes off Multipage1; controlsToName is only filled at Load.
            With CType(TimeDisplacementAnalyzer.Controls.Find("cboCurveField" & CInt(i), True)(0), System.Windows.Forms.ComboBox)
                ' Clearing before AddRange keeps the list from growing on each toggle.
                .Items.Clear()
                .Items.AddRange(fields)
                ' Each combo is reset to its first field, because an index kept from the other
                ' list would name a different field.
                .SelectedIndex = 0
            End With
        Next
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it is shown modally, and the caller sees Cancel.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Gathers the historical-graph flags for cost, work and quantity. FinaliseOptions runs before
    ''' the OptionsExist check, and GlobalReportOpts is replaced only on success, so a False result
    ''' leaves the previous setting in place.
    ''' </summary>
    Private Function SaveHistoricalGraphOptions() As Boolean
        Dim tmpHistoricalGraphOpts As New HistoricalGraphOptions

        tmpHistoricalGraphOpts(valueType.typeCost).BAC = GetCheckboxValue(ChkCSThistBAC)
        tmpHistoricalGraphOpts(valueType.typeCost).EAC = GetCheckboxValue(ChkCSThistEAC)
        ' The SP flag is stored under the cost value type; work and quantity carry only BAC and
        ' EAC.
        tmpHistoricalGraphOpts(valueType.typeCost).SP = GetCheckboxValue(ChkSPhistSP)

        tmpHistoricalGraphOpts(valueType.typeWork).BAC = GetCheckboxValue(ChkWRKhistBAC)
        tmpHistoricalGraphOpts(valueType.typeWork).EAC = GetCheckboxValue(ChkWRKhistEAC)

        tmpHistoricalGraphOpts(valueType.typeQty).BAC = GetCheckboxValue(ChkQTYhistBAC)
        tmpHistoricalGraphOpts(valueType.typeQty).EAC = GetCheckboxValue(ChkQTYhistEAC)
        tmpHistoricalGraphOpts.FinaliseOptions()

        If Not tmpHistoricalGraphOpts.OptionsExist Then
            MsgBox("Historcal Graphs have been selected, but no options have been selected")
            Return False
        End If

        GlobalReportOpts.HistoricalGraphOpts = tmpHistoricalGraphOpts

        Return True
    End Function

    ''' <summary>
    ''' Builds float-analysis options from the CAs checked in FloatAnalysisBox and the float check
    ''' boxes. It stores them in GlobalReportOpts only when within the curve limit and when at least
    ''' one option exists.
    ''' </summary>
    Private Function SaveFloatAnalysis() As Boolean
        Dim tmpFloatAnalysisOpts As New FloatAnalysisOptions

        For Each curCA As CAtwoItemList In FloatAnalysisBox.CheckedItems
            tmpFloatAnalysisOpts.addCA(curCA.Value)
        Next
        ' The check runs on the CA count alone, before the other flags are read. Exactly 256 CAs
        ' pass; 257 show the message and return False with nothing stored.
        If tmpFloatAnalysisOpts.SelectedCACount > 256 Then
            MsgBox("Float Analysis has " & tmpFloatAnalysisOpts.SelectedCACount() & " curves selected. Excel can only plot 256")
            Return False
        End If
        tmpFloatAnalysisOpts.Critical = GetCheckboxValue(FloatAnalysisCritical)
        tmpFloatAnalysisOpts.NonCritical = GetCheckboxValue(FloatAnalysisNonCritical)
        tmpFloatAnalysisOpts.NearCritical = GetCheckboxValue(FloatAnalysisNearCritical)
        tmpFloatAnalysisOpts.NonNearCritical = GetCheckboxValue(FloatAnalysisNonNearCritical)
        tmpFloatAnalysisOpts.CATotal = GetCheckboxValue(FloatAnalysisTotal)
        tmpFloatAnalysisOpts.projectTotalCurves = GetCheckboxValue(FloatProjectTotals)
        tmpFloatAnalysisOpts.FinaliseOptions()

        If Not tmpFloatAnalysisOpts.OptionsExist Then
            MsgBox("Float Analysis Graph has been selected, but no options have been selected")
            Return False
        End If

        GlobalReportOpts.FloatAnalysisOpts = tmpFloatAnalysisOpts
        Return True
    End Function

    ''' <summary>
    ''' Reads the same FloatAnalysisBox and float check boxes as SaveFloatAnalysis, so both graphs
    ''' share one set of selections. The result goes into TaskDensityOpts instead.
    ''' </summary>
    Private Function SaveTaskDensity() As Boolean
        Dim tmpFloatAnalysisOpts As New FloatAnalysisOptions

        For Each curCA As CAtwoItemList In FloatAnalysisBox.CheckedItems
            tmpFloatAnalysisOpts.addCA(curCA.Value)
        Next
        ' Same limit as SaveFloatAnalysis: more than 256 checked CAs returns False and leaves
        ' TaskDensityOpts unchanged.
        If tmpFloatAnalysisOpts.SelectedCACount > 256 Then
            MsgBox("Float Analysis has " & tmpFloatAnalysisOpts.SelectedCACount() & " curves selected. Excel can only plot 256")
            Return False
        End If
        tmpFloatAnalysisOpts.Critical = GetCheckboxValue(FloatAnalysisCritical)
        tmpFloatAnalysisOpts.NonCritical = GetCheckboxValue(FloatAnalysisNonCritical)
        tmpFloatAnalysisOpts.NearCritical = GetCheckboxValue(FloatAnalysisNearCritical)
        tmpFloatAnalysisOpts.NonNearCritical = GetCheckboxValue(FloatAnalysisNonNearCritical)
        tmpFloatAnalysisOpts.CATotal = GetCheckboxValue(FloatAnalysisTotal)
        tmpFloatAnalysisOpts.projectTotalCurves = GetCheckboxValue(FloatProjectTotals)
        tmpFloatAnalysisOpts.FinaliseOptions()

        If Not tmpFloatAnalysisOpts.OptionsExist Then
            MsgBox("Task Density Graph has been selected, but no options have been selected")
            Return False
        End If

        GlobalReportOpts.TaskDensityOpts = tmpFloatAnalysisOpts
        Return True
    End Function


    ''' <summary>
    ''' Builds finish-date options from the CAs checked in FinishDateBox and three check boxes.
    ''' These three flags are read straight from Checked rather than through GetCheckboxValue.
    ''' </summary>
    Private Function SaveFinishAnalysis() As Boolean
        Dim tmpFinishOpts As New FinishAnalysisOptions

        For Each curCA As CAtwoItemList In FinishDateBox.CheckedItems
            tmpFinishOpts.addCA(curCA.Value)
        Next
        ' More than 256 checked CAs is rejected before the flags are read, and GlobalReportOpts
        ' keeps its earlier finish options.
        If tmpFinishOpts.SelectedCACount > 256 Then
            MsgBox("Finish Date Analysis has " & tmpFinishOpts.SelectedCACount() & " curves selected. Excel can only plot 256")
            Return False
        End If
        tmpFinishOpts.Historical = chkFinishHistorical.Checked
        tmpFinishOpts.EACdate = chkFinishIEACdate.Checked
        tmpFinishOpts.EACt = chkFinishIEACtDate.Checked
        tmpFinishOpts.FinaliseOptions()

        If Not tmpFinishOpts.OptionsExist Then
            MsgBox("Finish Date Analysis Graph has been selected, but no options have been selected")
            Return False
        End If

        GlobalReportOpts.FinishAnalysisOpts = tmpFinishOpts
        Return True
    End Function

    ''' <summary>
    ''' Sets the same 13 estimate flags (IEAC1 to IEAC6, IEAC1t to IEAC4t, MEAC, EAC, BAC) for each
    ''' of cost, work and quantity. Only those flags decide whether any option exists.
    ''' </summary>
    Private Function SaveProjectEstimatesGraphOptions() As Boolean
        Dim tmpProjectEstimatesGraphOptions As New ProjectEstimatesGraphOptions

        'cost
        tmpProjectEstimatesGraphOptions(valueType.typeCost).IEAC1 = GetCheckboxValue(chkCstPeIEAC1)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).IEAC2 = GetCheckboxValue(chkCstPeIEAC2)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).IEAC3 = GetCheckboxValue(chkCstPeIEAC3)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).IEAC4 = GetCheckboxValue(chkCstPeIEAC4)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).IEAC5 = GetCheckboxValue(chkCstPeIEAC5)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).IEAC6 = GetCheckboxValue(chkCstPeIEAC6)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).IEAC1t = GetCheckboxValue(chkCstPeIEAC1t)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).IEAC2t = GetCheckboxValue(chkCstPeIEAC2t)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).IEAC3t = GetCheckboxValue(chkCstPeIEAC3t)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).IEAC4t = GetCheckboxValue(chkCstPeIEAC4t)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).MEAC = GetCheckboxValue(chkCstPeMEAC)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).EAC = GetCheckboxValue(chkCstPeEAC)
        tmpProjectEstimatesGraphOptions(valueType.typeCost).BAC = GetCheckboxValue(chkCstPeBAC)

        'work
        tmpProjectEstimatesGraphOptions(valueType.typeWork).IEAC1 = GetCheckboxValue(chkWrkPeIEAC1)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).IEAC2 = GetCheckboxValue(chkWrkPeIEAC2)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).IEAC3 = GetCheckboxValue(chkWrkPeIEAC3)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).IEAC4 = GetCheckboxValue(chkWrkPeIEAC4)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).IEAC5 = GetCheckboxValue(chkWrkPeIEAC5)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).IEAC6 = GetCheckboxValue(chkWrkPeIEAC6)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).IEAC1t = GetCheckboxValue(chkWrkPeIEAC1t)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).IEAC2t = GetCheckboxValue(chkWrkPeIEAC2t)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).IEAC3t = GetCheckboxValue(chkWrkPeIEAC3t)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).IEAC4t = GetCheckboxValue(chkWrkPeIEAC4t)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).MEAC = GetCheckboxValue(chkWrkPeMEAC)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).EAC = GetCheckboxValue(chkWrkPeEAC)
        tmpProjectEstimatesGraphOptions(valueType.typeWork).BAC = GetCheckboxValue(chkWRKPeBAC)


        'qty
        tmpProjectEstimatesGraphOptions(valueType.typeQty).IEAC1 = GetCheckboxValue(chkQtyPeIEAC1)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).IEAC2 = GetCheckboxValue(chkQtyPeIEAC2)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).IEAC3 = GetCheckboxValue(chkQtyPeIEAC3)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).IEAC4 = GetCheckboxValue(chkQtyPeIEAC4)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).IEAC5 = GetCheckboxValue(chkQtyPeIEAC5)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).IEAC6 = GetCheckboxValue(chkQtyPeIEAC6)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).IEAC1t = GetCheckboxValue(chkQtyPeIEAC1t)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).IEAC2t = GetCheckboxValue(chkQtyPeIEAC2t)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).IEAC3t = GetCheckboxValue(chkQtyPeIEAC3t)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).IEAC4t = GetCheckboxValue(chkQtyPeIEAC4t)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).MEAC = GetCheckboxValue(chkQtyPeMEAC)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).EAC = GetCheckboxValue(chkQtyPeEAC)
        tmpProjectEstimatesGraphOptions(valueType.typeQty).BAC = GetCheckboxValue(chkQtyPeBAC)
        tmpProjectEstimatesGraphOptions.FinaliseOptions()

        If Not tmpProjectEstimatesGraphOptions.OptionsExist Then
            MsgBox("The Project Estimates Graphs have been selected, but no options have been selected")
            Return False
        End If

        ' Early and ToStatusOnly are set after the OptionsExist check, so they never count as a
        ' selected option on their own.
        tmpProjectEstimatesGraphOptions.Early = optPeEarly.Checked
        tmpProjectEstimatesGraphOptions.ToStatusOnly = optPEToStatus.Checked
        GlobalReportOpts.ProjectEstimateGraphOpts = tmpProjectEstimatesGraphOptions
        Return True
    End Function

    ''' <summary>
    ''' Builds the cumulative S-curve percent options. Cost carries 13 flags, including PSP and the
    ''' two ESP flags from the SP check boxes; work and quantity carry 10 each.
    ''' </summary>
    Private Function SaveCumulativeSCurvePercentOptions() As Boolean
        Dim tmpCumulativeSCurveOptions As New CumulativeSCurveOptions

        'genral SCurve options
        'cost
        tmpCumulativeSCurveOptions(valueType.typeCost).EV_E = GetCheckboxValue(chkCstPgCpEVE)
        tmpCumulativeSCurveOptions(valueType.typeCost).EV_L = GetCheckboxValue(chkCstPgCpEVL)
        tmpCumulativeSCurveOptions(valueType.typeCost).EV2_E = GetCheckboxValue(chkCstPgCpEV2E)
        tmpCumulativeSCurveOptions(valueType.typeCost).EV2_L = GetCheckboxValue(chkCstPgCpEV2L)
        tmpCumulativeSCurveOptions(valueType.typeCost).PV = GetCheckboxValue(chkCstPgCpPV)
        tmpCumulativeSCurveOptions(valueType.typeCost).PV2 = GetCheckboxValue(chkCstPgCpPV2)
        tmpCumulativeSCurveOptions(valueType.typeCost).AC_Percent_BAC_E = GetCheckboxValue(chkCstPgCpACbacE)
        tmpCumulativeSCurveOptions(valueType.typeCost).AC_Percent_BAC_L = GetCheckboxValue(chkCstPgCpACbacL)
        tmpCumulativeSCurveOptions(valueType.typeCost).AC_E = GetCheckboxValue(chkCstPgCpACeacE)
        tmpCumulativeSCurveOptions(valueType.typeCost).AC_L = GetCheckboxValue(chkCstPgCpACeacL)
        tmpCumulativeSCurveOptions(valueType.typeCost).PSP = GetCheckboxValue(chkSpPgCpPSP)
        tmpCumulativeSCurveOptions(valueType.typeCost).ESP_E = GetCheckboxValue(chkSpPgCpESPE)
        tmpCumulativeSCurveOptions(valueType.typeCost).ESP_L = GetCheckboxValue(chkSpPgCpESPL)

        'work
        tmpCumulativeSCurveOptions(valueType.typeWork).EV_E = GetCheckboxValue(chkWrkPgCpEVE)
        tmpCumulativeSCurveOptions(valueType.typeWork).EV_L = GetCheckboxValue(chkWrkPgCpEVL)
        tmpCumulativeSCurveOptions(valueType.typeWork).EV2_E = GetCheckboxValue(chkWrkPgCpEV2E)
        tmpCumulativeSCurveOptions(valueType.typeWork).EV2_L = GetCheckboxValue(chkWrkPgCpEV2L)
        tmpCumulativeSCurveOptions(valueType.typeWork).PV = GetCheckboxValue(chkWrkPgCpPV)
        tmpCumulativeSCurveOptions(valueType.typeWork).PV2 = GetCheckboxValue(chkWrkPgCpPV2)
        tmpCumulativeSCurveOptions(valueType.typeWork).AC_Percent_BAC_E = GetCheckboxValue(chkWrkPgCpACbacE)
        tmpCumulativeSCurveOptions(valueType.typeWork).AC_Percent_BAC_L = GetCheckboxValue(chkWrkPgCpACbacL)
        tmpCumulativeSCurveOptions(valueType.typeWork).AC_E = GetCheckboxValue(chkWrkPgCpACeacE)
        tmpCumulativeSCurveOptions(valueType.typeWork).AC_L = GetCheckboxValue(chkWrkPgCpACeacL)

        'qty
        tmpCumulativeSCurveOptions(valueType.typeQty).EV_E = GetCheckboxValue(chkQtyPgCpEVE)
        tmpCumulativeSCurveOptions(valueType.typeQty).EV_L = GetCheckboxValue(chkQtyPgCpEVL)
        tmpCumulativeSCurveOptions(valueType.typeQty).EV2_E = GetCheckboxValue(chkQtyPgCpEV2E)
        tmpCumulativeSCurveOptions(valueType.typeQty).EV2_L = GetCheckboxValue(chkQtyPgCpEV2L)
        tmpCumulativeSCurveOptions(valueType.typeQty).PV = GetCheckboxValue(chkQtyPgCpPV)
        tmpCumulativeSCurveOptions(valueType.typeQty).PV2 = GetCheckboxValue(chkQtyPgCpPV2)
        tmpCumulativeSCurveOptions(valueType.typeQty).AC_Percent_BAC_E = GetCheckboxValue(chkQtyPgCpACbacE)
        tmpCumulativeSCurveOptions(valueType.typeQty).AC_Percent_BAC_L = GetCheckboxValue(chkQtyPgCpACbacL)
        tmpCumulativeSCurveOptions(valueType.typeQty).AC_E = GetCheckboxValue(chkQtyPgCpACeacE)
        tmpCumulativeSCurveOptions(valueType.typeQty).AC_L = GetCheckboxValue(chkQtyPgCpACeacL)

        tmpCumulativeSCurveOptions.FinaliseOptions()

        ' Unlike the other Save functions here, this one shows no message when nothing is
        ' selected. It returns False and leaves CumulativeSCurvePercentOpts unchanged.
        If Not tmpCumulativeSCurveOptions.OptionsExist Then
            Return False
        End If

        GlobalReportOpts.CumulativeSCurvePercentOpts = tmpCumulativeSCurveOptions

        Return True
    End Function

End Class
