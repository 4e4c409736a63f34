''' <summary>
''' Edits a CalculationOptions through form controls. The Options setter spreads each option onto
''' checkboxes, text boxes and combos, and the getter builds a fresh CalculationOptions back from
''' them. ReloadCombos rebuilds the filter value lists from the calculation's metadata, using the
''' current filter, report field and rollup, and tries to keep the user's selection across the
''' rebuild. Rollup text typed by the user goes through applyrollups, either when inputtimer ticks
''' or at once on OK; applyrollups validates it into myRollup before reloading the lists. The
''' amProcessing flag is shared by applyrollups and FilterChanged, so list changes made during a
''' reload do not start another reload.
''' </summary>
Friend Class ReportOptions

    ''' <summary>
    ''' Backing store for MyCalc. ReloadCombos does nothing while it is Nothing.
    ''' </summary>
    Protected CalcRef As Calculation = Nothing

    ''' <summary>
    ''' Both branches of the getter return CalcRef unchanged, so Nothing stays Nothing.
    ''' </summary>
    Protected Property MyCalc() As Calculation
        Get
            If CalcRef Is Nothing Then Return Nothing
            Return CalcRef
        End Get
        Set(ByVal value As Calculation)
            CalcRef = value
        End Set
    End Property

    ''' <summary>
    ''' True while applyrollups or FilterChanged is running. FilterChanged returns at once when it
    ''' is set, so TextChanged events raised while ReloadCombos clears and refills the lists do not
    ''' recurse into another reload.
    ''' </summary>
    Private amProcessing As Boolean
    ''' <summary>
    ''' Last CalculationOptions assigned through Options. Only its EstimateData is read back,
    ''' because no control holds that value, so Options must be assigned before it is read.
    ''' </summary>
    Private oldOptions As CalculationOptions

    Public Property Options() As CalculationOptions
        Get
            ' Builds a new object on each call, so changes to the returned object do not reach the
            ' form. Every value except EstimateData is read live from the controls.
            Dim newOptions As New CalculationOptions

            newOptions.ReportingField = Me.ReportField
            ' FilterType gathers all the filter controls, including project, WBS and critical
            ' path, into one Filters object.
            newOptions.Filter = FilterType

            newOptions.CostUnits = CostUnits
            newOptions.WorkUnits = WorkUnits
            newOptions.QtyUnits = QtyUnits
            newOptions.rollup = rollup
            newOptions.historical = Me.historical
            newOptions.SPasBAC = SPasBAC
            newOptions.BAC2asBAC = BAC2asBAC
            newOptions.CostConversion = CostConversion
            newOptions.CostconversionValue = CostconversionValue
            newOptions.PercentComplete = PercentComplete
            newOptions.PVPercent = PVPercentComplete
            newOptions.WBSRollupLevel = WBSrollupLevel
            newOptions.Staffing = Staffing
            newOptions.StaffingRate = StaffingRate
            newOptions.IncludeUnaprovedVariances = UnapprovedVariances
            newOptions.silenceRollups = silenceRollups
            newOptions.UsePV2asPV = PV2asPV
            newOptions.EstimateData = oldOptions.EstimateData
            Return newOptions
        End Get
        Set(ByVal value As CalculationOptions)
            ' Storing value first keeps its EstimateData for the getter. The rollup assignment
            ' below calls applyrollups, which reloads the lists, so the reload sees the filter,
            ' units and report field assigned before it.
            oldOptions = value
            ' When the index actually changes, this raises
            ' ReportFieldFieldCombo_SelectedIndexChanged, which relabels the rollup captions and
            ' reloads the lists.
            Me.ReportField = value.ReportingField
            FilterType = value.Filter

            CostUnits = value.CostUnits
            WorkUnits = value.WorkUnits
            QtyUnits = value.QtyUnits


            rollup = value.rollup

            Me.historical = value.historical
            SPasBAC = value.SPasBAC
            BAC2asBAC = value.BAC2asBAC
            CostConversion = value.CostConversion
            CostconversionValue = value.CostconversionValue
            PercentComplete = value.PercentComplete
            PVPercentComplete = value.PVPercent
            WBSrollupLevel = value.WBSRollupLevel
            Staffing = value.Staffing
            StaffingRate = value.StaffingRate
            UnapprovedVariances = value.IncludeUnaprovedVariances
            silenceRollups = value.silenceRollups
            PV2asPV = value.UsePV2asPV
        End Set
    End Property

    ''' <summary>
    ''' The enum value is the combo's index, so the combo items must stay in CAfieldType order. With
    ''' nothing selected (-1) the getter falls back to CAfieldType.CA.
    ''' </summary>
    Private Property ReportField() As CAfieldType
        Get
            If ReportFieldCombo.SelectedIndex = -1 Then
                Return CAfieldType.CA
            End If
            Return ReportFieldCombo.SelectedIndex
        End Get
        Set(ByVal value As CAfieldType)
            ReportFieldCombo.SelectedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Same index-to-enum mapping as ReportField, also defaulting to CA when nothing is selected.
    ''' </summary>
    Private Property PrimaryFilterField() As CAfieldType
        Get
            If PrimaryFilterFieldCombo.SelectedIndex = -1 Then
                Return CAfieldType.CA
            End If
            Return PrimaryFilterFieldCombo.SelectedIndex
        End Get
        Set(ByVal value As CAfieldType)
            PrimaryFilterFieldCombo.SelectedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' There is no -1 fallback here, unlike the field combos. Setting a different index raises
    ''' PrimaryFilterOptions_SelectedIndexChanged, which switches PrimaryList between a pick list
    ''' and free text.
    ''' </summary>
    Private Property FilterPrimarytype() As CAFilter
        Get
            Return PrimaryFilterOptions.SelectedIndex
        End Get
        Set(ByVal value As CAFilter)
            PrimaryFilterOptions.SelectedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' In pick-list mode, index 0 is the "All" entry and yields "", and any other item yields its
    ''' Value. In free-text (Simple) mode the typed text is returned as is.
    ''' </summary>
    Private Property FilterPrimary() As String
        Get
            If PrimaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
                If PrimaryList.SelectedItem Is Nothing Then Return ""
                If PrimaryList.SelectedIndex = 0 Then Return ""
                Return CType(PrimaryList.SelectedItem, CAtwoItemList).Value.ToString
            Else
                Return PrimaryList.Text
            End If
        End Get
        Set(ByVal value As String)
            ' Matching is trimmed and case-insensitive and starts at index 1 to skip "All"; for
            ' example, " ab " selects an item whose Value is "AB". A value that is not found falls
            ' back to index 0, so an unknown filter becomes "All".
            If PrimaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
                If value = "" Then
                    PrimaryList.SelectedIndex = 0
                    Exit Property
                End If


                For index As Integer = 1 To PrimaryList.Items.Count - 1
                    If UCase(Trim(CType(PrimaryList.Items(index), CAtwoItemList).Value.ToString)) = UCase(Trim(value)) Then
                        PrimaryList.SelectedIndex = index
                        Exit Property
                    End If
                Next
                PrimaryList.SelectedIndex = 0
                Exit Property

            Else
                PrimaryList.Text = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same mapping as PrimaryFilterField, but with no selection it falls back to CAfieldType.OBS.
    ''' </summary>
    Private Property SecondaryFilterField() As CAfieldType
        Get
            If SecondaryFilterFieldCombo.SelectedIndex = -1 Then
                Return CAfieldType.OBS
            End If
            Return SecondaryFilterFieldCombo.SelectedIndex
        End Get
        Set(ByVal value As CAfieldType)
            SecondaryFilterFieldCombo.SelectedIndex = value
        End Set
    End Property
    Private Property FilterSecondaryType() As CAFilter
        Get
            Return SecondaryFilterOptions.SelectedIndex
        End Get
        Set(ByVal value As CAFilter)
            SecondaryFilterOptions.SelectedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes SecondaryList under the same pick-list and free-text rules as
    ''' FilterPrimary.
    ''' </summary>
    Private Property filterSecondary() As String
        Get
            If SecondaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
                If SecondaryList.SelectedItem Is Nothing Then Return ""
                If SecondaryList.SelectedIndex = 0 Then Return ""
                Return CType(SecondaryList.SelectedItem, CAtwoItemList).Value.ToString
            Else
                Return SecondaryList.Text
            End If
        End Get
        Set(ByVal value As String)
            If SecondaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
                If value = "" Then
                    SecondaryList.SelectedIndex = 0
                    Exit Property
                End If

                For index As Integer = 1 To SecondaryList.Items.Count - 1
                    If UCase(Trim(CType(SecondaryList.Items(index), CAtwoItemList).Value.ToString)) = UCase(Trim(value)) Then
                        SecondaryList.SelectedIndex = index
                        Exit Property
                    End If
                Next
                SecondaryList.SelectedIndex = 0
                Exit Property

            Else

                SecondaryList.Text = value
            End If
        End Set
    End Property

    Private Property filterWBS() As String
        Get
            Return WBSfilter.Text
        End Get
        Set(ByVal value As String)
            WBSfilter.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Index 0 is "All Projects" and -1 is no selection; both mean no project filter and give "".
    ''' </summary>
    Private Property filterProject() As String
        Get
            If ProjectList.SelectedIndex = 0 Or ProjectList.SelectedIndex = -1 Then Return ""
            Return ProjectList.Text
        End Get
        Set(ByVal value As String)
            ' Uses the same trimmed, case-insensitive match from index 1 as the list filters,
            ' comparing item text because the project items are plain strings.
            If value = "" Then
                ProjectList.SelectedIndex = 0

                Exit Property
            End If
            For index As Integer = 1 To ProjectList.Items.Count - 1
                If UCase(Trim(ProjectList.Items(index).ToString)) = UCase(Trim(value)) Then
                    ProjectList.SelectedIndex = index
                    Exit Property
                End If
            Next

            ProjectList.SelectedIndex = 0
        End Set
    End Property

    ''' <summary>
    ''' -1 means no critical-path filter. It is returned when the box is unchecked or its text is
    ''' not numeric, and assigning -1 unchecks the box and resets the float to "0". CInt rounds, so
    ''' "2.6" gives 3.
    ''' </summary>
    Private Property FilterCriticalPath() As Integer
        Get
            If UseCriticalPath.Checked AndAlso IsNumeric(CriticalFloat.Text) Then
                Return CInt(CriticalFloat.Text)

            Else
                Return -1
            End If
        End Get
        Set(ByVal value As Integer)
            If value = -1 Then
                UseCriticalPath.Checked = False
                CriticalFloat.Text = "0"
            Else
                UseCriticalPath.Checked = True
                CriticalFloat.Text = CStr(value)
            End If
        End Set
    End Property

    Private Property FilterType() As Filters
        Get
            Dim filterOptions As New Filters

            filterOptions.PrimaryFilterField = PrimaryFilterField
            filterOptions.PrimaryFilterType = FilterPrimarytype
            filterOptions.PrimaryFilterText = FilterPrimary

            filterOptions.SecondaryFilterField = SecondaryFilterField
            filterOptions.SecondaryFiltertype = FilterSecondaryType
            filterOptions.SecondaryFilterText = filterSecondary

            filterOptions.ProjectFilter = filterProject
            filterOptions.WBSfilter = filterWBS
            filterOptions.CriticalPathFilter = FilterCriticalPath
            Return filterOptions
        End Get
        Set(ByVal filterOptions As Filters)

            ' Each field is set before its operator, and each operator before its text. Setting
            ' the operator index switches the list's DropDownStyle through the
            ' SelectedIndexChanged handlers, and FilterPrimary and filterSecondary interpret the
            ' text according to that style.
            PrimaryFilterField = filterOptions.PrimaryFilterField
            FilterPrimarytype = filterOptions.PrimaryFilterType
            FilterPrimary = filterOptions.PrimaryFilterText

            SecondaryFilterField = filterOptions.SecondaryFilterField
            FilterSecondaryType = filterOptions.SecondaryFiltertype
            filterSecondary = filterOptions.SecondaryFilterText

            filterProject = filterOptions.ProjectFilter
            filterWBS = filterOptions.WBSfilter
            FilterCriticalPath = filterOptions.CriticalPathFilter
        End Set
    End Property

    ''' <summary>
    ''' Combo index 0-3 maps to Units, Hundreds, Thousands and Millions. Any other index, including
    ''' -1 for no selection, throws, so every units combo needs a selection before Options is read.
    ''' Setting an unlisted UnitScale leaves the combo unchanged.
    ''' </summary>
    Private Property Units(ByVal unitCombo As ComboBox) As UnitScale
        Get
            Select Case unitCombo.SelectedIndex
                Case 0
                    Return UnitScale.Units
                Case 1
                    Return UnitScale.Hundreds
                Case 2
                    Return UnitScale.Thousands
                Case 3
                    Return UnitScale.Millions
                Case Else
                    Throw New Exception("Invalid Combo Selection")
            End Select

        End Get
        Set(ByVal value As UnitScale)
            Select Case value
                Case UnitScale.Units
                    unitCombo.SelectedIndex = 0
                Case UnitScale.Hundreds
                    unitCombo.SelectedIndex = 1
                Case UnitScale.Thousands
                    unitCombo.SelectedIndex = 2
                Case UnitScale.Millions
                    unitCombo.SelectedIndex = 3
            End Select
        End Set
    End Property

    ''' <summary>
    ''' CostUnits, WorkUnits and QtyUnits each pass their own combo to Units.
    ''' </summary>
    Private Property CostUnits() As UnitScale
        Get
            Return Units(CostUnitsCombo)
        End Get
        Set(ByVal value As UnitScale)
            Units(CostUnitsCombo) = value
        End Set
    End Property

    Private Property WorkUnits() As UnitScale
        Get
            Return Units(WorkUnitsCombo)
        End Get
        Set(ByVal value As UnitScale)
            Units(WorkUnitsCombo) = value
        End Set
    End Property

    Private Property QtyUnits() As UnitScale
        Get
            Return Units(QtyUnitsCombo)
        End Get
        Set(ByVal value As UnitScale)
            Units(QtyUnitsCombo) = value
        End Set
    End Property

    ''' <summary>
    ''' Rollup last validated by applyrollups. It is replaced with a new CARollUp when no-rollup is
    ''' chosen or the typed positions fail, and ReloadCombos passes it to the metadata queries
    ''' through rollup.
    ''' </summary>
    Protected myRollup As New CARollUp

    Private Property rollup() As CARollUp
        Get
            ' With no-rollup checked, a fresh CARollUp is returned instead of myRollup.
            If norollUp.Checked Then Return New CARollUp
            Return myRollup
        End Get
        Set(ByVal value As CARollUp)
            ' Checking a radio button raises rollUp_CheckedChanged, which runs applyrollups before
            ' the position text below is written. Writing that text then arms inputtimer. For
            ' example, MiddleRollUp with positions 2 and 3 writes "2" and "3" here.
            If value.method = CARollUp.RollupMethod.rollupNone Then
                norollUp.Checked = True
            ElseIf value.method = CARollUp.RollupMethod.StartRollUp Then
                StartRollUp.Checked = True
                StartRollupEnd.Text = value.position1.ToString
            ElseIf value.method = CARollUp.RollupMethod.FinishRollUp Then
                finishRollup.Checked = True
                EndRollupStart.Text = value.position1.ToString
            ElseIf value.method = CARollUp.RollupMethod.MiddleRollUp Then
                MiddleRollup.Checked = True
                MidrollupStart.Text = value.position1.ToString
                MidrollupEnd.Text = value.position2.ToString
            End If
            ' Cancels the pending timer run and applies at once, so myRollup and the lists match
            ' the assigned positions before the setter returns.
            inputtimer.Enabled = False
            applyrollups()
        End Set
    End Property

    Private Property historical() As Boolean
        Get
            Return UseHistorical.Checked
        End Get
        Set(ByVal value As Boolean)
            UseHistorical.Checked = value
        End Set
    End Property
    Private Property SPasBAC() As Boolean
        Get
            Return UseSPasBAC.Checked
        End Get
        Set(ByVal value As Boolean)
            UseSPasBAC.Checked = value
        End Set
    End Property

    Private Property BAC2asBAC() As Boolean
        Get
            Return usesBac2asBAC.Checked
        End Get
        Set(ByVal value As Boolean)
            usesBac2asBAC.Checked = value
        End Set
    End Property
    Private Property CostConversion() As Boolean
        Get
            Return UseCostConversion.Checked
        End Get
        Set(ByVal value As Boolean)
            UseCostConversion.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Non-numeric text yields 1. cmdOK_Click rejects non-numeric text only while conversion is
    ''' checked.
    ''' </summary>
    Private Property CostconversionValue() As Double
        Get
            If IsNumeric(ConversionRate.Text) Then
                Return CDbl(ConversionRate.Text)
            End If
            Return 1
        End Get
        Set(ByVal value As Double)
            ConversionRate.Text = CStr(value)
        End Set
    End Property

    Private Property Staffing() As Boolean
        Get
            Return UseStaffingBox.Checked
        End Get
        Set(ByVal value As Boolean)
            UseStaffingBox.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Non-numeric text falls back to 1, the same as the conversion rate.
    ''' </summary>
    Private Property StaffingRate() As Double
        Get
            If IsNumeric(StaffingRateBox.Text) Then
                Return CDbl(StaffingRateBox.Text)
            End If
            Return 1
        End Get
        Set(ByVal value As Double)
            StaffingRateBox.Text = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' Stored inverted: true means the UseProprtional box is unchecked.
    ''' </summary>
    Private Property PercentComplete() As Boolean
        Get
            Return Not UseProprtional.Checked
        End Get
        Set(ByVal value As Boolean)
            UseProprtional.Checked = Not value
        End Set
    End Property

    ''' <summary>
    ''' -1 means WBS rollup is off. Assigning -1 only unchecks the box and leaves the numeric level
    ''' as it was.
    ''' </summary>
    Private Property WBSrollupLevel() As Integer
        Get
            If enableWBSRollup.Checked Then
                Return CInt(NumWbsRollupLevel.Value)
            Else
                Return -1
            End If
        End Get
        Set(ByVal value As Integer)
            If value = -1 Then
                enableWBSRollup.Checked = False
            Else
                enableWBSRollup.Checked = True
                NumWbsRollupLevel.Value = CInt(value)
            End If
        End Set
    End Property
    Private Property PVPercentComplete() As Boolean
        Get
            Return UsePVPercentBox.Checked
        End Get
        Set(ByVal value As Boolean)
            UsePVPercentBox.Checked = value
        End Set
    End Property
    Private Property PV2asPV() As Boolean
        Get
            Return UsePV2asPV.Checked
        End Get
        Set(ByVal value As Boolean)
            UsePV2asPV.Checked = value
        End Set
    End Property
    Private Property UnapprovedVariances() As Boolean
        Get
            Return NotApprovedVariances.Checked
        End Get
        Set(ByVal value As Boolean)
            NotApprovedVariances.Checked = value
        End Set
    End Property

    Private Property silenceRollups() As Boolean
        Get
            Return IgnoreRollupDifferences.Checked
        End Get
        Set(ByVal value As Boolean)
            IgnoreRollupDifferences.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Only the Enabled state changes here. The current Checked value stays and is still reported
    ''' by historical.
    ''' </summary>
    Public Sub disablehistorical()
        UseHistorical.Enabled = False
    End Sub

    ''' <summary>
    ''' Rebuilds PrimaryList, SecondaryList and ProjectList from MyCalc.myMetaData. Each query takes
    ''' the full current FilterType, the list's field, the report field and a CalculationOptions
    ''' that carries only the current rollup. For each list it records the selection, clears and
    ''' refills the items with an "All" entry at index 0, then restores the selection.
    ''' </summary>
    Protected Sub ReloadCombos()
        Dim newname As String
        Dim CAcode As String
        Dim currentFilter As CAtwoItemList = Nothing
        Dim OBS As OBSCollection = Nothing
        Dim catree As OBSCollection = Nothing
        Dim tempOptions As New CalculationOptions

        ' With no calculation there is no metadata, so the lists are left untouched.
        If MyCalc Is Nothing Then
            Exit Sub
        End If

        Dim currentCAID As String = ""
        Dim comboSelectionStart As Integer
        Dim comboSelectionLength As Integer

        ' Only the rollup is copied, so the other options in tempOptions keep their defaults for
        ' these queries.
        tempOptions.rollup = rollup

        'reload primary combo
        Dim CAlist As List(Of String)
        CAlist = MyCalc.myMetaData.GetList(FilterType, PrimaryFilterField, tempOptions, ReportField)


        ' In pick-list mode the selected value and item are remembered. In free-text mode only the
        ' caret position and selection length are saved, and they are put back after the refill.
        If PrimaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
            If PrimaryList.SelectedIndex = -1 Then
                currentCAID = ""
            Else
                currentCAID = CType(PrimaryList.SelectedItem, CAtwoItemList).Value.ToString
                currentFilter = CType(PrimaryList.SelectedItem, CAtwoItemList)
            End If
            comboSelectionStart = 0
            comboSelectionLength = 0
        Else
            comboSelectionStart = PrimaryList.SelectionStart
            comboSelectionLength = PrimaryList.SelectionLength
        End If

        PrimaryList.Items.Clear()
        catree = OBSCollection.CAContainerFactory(PrimaryFilterField)
        PrimaryList.ValueMember = "Value"
        PrimaryList.DisplayMember = "Display"
        ' Index 0 has value "", which FilterPrimary reads as no filter. A "" code from the
        ' metadata becomes an "Unspecified" item whose value is "~*~", so it stays distinct from
        ' "All".
        PrimaryList.Items.Add(New CAtwoItemList("All " + GetGroupingfieldName(PrimaryFilterField), ""))
        For Each CAcode In CAlist
            If CAcode = "" Then
                PrimaryList.Items.Add(New CAtwoItemList("Unspecified " + GetGroupingfieldName(PrimaryFilterField), "~*~"))
                newname = "Unspecified"
            Else
                newname = catree.getCADetails(CAcode).description
                PrimaryList.Items.Add(New CAtwoItemList(newname, CAcode))
            End If
        Next

        ' With a NotEqual operator, the previously selected item is appended so it stays in the
        ' list even if the new metadata list lacks it. This is skipped when FilterChanged has set
        ' IgnorePrevious1 because the field or operator itself changed.
        If IgnorePrevious1 = False And FilterPrimarytype = CAFilter.NotEqual Then
            If Not currentFilter Is Nothing Then PrimaryList.Items.Add(currentFilter)
        End If
        If PrimaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
            PrimaryList.SelectedIndex = 0
            ' Every item is compared and the last match wins; with no match, index 0 ("All") stays
            ' selected. For example, if the previous value now sits at index 4, index 4 is
            ' reselected.
            For CAindex As Integer = 0 To PrimaryList.Items.Count - 1
                If CType(PrimaryList.Items(CAindex), CAtwoItemList).Value.ToString = currentCAID Then PrimaryList.SelectedIndex = CAindex
            Next
        Else
            PrimaryList.SelectionStart = comboSelectionStart
            PrimaryList.SelectionLength = comboSelectionLength

        End If
        SetDropdownWidth(PrimaryList)

        'reload secondary combo
        currentCAID = ""
        currentFilter = Nothing


        If SecondaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
            If SecondaryList.SelectedIndex = -1 Then
                currentCAID = ""
            Else
                currentCAID = CType(SecondaryList.SelectedItem, CAtwoItemList).Value.ToString
                currentFilter = CType(SecondaryList.SelectedItem, CAtwoItemList)
            End If
            comboSelectionStart = 0
            comboSelectionLength = 0
        Else
            comboSelectionStart = SecondaryList.SelectionStart
            comboSelectionLength = SecondaryList.SelectionLength
        End If

        SecondaryList.Items.Clear()
        SecondaryList.ValueMember = "Value"
        SecondaryList.DisplayMember = "Display"
        ' OBS is always Nothing at this point, so a container for the secondary field is created
        ' on each call and used for descriptions.
        If OBS Is Nothing Then OBS = OBSCollection.CAContainerFactory(SecondaryFilterField)
        SecondaryList.Items.Add(New CAtwoItemList("All " + GetGroupingfieldName(SecondaryFilterField), ""))
        CAlist = MyCalc.myMetaData.GetList(FilterType, SecondaryFilterField, tempOptions, ReportField)

        For Each CAcode In CAlist
            If CAcode = "" Then
                SecondaryList.Items.Add(New CAtwoItemList("Unspecified " + GetGroupingfieldName(SecondaryFilterField), "~*~"))
                newname = "Unspecified"
            Else
                newname = OBS.getCADetails(CAcode).description
                SecondaryList.Items.Add(New CAtwoItemList(newname, CAcode))
            End If
        Next

        ' Same re-append rule as the primary list, gated by ignorePrevious2.
        If ignorePrevious2 = False And FilterSecondaryType = CAFilter.NotEqual Then
            If Not currentFilter Is Nothing Then SecondaryList.Items.Add(currentFilter)
        End If
        SetDropdownWidth(SecondaryList)

        If SecondaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
            SecondaryList.SelectedIndex = 0
            For CAindex As Integer = 0 To SecondaryList.Items.Count - 1
                If CType(SecondaryList.Items(CAindex), CAtwoItemList).Value.ToString = currentCAID Then SecondaryList.SelectedIndex = CAindex
            Next
        Else
            SecondaryList.SelectionStart = comboSelectionStart
            SecondaryList.SelectionLength = comboSelectionLength
        End If

        'Projects
        currentCAID = ""

        ' Projects are remembered by display text, because their items are plain strings rather
        ' than value pairs.
        currentCAID = ProjectList.Text

        ProjectList.Items.Clear()
        ProjectList.Items.Add("All Projects")
        CAlist = MyCalc.myMetaData.GetProjectGrouping(FilterType, tempOptions, ReportField)

        For Each CAcode In CAlist
            ProjectList.Items.Add(CAcode)
        Next

        SetDropdownWidth(ProjectList)

        ' Index 0 ("All Projects") is the default, and the last item whose text matches the saved
        ' text wins.
        ProjectList.SelectedIndex = 0
        For CAindex As Integer = 0 To ProjectList.Items.Count - 1
            If ProjectList.Items(CAindex).ToString = currentCAID Then ProjectList.SelectedIndex = CAindex
        Next



    End Sub

    ''' <summary>
    ''' ReloadCombos runs before the filter-option indexes are set, because their
    ''' SelectedIndexChanged handlers then select index 0 of each list, which needs the "All" item
    ''' to exist. The FilterChanged handlers are attached last, so none of this setup triggers a
    ''' reload through them.
    ''' </summary>
    Sub New(ByVal calc As Calculation)

        ' This call is required by the designer.
        MyBase.New()
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyCalc = calc
        ReloadCombos()
        ' If the calculation lacks historic or SP data, the box is both unchecked and disabled, so
        ' Options cannot report that option as on.
        If Not calc.haveHistoric Then
            UseHistorical.Checked = False
            UseHistorical.Enabled = False
        End If
        If Not calc.hasSP Then
            UseSPasBAC.Checked = False
            UseSPasBAC.Enabled = False
        End If

        PrimaryFilterOptions.SelectedIndex = 0
        SecondaryFilterOptions.SelectedIndex = 0

        ' Called directly to sync CriticalFloat's enabled state with the checkbox's initial state,
        ' since CheckedChanged only fires on a change.
        UseCriticalPath_CheckedChanged(Nothing, Nothing)

        AddHandler PrimaryFilterFieldCombo.TextChanged, AddressOf FilterChanged
        AddHandler SecondaryFilterFieldCombo.TextChanged, AddressOf FilterChanged
        AddHandler PrimaryFilterOptions.TextChanged, AddressOf FilterChanged
        AddHandler SecondaryFilterOptions.TextChanged, AddressOf FilterChanged
        AddHandler PrimaryList.TextChanged, AddressOf FilterChanged
        AddHandler SecondaryList.TextChanged, AddressOf FilterChanged
        AddHandler WBSfilter.TextChanged, AddressOf FilterChanged
        AddHandler ProjectList.TextChanged, AddressOf FilterChanged


    End Sub


    ''' <summary>
    ''' Any rollup radio button change re-applies the rollup at once, without waiting for
    ''' inputtimer.
    ''' </summary>
    Private Sub rollUp_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MiddleRollup.CheckedChanged, norollUp.CheckedChanged, StartRollUp.CheckedChanged, finishRollup.CheckedChanged
        applyrollups()
    End Sub


    ''' <summary>
    ''' Enables only the position boxes for the chosen mode, parses them into myRollup, and reloads
    ''' the lists when the input is valid. Non-numeric text, or a value of zero or below, is cleared
    ''' and counts as failure. Failure resets myRollup to a new CARollUp and skips the reload; for
    ''' example, middle mode with start "2" and end "0" clears the end box and resets myRollup.
    ''' </summary>
    Sub applyrollups()
        Dim rollupstart As Integer
        Dim rollupEnd As Integer
        ' The prior value is saved and restored rather than cleared, so a caller that already set
        ' amProcessing keeps it set.
        Dim wasPorcessing As Boolean = amProcessing
        amProcessing = True

        Dim worked As Boolean = True
        If norollUp.Checked Then
            myRollup = New CARollUp
            StartRollupEnd.Enabled = False
            EndRollupStart.Enabled = False
            MidrollupStart.Enabled = False
            MidrollupEnd.Enabled = False
        ElseIf StartRollUp.Checked Then
            StartRollupEnd.Enabled = True
            EndRollupStart.Enabled = False
            MidrollupStart.Enabled = False
            MidrollupEnd.Enabled = False
            If IsNumeric(StartRollupEnd.Text) Then
                rollupstart = CInt(StartRollupEnd.Text)
                If rollupstart <= 0 Then
                    StartRollupEnd.Text = ""
                    worked = False
                Else
                    myRollup.SetStartRollup(rollupstart)
                End If

            Else
                ' Empty text in start mode is not a failure: myRollup is left unchanged and the
                ' lists are still reloaded.
                If StartRollupEnd.Text <> "" Then
                    StartRollupEnd.Text = ""
                    worked = False

                End If
            End If

        ElseIf finishRollup.Checked Then
            StartRollupEnd.Enabled = False
            EndRollupStart.Enabled = True
            MidrollupStart.Enabled = False
            MidrollupEnd.Enabled = False

            If IsNumeric(EndRollupStart.Text) Then
                rollupstart = CInt(EndRollupStart.Text)
                If rollupstart <= 0 Then
                    EndRollupStart.Text = ""
                    worked = False
                Else
                    myRollup.SetEndRollup(rollupstart)
                End If
            Else
                If EndRollupStart.Text <> "" Then
                    EndRollupStart.Text = ""
                    worked = False

                End If
            End If
        ElseIf MiddleRollup.Checked Then
            StartRollupEnd.Enabled = False
            EndRollupStart.Enabled = False
            MidrollupStart.Enabled = True
            MidrollupEnd.Enabled = True

            ' Middle mode needs both bounds, so an empty box also fails. SetMiddleRollup is called
            ' only once both bounds are positive.
            If IsNumeric(MidrollupStart.Text) Then
                rollupstart = CInt(MidrollupStart.Text)
                If rollupstart <= 0 Then
                    MidrollupStart.Text = ""
                    worked = False
                End If
            Else
                If MidrollupStart.Text <> "" Then
                    MidrollupStart.Text = ""
                    worked = False
                Else
                    worked = False
                End If
            End If
            If IsNumeric(MidrollupEnd.Text) Then
                rollupEnd = CInt(MidrollupEnd.Text)
                If rollupEnd <= 0 Then
                    MidrollupEnd.Text = ""
                    worked = False
                End If
            Else
                If MidrollupEnd.Text <> "" Then
                    MidrollupEnd.Text = ""
                    worked = False
                Else
                    worked = False
                End If
            End If
            If worked Then
                myRollup.SetMiddleRollup(rollupstart, rollupEnd)
            End If
        End If
        ' Clearing a bad box above raises TextChanged, which re-arms inputtimer, so the next tick
        ' runs this again with the emptied text.
        If worked Then
            ReloadCombos()
        Else
            myRollup = New CARollUp
        End If
        amProcessing = wasPorcessing

    End Sub
    ''' <summary>
    ''' Operator indexes 2 and up switch PrimaryList to a free-text box and clear it. Lower indexes
    ''' switch back to a pick list with "All" selected. The style decides how FilterPrimary reads
    ''' and writes the value.
    ''' </summary>
    Private Sub PrimaryFilterOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimaryFilterOptions.SelectedIndexChanged

        'Check if text requires and allows ditect text entry and UX
        If PrimaryFilterOptions.SelectedIndex >= 2 Then
            PrimaryList.DropDownStyle = ComboBoxStyle.Simple
            PrimaryList.Text = ""
        Else
            PrimaryList.DropDownStyle = ComboBoxStyle.DropDownList
            PrimaryList.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Same style switch for SecondaryList, which filterSecondary relies on.
    ''' </summary>
    Private Sub SecondaryFilterOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondaryFilterOptions.SelectedIndexChanged

        'Check if text requires and allows ditect text entry and UX
        If SecondaryFilterOptions.SelectedIndex >= 2 Then
            SecondaryList.DropDownStyle = ComboBoxStyle.Simple
            SecondaryList.Text = ""
        Else
            SecondaryList.DropDownStyle = ComboBoxStyle.DropDownList
            SecondaryList.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Applies any rollup text still waiting on inputtimer, so it takes effect before the dialog
    ''' closes.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If inputtimer.Enabled = True Then
            inputtimer.Enabled = False
            applyrollups()
        End If

        If CostConversion AndAlso Not IsNumeric(ConversionRate.Text) Then
            MsgBox("Currency conversion value is not a number")
            ' Setting DialogResult to None keeps the dialog open after the message, so the user
            ' can correct the value.
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If
        If enableWBSRollup.Checked AndAlso Not IsNumeric(NumWbsRollupLevel.Text) Then
            MsgBox("WBS Rollup level is not a number")
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If
        If UseCriticalPath.Checked AndAlso Not IsNumeric(CriticalFloat.Text) Then
            MsgBox("Critical Path float value is not a number")
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' The timer is disabled before applying, so it fires only once after typing arms it.
    ''' </summary>
    Private Sub inputtimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inputtimer.Tick
        inputtimer.Enabled = False
        applyrollups()

    End Sub

    ''' <summary>
    ''' Typing in a rollup or critical-float box only arms inputtimer; the parse and reload happen
    ''' on its tick. CriticalFloat shares this path, so a new float value also reloads the lists
    ''' through applyrollups.
    ''' </summary>
    Private Sub StartRollupEnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartRollupEnd.TextChanged, EndRollupStart.TextChanged, MidrollupStart.TextChanged, MidrollupEnd.TextChanged, CriticalFloat.TextChanged
        inputtimer.Enabled = True
    End Sub

    Private Sub UseCostConversion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseCostConversion.CheckedChanged
        ConversionRate.Enabled = UseCostConversion.Checked

    End Sub

    Private Sub enableWBSRollup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enableWBSRollup.CheckedChanged
        NumWbsRollupLevel.Enabled = enableWBSRollup.Checked
    End Sub

    ''' <summary>
    ''' The float box is editable only while the critical-path filter is checked.
    ''' </summary>
    Private Sub UseCriticalPath_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseCriticalPath.CheckedChanged
        CriticalFloat.Enabled = UseCriticalPath.Checked
        If Not UseCriticalPath.Enabled Then CriticalFloat.Text = "0"
    End Sub

    ''' <summary>
    ''' The report field affects both the rollup captions and the metadata queries, so both are
    ''' refreshed.
    ''' </summary>
    Private Sub ReportFieldFieldCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFieldCombo.SelectedIndexChanged
        AdjsutFieldNames()
        ReloadCombos()

    End Sub


    ''' <summary>
    ''' Captions take the report field's grouping name; for example, a name "F" gives "F Rollup" and
    ''' "No F Rollup".
    ''' </summary>
    Private Sub AdjsutFieldNames()
        Dim fieldname As String = GetGroupingfieldName(Me.ReportField)
        RollupBox.Text = fieldname & " Rollup"
        norollUp.Text = "No " & fieldname & " Rollup"
        RollupLabel2.Text = "characters of " & fieldname
        RollUpLabel3.Text = RollupLabel2.Text
    End Sub

#Region " FilterChanged "
    ''' <summary>
    ''' Set by FilterChanged only for the length of one ReloadCombos, when a field or operator combo
    ''' changed. They tell ReloadCombos not to re-append the old selection for a NotEqual filter.
    ''' </summary>
    Protected IgnorePrevious1 As Boolean = False
    Protected ignorePrevious2 As Boolean = False

    ''' <summary>
    ''' Handles TextChanged for every filter control and is attached in the constructor. The
    ''' amProcessing guard drops events raised while ReloadCombos refills the lists, which would
    ''' otherwise start a reload from inside the reload.
    ''' </summary>
    Private Sub FilterChanged(ByVal sender As Object, ByVal e As EventArgs)
        If amProcessing Then Exit Sub
        amProcessing = True

        If sender Is PrimaryFilterFieldCombo Or sender Is PrimaryFilterOptions Then
            IgnorePrevious1 = True
        End If
        If sender Is SecondaryFilterFieldCombo Or sender Is SecondaryFilterOptions Then
            ignorePrevious2 = True
        End If

        ReloadCombos()
        amProcessing = False
        ' The flags are reset after each reload, so a later value-only change keeps the NotEqual
        ' re-append behaviour.
        IgnorePrevious1 = False
        ignorePrevious2 = False
    End Sub
#End Region


    ''' <summary>
    ''' The PV percent option is usable only when proportional is off, matching the inverted
    ''' PercentComplete.
    ''' </summary>
    Private Sub UseProprtional_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseProprtional.CheckedChanged
        UsePVPercentBox.Enabled = Not UseProprtional.Checked
    End Sub

    ''' <summary>
    ''' The staffing rate box is editable only while staffing is checked; StaffingRate still reads
    ''' it either way.
    ''' </summary>
    Private Sub UseManpowerBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UseStaffingBox.CheckedChanged
        StaffingRateBox.Enabled = UseStaffingBox.Checked
    End Sub

End Class
