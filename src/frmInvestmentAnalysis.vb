''' <summary>
''' Collects the settings for an investment analysis report: the source workbook, the CA, OBS, WBS
''' and project filters, the period, the discount and finance interest rates, the term
''' substitutions, and which series the histogram, custom data report and cumulative S-curve
''' include. Load lists the workbooks returned by getEVEBooks, restores saved control values and
''' selects the active workbook. That selection runs CboFiles_SelectedIndexChanged, which loads the
''' project, rejects invalid ones, and refills the filter combos from the loaded data. The two
''' filter operation combos write the filter type into options as soon as they change. OK copies the
''' rest into options and GlobalReportOpts, saves the controls and closes with DialogResult.OK.
''' </summary>
Friend Class frmInvestmentAnalysis
    Inherits System.Windows.Forms.Form
    Public frmtype As String
    ''' <summary>
    ''' Set to True when the user cancels or when no usable project file remains; DialogResult is
    ''' set to Cancel at the same time.
    ''' </summary>
    Public Cancel As Boolean

    ''' <summary>
    ''' Name of the chosen destination workbook; empty for "[New workbook]" and after a confirmed
    ''' Sharepoint publish.
    ''' </summary>
    Public destBookName As String
    Private CAControlColl As Collection
    Private CAColl As OBSCollection
    ''' <summary>
    ''' Filter types are written here when the operation combos change, the project filter when
    ''' cboProject changes, and the filter texts and WBS on OK; CboFiles_SelectedIndexChanged works
    ''' on options.Clone rather than on this instance.
    ''' </summary>
    Public options As New CalculationOptions
    Private initialising As Boolean
    ''' <summary>
    ''' URL returned by frmSharepointURL when "[Publish to Sharepoint]" is confirmed; reset to empty
    ''' for any other destination or on cancel.
    ''' </summary>
    Public SharepointURL As String
    ''' <summary>
    ''' Every control on the form, nested ones included, keyed by Name. Dictionary.Add throws on a
    ''' repeated key, so saveControlNames must fill it only once per form instance.
    ''' </summary>
    Public controlsToName As New System.Collections.Generic.Dictionary(Of String, Control)
    Public useInactive As Boolean = False
    Public useManual As Boolean = False
    ''' <summary>
    ''' Created afresh in each Load with InvestmentAnalysis set; the Save*Options functions and
    ''' cmdOK_Click fill its report, rate and substitution members.
    ''' </summary>
    Public GlobalReportOpts As GlobalReportOptions

    ''' <summary>
    ''' With no selection (as in the editable modes) the typed text is returned; otherwise the
    ''' selected item is read as a CAtwoItemList and its Value returned.
    ''' </summary>
    Function cboFilterCAVal() As String
        If cboFilterCA.SelectedIndex = -1 Then
            cboFilterCAVal = cboFilterCA.Text
        Else
            cboFilterCAVal = CType(cboFilterCA.SelectedItem, CAtwoItemList).Value
        End If
    End Function

    ''' <summary>
    ''' Looks up the workbook whose name is the selected CboFiles item in the Excel application's
    ''' Workbooks and wraps it in a new evefile; an item must be selected.
    ''' </summary>
    Public Function GetFile() As evefile
        Dim workbook As New evefile
        workbook.SetupBook(ExcelApp.Workbooks(CboFiles.SelectedItem))
        Return workbook
    End Function

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Free-text mode for the contains, begins-with and ends-with filters; the text is cleared so
    ''' an earlier list choice is not reused as the pattern.
    ''' </summary>
    Private Sub cboFilterCAEditableMode()
        With cboFilterCA
            .DropDownStyle = ComboBoxStyle.Simple
            .Text = ""
        End With
    End Sub

    ''' <summary>
    ''' List mode for equals and not-equal, with the first item ("No Filter" once loaded) selected.
    ''' When the list is still empty it returns before touching the style, since SelectedIndex 0
    ''' would be out of range.
    ''' </summary>
    Private Sub cboFilterCADropDownMode()
        With cboFilterCA
            If .Items.Count = 0 Then
                Exit Sub
            End If
            .DropDownStyle = ComboBoxStyle.DropDownList
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Same as cboFilterCAEditableMode, applied to the OBS filter combo.
    ''' </summary>
    Private Sub cboFilterOBSEditableMode()
        Dim loc_cboFilterOBS As ComboBox = cboFilterOBS
        With loc_cboFilterOBS
            .DropDownStyle = ComboBoxStyle.Simple
            .Text = ""
        End With
        loc_cboFilterOBS = Nothing
    End Sub

    ''' <summary>
    ''' Same as cboFilterCADropDownMode, applied to the OBS filter combo, including the early return
    ''' on an empty list.
    ''' </summary>
    Private Sub cboFilterOBSDropDownMode()
        Dim loc_cboFilterOBS As ComboBox = cboFilterOBS
        With loc_cboFilterOBS
            If .Items.Count = 0 Then
                Exit Sub
            End If
            .DropDownStyle = ComboBoxStyle.DropDownList
            .SelectedIndex = 0
        End With
        loc_cboFilterOBS = Nothing
    End Sub

    ''' <summary>
    ''' Validates the newly selected project by loading it with a yearly calculation, rollup
    ''' messages and errors silenced, then rebuilds the CA, OBS and project lists from the loaded
    ''' data.
    ''' </summary>
    Private Sub CboFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboFiles.SelectedIndexChanged
        ' Returns when no item is selected, which can happen while an invalid item is being
        ' removed below.
        If CboFiles.SelectedIndex < 0 Then
            Exit Sub
        End If
        Dim calc As Calculation = New Calculation
        Dim prwb As evefile = GetFile()
        Dim opts As CalculationOptions = options.Clone

        opts.silenceRollups = True
        opts.silentErrors = True
        opts.calculationtype.setCalculation(periodCalculations.CalculationType.Yearly)

        ' Nothing is passed as the third argument and False as the fourth; only the error list and
        ' the calculation's flags and totals are used afterwards.
        Dim errs As ErrorList = calc.LoadData(prwb, opts, Nothing, False)

        If errs.HasErrors Then
            ' When the bad file is the only one, the whole dialog is cancelled; otherwise the file
            ' is dropped and a neighbour is selected, which runs this handler again to validate
            ' that file.
            If CboFiles.Items.Count = 1 Then
                preForm()
                MsgBox("The project in """ & CboFiles.SelectedItem & """ has errors. Run ""Validate Project Data"" to identify the problem." & vbCrLf & "There are no valid project files open")
                postForm()
                Cancel = True
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Exit Sub
            Else
                preForm()
                MsgBox("The project in """ & CboFiles.SelectedItem & """ has errors.  Run ""Validate Project Data"" to identify the problem." & vbCrLf & "Removing this project from the list of active projects")
                postForm()
                Dim removed As Integer = CboFiles.SelectedIndex
                CboFiles.Items.RemoveAt(CboFiles.SelectedIndex)
                ' Keeps the same position unless the removed item was last. With three items,
                ' removing index 2 leaves two, 1 < 2, so index 1 is selected; removing index 0
                ' selects the new index 0, formerly index 1.
                If CboFiles.Items.Count - 1 < removed Then
                    CboFiles.SelectedIndex = CboFiles.Items.Count - 1
                Else
                    CboFiles.SelectedIndex = removed
                End If
                Exit Sub
            End If
        End If

        ' A project is usable only when the loaded data has both cost and SP; either missing gives
        ' the same removal or cancel as a load error.
        If Not (calc.hasCost And calc.hasSP) Then
            If CboFiles.Items.Count = 1 Then
                preForm()
                MsgBox("The project in """ & CboFiles.SelectedItem & """  needs to have both Cost and SP data. Please check your project data. " & vbCrLf & "There are no valid project files open")
                postForm()
                Cancel = True
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Exit Sub
            Else
                preForm()
                MsgBox("The project in """ & CboFiles.SelectedItem & """ needs to have both Cost and SP data. Please check your project data. " & vbCrLf & "Removing this project from the list of active projects")
                postForm()
                Dim removed As Integer = CboFiles.SelectedIndex
                CboFiles.Items.RemoveAt(CboFiles.SelectedIndex)
                If CboFiles.Items.Count - 1 < removed Then
                    CboFiles.SelectedIndex = CboFiles.Items.Count - 1
                Else
                    CboFiles.SelectedIndex = removed
                End If
            End If
            Exit Sub
        End If


        Dim StringL As String

        ' Index 0 is always "No Filter", which cmdOK_Click turns into an empty filter text; blank
        ' CA names are listed as "No CA".
        cboFilterCA.Items.Clear()
        cboFilterCA.Items.Add("No Filter")
        For Each StringL In calc.GetallCAes
            If StringL = "" Then
                StringL = "No CA"
            End If
            cboFilterCA.Items.Add(StringL)
        Next StringL
        cboFilterCA.SelectedIndex = 0

        cboFilterOBS.Items.Clear()
        cboFilterOBS.Items.Add("No Filter")
        ' The OBS names come from the Values of GetallOBSes, with blanks listed as "No OBS".
        For Each StringL In calc.GetallOBSes.Values
            If StringL = "" Then StringL = "No OBS"
            cboFilterOBS.Items.Add(StringL)
        Next StringL
        cboFilterOBS.SelectedIndex = 0

        cboProject.Items.Clear()
        cboProject.Items.Add(New CAtwoItemList("All Projects", ""))
        ' Individual projects are listed only when the data holds more than one, so a
        ' single-project file offers only "All Projects".
        If calc.TotalsByProject.Count > 1 Then
            For Each taskl As CATask In calc.TotalsByProject.Values
                cboProject.Items.Add(New CAtwoItemList(taskl.Project, ""))
            Next taskl
        End If

        txtfilterWBS.Text = ""


        ' This fires cboCAFilterOperation_SelectedIndexChanged only if the index was not already
        ' 0; that handler then puts cboFilterCA back into list mode.
        cboCAFilterOperation.SelectedIndex = 0

        ' Index 0 clears options.Filter.ProjectFilter through cboProject_SelectedIndexChanged when
        ' the index actually changes.
        cboProject.SelectedIndex = 0

    End Sub

    Private Sub cboProject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProject.SelectedIndexChanged
        ' Any other item filters on its displayed project name.
        If cboProject.SelectedIndex = 0 Then 'All projects
            options.Filter.ProjectFilter = ""
        Else
            options.Filter.ProjectFilter = cboProject.Text
        End If
    End Sub

    ''' <summary>
    ''' Copies the six histogram check boxes into the typeCost entry, then finalises the options.
    ''' When OptionsExist is False afterwards, it returns False and leaves
    ''' GlobalReportOpts.HistogramOpts as it was.
    ''' </summary>
    Private Function SaveHistogramOptions() As Boolean
        Dim opts As New HistogramOptions()
        opts(valueType.typeCost).AC_E = chkCstPgHtACE.Checked
        opts(valueType.typeCost).AC_L = chkCstPgHtACL.Checked
        opts(valueType.typeCost).ESP_E = chkSpPgHtESPE.Checked
        opts(valueType.typeCost).ESP_L = chkSpPgHtESPL.Checked
        opts(valueType.typeCost).NPV_E = chkSpPgHtPE.Checked
        opts(valueType.typeCost).NPV_L = chkSpPgHtPL.Checked

        opts.FinaliseOptions()
        If Not opts.OptionsExist() Then
            Return False
        End If
        Me.GlobalReportOpts.HistogramOpts = opts
        Return True
    End Function

    Private Function SaveCDROptions() As Boolean
        Dim opts As New CustomDataReportOptions()
        opts(valueType.typeCost).AC_E = chkCSTcdrACE.Checked
        opts(valueType.typeCost).AC_L = chkCSTcdrACL.Checked
        opts(valueType.typeCost).ESP_E = chkSPcdrESPE.Checked
        opts(valueType.typeCost).ESP_L = chkSPcdrESPL.Checked
        opts(valueType.typeCost).NPV_E = chkspcdrPE.Checked
        opts(valueType.typeCost).NPV_L = chkspcdrPL.Checked

        ' An IRR box counts only while enabled, that is while enableIRR finds one of the
        ' undiscounted options checked, so a box left checked but disabled is ignored.
        opts(valueType.typeCost).IRR_E = chkspcdrIRRe.Checked And chkspcdrIRRe.Enabled
        opts(valueType.typeCost).IRR_L = chkspcdrIRRl.Checked And chkspcdrIRRl.Enabled

        ' The custom data report always gets both period and cumulative values.
        opts.Period = True
        opts.Cumulative = True
        opts.FinaliseOptions()
        If Not opts.OptionsExist() Then
            Return False
        End If
        Me.GlobalReportOpts.customDataReportOpts = opts
        Return True
    End Function

    ''' <summary>
    ''' Same pattern as SaveHistogramOptions, for the cumulative S-curve check boxes.
    ''' </summary>
    Private Function SaveCumulativeSCurveOptions() As Boolean
        Dim opts As New CumulativeSCurveOptions()
        opts(valueType.typeCost).AC_E = chkCstPgCSACE.Checked
        opts(valueType.typeCost).AC_L = chkCstPgCSACL.Checked
        opts(valueType.typeCost).ESP_E = chkSpPgCSESPE.Checked
        opts(valueType.typeCost).ESP_L = chkSpPgCSESPL.Checked
        opts(valueType.typeCost).NPV_E = chkSpPgCSPE.Checked
        opts(valueType.typeCost).NPV_L = chkSPPgCSPL.Checked
        opts.FinaliseOptions()
        If Not opts.OptionsExist() Then
            Return False
        End If
        Me.GlobalReportOpts.CumulativeSCurveOpts = opts
        Return True
    End Function


    ''' <summary>
    ''' The report options and filters are written before the rates are checked, so a rejected rate
    ''' leaves them already updated while the dialog stays open for correction.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click


        SaveCumulativeSCurveOptions()
        SaveHistogramOptions()
        SaveCDROptions()

        options.Filter.PrimaryFilterField = CAfieldType.CA

        ' Index 0 is "No Filter"; in the editable modes nothing is selected, so the typed text is
        ' used as the pattern.
        If cboFilterCA.SelectedIndex = 0 Then
            options.Filter.PrimaryFilterText = ""
        Else
            options.Filter.PrimaryFilterText = cboFilterCA.Text
        End If

        options.Filter.SecondaryFilterField = CAfieldType.OBS
        If cboFilterOBS.SelectedIndex = 0 Then
            options.Filter.SecondaryFilterText = ""
        Else
            options.Filter.SecondaryFilterText = cboFilterOBS.Text
        End If

        options.Filter.WBSfilter = txtfilterWBS.Text


        If Not IsNumeric(txtDiscountRate.Text) Then
            MsgBox("Discount rate must be a number")
            Exit Sub
        End If

        If Not IsNumeric(txtFinanceInterest.Text) Then
            MsgBox("Finance Interest must be a number")
            Exit Sub
        End If
        ' Rates are entered as percentages: typing 5 in the discount rate field gives DiscountRate
        ' 0.05.
        GlobalReportOpts.InterestRate = Decimal.Parse(txtFinanceInterest.Text) / 100.0
        GlobalReportOpts.DiscountRate = Decimal.Parse(txtDiscountRate.Text) / 100.0
        GlobalReportOpts.ACSubst = txtTermSubstEAC.Text
        GlobalReportOpts.ESPSubst = txtTermSubstSP.Text
        GlobalReportOpts.PSubst = txtTermSubstP.Text
        GlobalReportOpts.DiscountSubst = txtTermSubstI.Text
        GlobalReportOpts.InterestSubst = txtTermSubstFI.Text

        ' Saves all control values under "FRMia" and writes the marker 5; Load restores the saved
        ' values only when it reads that marker back.
        Misc.SaveControls("FRMia", Me.Controls, True, True, True)
        SaveSetting("EVEngine", "FRMia", "Saved", 5)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, adding each control and then recursing into its
    ''' children.
    ''' </summary>
    Public Sub saveControlNames(ByVal ctrlCollection As Control.ControlCollection)
        For Each ctrl As Control In ctrlCollection
            controlsToName.Add(ctrl.Name, ctrl)
            If ctrl.HasChildren Then
                saveControlNames(ctrl.Controls)
            End If
        Next ctrl

    End Sub
    ''' <summary>
    ''' The order matters: the lists and combos are filled first, saved values are restored, and
    ''' only then is a workbook selected, which triggers loading and validation.
    ''' </summary>
    Private Sub frmInvestmentAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Files As String
        Dim pos, Count As Integer

        Dim loadWB As New evefile
        Me.frmtype = "Investment"

        GlobalReportOpts = New GlobalReportOptions()
        GlobalReportOpts.InvestmentAnalysis = True
        ' Set the controls and arrays to point to self

        CAControlColl = New Collection
        CAControlColl.Add(cboFilterCA)

        PopulatePeriodCombo()

        saveControlNames(Me.Controls)

        ' getEVEBooks gives the names separated by ":". For "A.xlsx:B.xlsx" the colon is at 7, so
        ' "A.xlsx" is added and "B.xlsx" remains; it has no colon and is added after the loop.
        Files = loadWB.getEVEBooks()
        ' populate the Files combobox
        Do
            pos = InStr(1, Files, ":")
            If pos > 0 Then
                CboFiles.Items.Add(Strings.Left(Files, pos - 1))
                Files = Strings.Right(Files, Len(Files) - pos)
            End If

        Loop While pos > 0
        If Len(Files) > 0 Then
            CboFiles.Items.Add(Files)
        End If

        If CboFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            Cancel = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        ' Restores saved control values only when cmdOK_Click has written the marker 5 on an
        ' earlier run.
        If CInt(GetSetting("EVEngine", "FRMia", "Saved", "0")) = 5 Then
            Misc.LoadControls("FRMia", Me.Controls, True, True, True)

        End If

        ' The item order must match the index tests in cboCAFilterOperation_SelectedIndexChanged.
        ' Selecting index 0 here runs that handler while cboFilterCA is still empty, so its
        ' list-mode call returns early.
        cboCAFilterOperation.Items.Add("equals")
        cboCAFilterOperation.Items.Add("does not equal")
        cboCAFilterOperation.Items.Add("contains")
        cboCAFilterOperation.Items.Add("does not contain")
        cboCAFilterOperation.Items.Add("begins with")
        cboCAFilterOperation.Items.Add("ends with")
        cboCAFilterOperation.SelectedIndex = 0

        ' Must keep the same order as the CA operations, for
        ' cboOBSFilterOperation_SelectedIndexChanged.
        cboOBSFilterOperation.Items.Add("equals")
        cboOBSFilterOperation.Items.Add("does not equal")
        cboOBSFilterOperation.Items.Add("contains")
        cboOBSFilterOperation.Items.Add("does not contain")
        cboOBSFilterOperation.Items.Add("begins with")
        cboOBSFilterOperation.Items.Add("ends with")
        cboOBSFilterOperation.SelectedIndex = 0


        Count = 0
        While Count < CboFiles.Items.Count
            ' Selecting the active workbook runs its validation at once; if that cancelled the
            ' dialog, loading stops here.
            If ExcelApp.ActiveWorkbook.Name = CboFiles.Items.Item(Count).ToString Then
                CboFiles.SelectedIndex = Count
                If Me.DialogResult = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If

            End If
            Count += 1
        End While

        ' Checked again because the selection handler can remove invalid files from the list.
        If CboFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        ' When the active workbook is not in the list, the first file is selected and validated
        ' instead.
        If CboFiles.SelectedIndex = -1 Then CboFiles.SelectedIndex = 0

        ' cboDestFile_SelectedIndexChanged relies on these two entries being at indexes 0 and 1,
        ' ahead of the open workbook names.
        cboDestFile.Items.Add("[New workbook]")
        cboDestFile.Items.Add("[Publish to Sharepoint]")
        Dim workbook As Microsoft.Office.Interop.Excel.Workbook
        For Each workbook In ExcelApp.Workbooks
            cboDestFile.Items.Add(workbook.Name)
        Next workbook
        ' Add names of workbooks
        cboDestFile.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' Each item carries its CalculationType as Value, which the period property reads back;
    ''' Monthly, at index 2, is the default.
    ''' </summary>
    Private Sub PopulatePeriodCombo()

        cboPeriod.ValueMember = "value"
        cboPeriod.DisplayMember = "Description"
        cboPeriod.Items.Clear()
        cboPeriod.Items.Add(New CAtwoItemList("Yearly", periodCalculations.CalculationType.Yearly, True, False))
        cboPeriod.Items.Add(New CAtwoItemList("Quarterly", periodCalculations.CalculationType.Quarterly, True, False))
        cboPeriod.Items.Add(New CAtwoItemList("Monthly", periodCalculations.CalculationType.Monthly, True, False))
        cboPeriod.Items.Add(New CAtwoItemList("Weekly", periodCalculations.CalculationType.Weekely, True, False))
        cboPeriod.Items.Add(New CAtwoItemList("Daily", periodCalculations.CalculationType.Daily, True, False))
        cboPeriod.SelectedIndex = 2 'monthly
    End Sub

    ''' <summary>
    ''' Falls back to Monthly when the combo has not been filled.
    ''' </summary>
    Public ReadOnly Property period As periodCalculations.CalculationType
        Get
            If cboPeriod.Items.Count > 0 Then
                Return DirectCast(DirectCast(cboPeriod.SelectedItem, CAtwoItemList).Value, periodCalculations.CalculationType)
            End If
            Return periodCalculations.CalculationType.Monthly 'if nothing loaded
        End Get
    End Property

    Private Sub cboDestFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDestFile.SelectedIndexChanged

        ' For indexes 0 and 1 destBookName ends up empty; any later index gives that workbook's
        ' name.
        If cboDestFile.SelectedIndex = 0 Then
            destBookName = ""
        Else
            destBookName = cboDestFile.SelectedItem
        End If
        ' trap it
        If cboDestFile.SelectedIndex = 1 Then

            ' Shown modally. On cancel the selection returns to index 0, which runs this handler
            ' again and clears both destBookName and SharepointURL.
            Dim temprpt As New frmSharepointURL

            temprpt.ShowDialog()

            If temprpt.DialogResult = Windows.Forms.DialogResult.Cancel Then
                cboDestFile.SelectedIndex = 0
                SharepointURL = ""
            Else
                destBookName = ""
                SharepointURL = temprpt.URL
            End If
        Else
            SharepointURL = ""
        End If

    End Sub

    Private Sub cboCAFilterOperation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCAFilterOperation.SelectedIndexChanged
        ' dropdown if not filtering
        ' If Filtering then dropdown on equals case
        If cboCAFilterOperation.SelectedIndex = 0 Then
            options.Filter.PrimaryFilterType = CAFilter.Equal
            cboFilterCADropDownMode()
        ElseIf cboCAFilterOperation.SelectedIndex = 1 Then
            options.Filter.PrimaryFilterType = CAFilter.NotEqual
            cboFilterCADropDownMode()
        ElseIf cboCAFilterOperation.SelectedIndex = 2 Then
            options.Filter.PrimaryFilterType = CAFilter.Contains
            cboFilterCAEditableMode()
        ElseIf cboCAFilterOperation.SelectedIndex = 3 Then
            options.Filter.PrimaryFilterType = CAFilter.NotContain
            cboFilterCAEditableMode()
        ElseIf cboCAFilterOperation.SelectedIndex = 4 Then
            options.Filter.PrimaryFilterType = CAFilter.BeginsWith
            cboFilterCAEditableMode()
        ElseIf cboCAFilterOperation.SelectedIndex = 5 Then
            options.Filter.PrimaryFilterType = CAFilter.EndsWith
            cboFilterCAEditableMode()
        End If
    End Sub

    Private Sub cboOBSFilterOperation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOBSFilterOperation.SelectedIndexChanged
        ' dropdown if not filtering
        ' If Filtering then dropdown on equals case
        If cboOBSFilterOperation.SelectedIndex = 0 Then
            options.Filter.SecondaryFiltertype = CAFilter.Equal
            cboFilterOBSDropDownMode()
        ElseIf cboOBSFilterOperation.SelectedIndex = 1 Then
            options.Filter.SecondaryFiltertype = CAFilter.NotEqual
            cboFilterOBSDropDownMode()
        ElseIf cboOBSFilterOperation.SelectedIndex = 2 Then
            options.Filter.SecondaryFiltertype = CAFilter.Contains
            cboFilterOBSEditableMode()
        ElseIf cboOBSFilterOperation.SelectedIndex = 3 Then
            options.Filter.SecondaryFiltertype = CAFilter.NotContain
            cboFilterOBSEditableMode()
        ElseIf cboOBSFilterOperation.SelectedIndex = 4 Then
            options.Filter.SecondaryFiltertype = CAFilter.BeginsWith
            cboFilterOBSEditableMode()
        ElseIf cboOBSFilterOperation.SelectedIndex = 5 Then
            options.Filter.SecondaryFiltertype = CAFilter.EndsWith
            cboFilterOBSEditableMode()
        End If
    End Sub

    ''' <summary>
    ''' The IRR boxes are enabled only while at least one undiscounted option is checked;
    ''' SaveCDROptions relies on this Enabled state.
    ''' </summary>
    Public Sub enableIRR()
        chkspcdrIRRe.Enabled = IncludeUndiscounted.Checked Or IncludeUndiscountedWithInterest.Checked
        chkspcdrIRRl.Enabled = IncludeUndiscounted.Checked Or IncludeUndiscountedWithInterest.Checked
    End Sub

    Private Sub IncludeUndiscountedWithInterest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncludeUndiscountedWithInterest.CheckedChanged
        enableIRR()
    End Sub

    Private Sub IncludeUndiscounted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncludeUndiscounted.CheckedChanged
        enableIRR()
    End Sub
End Class
