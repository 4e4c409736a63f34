''' <summary>
''' A panel that converts a CalculationOptions value to and from its filter, unit-scale and checkbox
''' controls. Setting Options stores the incoming object and pushes each part into the controls
''' through private properties. Reading Options builds a new object from the controls and carries
''' EstimateData over from the stored one. ReloadCombos refills the primary and secondary value
''' lists from the calculation's metadata for the current filters and rollup, and keeps the earlier
''' selection or caret position. The constructor sets the calculation before the first reload and
''' then routes TextChanged on the filter controls to FilterChanged, whose flag stops a reload from
''' setting off another reload through the control changes it makes.
''' </summary>
Friend Class ReportOptionsLite
    ''' <summary>
    ''' Supplies the metadata and descriptions for the value lists; while it is Nothing,
    ''' ReloadCombos returns without touching the lists.
    ''' </summary>
    Protected CalcRef As Calculation = Nothing

    Public Sub disablehistorical()

    End Sub

    Protected Property MyCalc() As Calculation
        Get
            If CalcRef Is Nothing Then
                Return Nothing
            Else
                Return CalcRef
            End If
        End Get
        Set(ByVal value As Calculation)
            CalcRef = value
        End Set
    End Property
    ''' <summary>
    ''' The getter creates a fresh CalculationOptions on each read from the current control state,
    ''' so changing the returned object does not change the controls.
    ''' </summary>
    Public Property Options() As CalculationOptions
        Get
            Dim out As New CalculationOptions
            out.Filter = FilterType
            out.CostUnits = CostUnits
            out.WorkUnits = WorkUnits
            out.QtyUnits = QtyUnits
            out.rollup = rollup
            out.PercentComplete = PercentComplete
            out.silenceRollups = silenceRollups

            ' No control on this panel holds EstimateData, so it comes from the object last
            ' assigned through the setter.
            out.EstimateData = oldOptions.EstimateData

            Return out
        End Get
        Set(ByVal value As CalculationOptions)
            ' Stored so that later reads of Options can return the same EstimateData.
            oldOptions = value
            ' Each assignment below writes to a control, and after the constructor has run, those
            ' control changes raise TextChanged, which reaches FilterChanged and reloads the
            ' lists.
            FilterType = value.Filter
            CostUnits = value.CostUnits
            WorkUnits = value.WorkUnits
            QtyUnits = value.QtyUnits
            rollup = value.rollup
            PercentComplete = value.PercentComplete
            silenceRollups = value.silenceRollups
        End Set
    End Property


    ''' <summary>
    ''' The combo index is cast directly to CAfieldType, so the combo's items must follow the enum's
    ''' order; for example, index 2 means enum value 2. With nothing selected the field reads as CA.
    ''' </summary>
    Private Property PrimaryFilterField() As CAfieldType
        Get
            If PrimaryFilterFieldCombo.SelectedIndex = -1 Then
                Return CAfieldType.CA
            Else
                Return CType(PrimaryFilterFieldCombo.SelectedIndex, CAfieldType)
            End If
        End Get
        Set(ByVal value As CAfieldType)
            PrimaryFilterFieldCombo.SelectedIndex = CType(value, Integer)
        End Set
    End Property


    ''' <summary>
    ''' The option combo's index and the CAFilter value are the same number in both directions.
    ''' </summary>
    Private Property FilterPrimarytype() As CAFilter
        Get
            Return CType(Me.PrimaryFilterOptions.SelectedIndex, CAFilter)
        End Get
        Set(ByVal Value As CAFilter)
            PrimaryFilterOptions.SelectedIndex = Value
        End Set
    End Property


    Private Property FilterPrimary() As String
        Get
            ' In list mode, index 0 is the "All" entry that ReloadCombos adds, so both that entry
            ' and having no selection mean an empty filter text.
            If PrimaryList.DropDownStyle = ComboBoxStyle.DropDownList Then

                If PrimaryList.SelectedItem Is Nothing Then
                    Return ""
                ElseIf PrimaryList.SelectedIndex = 0 Then
                    Return ""
                Else
                    Return CType(PrimaryList.SelectedItem, CAtwoItemList).Value.ToString
                End If
            Else
                ' In Simple (free-text) mode, whatever the user typed is the filter text.
                Return PrimaryList.Text
            End If
        End Get
        Set(ByVal Value As String)
            ' The match ignores case and surrounding spaces and starts at index 1 to skip "All";
            ' for example, " abc " selects the item whose Value is "ABC". An empty value, or a
            ' value with no match, falls back to "All".
            If PrimaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
                If Value = "" Then
                    PrimaryList.SelectedIndex = 0
                Else
                    For x As Integer = 1 To PrimaryList.Items.Count - 1
                        If UCase(Trim(CType(PrimaryList.Items(x), CAtwoItemList).Value.ToString)) = UCase(Trim(Value)) Then
                            PrimaryList.SelectedIndex = x
                            ' Stopping at the first match means that, among duplicate values, the
                            ' earliest item is selected.
                            Exit Property
                        End If
                    Next
                    PrimaryList.SelectedIndex = 0
                End If
            Else
                PrimaryList.Text = Value
            End If

        End Set
    End Property

    ''' <summary>
    ''' Works the same way as PrimaryFilterField, except that with no selection it defaults to OBS.
    ''' </summary>
    Private Property SecondaryFilterField() As CAfieldType
        Get
            If SecondaryFilterFieldCombo.SelectedIndex = -1 Then
                Return CAfieldType.OBS
            Else
                Return CType(SecondaryFilterFieldCombo.SelectedIndex, CAfieldType)
            End If
        End Get
        Set(ByVal value As CAfieldType)
            SecondaryFilterFieldCombo.SelectedIndex = CType(value, Integer)
        End Set
    End Property


    Private Property FilterSecondaryType() As CAFilter
        Get
            Return CType(SecondaryFilterOptions.SelectedIndex, CAFilter)
        End Get
        Set(ByVal Value As CAFilter)
            SecondaryFilterOptions.SelectedIndex = Value
        End Set
    End Property


    ''' <summary>
    ''' Follows the same rules as FilterPrimary, applied to the secondary list.
    ''' </summary>
    Private Property filterSecondary() As String
        Get
            If SecondaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
                If SecondaryList.SelectedItem Is Nothing Then
                    Return ""
                ElseIf SecondaryList.SelectedIndex = 0 Then
                    Return ""
                Else
                    Return CType(SecondaryList.SelectedItem, CAtwoItemList).Value.ToString
                End If
            Else
                Return SecondaryList.Text
            End If
        End Get
        Set(ByVal Value As String)

            If SecondaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
                If Value = "" Then
                    SecondaryList.SelectedIndex = 0
                Else
                    For x As Integer = 1 To SecondaryList.Items.Count - 1
                        If UCase(Trim(CType(SecondaryList.Items(x), CAtwoItemList).Value.ToString)) = UCase(Trim(Value)) Then
                            SecondaryList.SelectedIndex = x
                            Exit Property
                        End If
                    Next
                    SecondaryList.SelectedIndex = 0
                End If
            Else
                SecondaryList.Text = Value
            End If

        End Set
    End Property


    ''' <summary>
    ''' The WBS filter is always free text and has no list to match against.
    ''' </summary>
    Private Property filterWBS() As String
        Get
            Return WBSfilter.Text
        End Get
        Set(ByVal Value As String)
            WBSfilter.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns a new Filters snapshot that is read from the controls each time.
    ''' </summary>
    Private Property FilterType() As Filters
        Get
            Dim out As New Filters
            out.PrimaryFilterField = PrimaryFilterField
            out.PrimaryFilterType = FilterPrimarytype
            out.PrimaryFilterText = FilterPrimary


            out.SecondaryFilterField = SecondaryFilterField
            out.SecondaryFiltertype = FilterSecondaryType
            out.SecondaryFilterText = filterSecondary
            out.WBSfilter = filterWBS

            Return out
        End Get
        Set(ByVal value As Filters)
            ' The filter field and type are set before the text, because setting the type raises
            ' SelectedIndexChanged, which changes the list style and clears or resets the list;
            ' text set earlier would be lost.
            PrimaryFilterField = value.PrimaryFilterField
            FilterPrimarytype = value.PrimaryFilterType
            FilterPrimary = value.PrimaryFilterText


            SecondaryFilterField = value.SecondaryFilterField
            FilterSecondaryType = value.SecondaryFiltertype
            filterSecondary = value.SecondaryFilterText
            filterWBS = value.WBSfilter
        End Set
    End Property
    ''' <summary>
    ''' Cost, work and quantity each read their own combo through the shared Units mapping.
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
    ''' Indexes 0 to 3 map to Units, Hundreds, Thousands and Millions. Any other index, including -1
    ''' for no selection, throws, so each unit combo needs a selection before Options is read.
    ''' </summary>
    Private Property Units(ByVal unitCombo As ComboBox) As UnitScale
        Get
            Select Case unitCombo.SelectedIndex
                Case 0
                    Return EVEngine.UnitScale.Units
                Case 1
                    Return EVEngine.UnitScale.Hundreds
                Case 2
                    Return EVEngine.UnitScale.Thousands
                Case 3
                    Return EVEngine.UnitScale.Millions
                Case Else
                    Throw New Exception("Invalid Select Index")
            End Select
        End Get
        Set(ByVal value As UnitScale)
            ' An enum value outside the four cases leaves the combo as it was.
            Select Case value
                Case EVEngine.UnitScale.Units
                    unitCombo.SelectedIndex = 0
                Case EVEngine.UnitScale.Hundreds
                    unitCombo.SelectedIndex = 1
                Case EVEngine.UnitScale.Thousands
                    unitCombo.SelectedIndex = 2
                Case EVEngine.UnitScale.Millions
                    unitCombo.SelectedIndex = 3
            End Select
        End Set
    End Property
    ''' <summary>
    ''' No control shows the rollup; the value is kept here, passed through Options, and given to
    ''' the metadata query in ReloadCombos.
    ''' </summary>
    Protected myRollup As New CARollUp
    Private Property rollup() As CARollUp
        Get
            Return myRollup
        End Get
        Set(ByVal value As CARollUp)
            myRollup = value
        End Set
    End Property

    ''' <summary>
    ''' The checkbox is inverted: PercentComplete is True when UseProprtional is unchecked.
    ''' </summary>
    Private Property PercentComplete() As Boolean
        Get
            Return Not Me.UseProprtional.Checked
        End Get
        Set(ByVal value As Boolean)
            UseProprtional.Checked = Not value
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
    ''' The primary and secondary lists are each rebuilt in four steps: remember the current choice,
    ''' clear the list, add "All", the metadata values and possibly "Unspecified", then restore the
    ''' choice.
    ''' </summary>
    Protected Sub ReloadCombos()
        Dim listNames As List(Of String)
        Dim SecondaryListNames As List(Of String)
        Dim CAListTemp As OBSCollection = Nothing
        Dim OBSlistTemp As OBSCollection = Nothing
        Dim listy As String = ""
        Dim listName, description As String
        Dim x As Integer
        Dim oldStart, oldSelection As Integer

        ' Only the rollup is copied into these options, and its ReportingField is passed to
        ' GetList as the new object provides it.
        Dim calcOptions As New CalculationOptions

        If MyCalc Is Nothing Then
            Exit Sub
        End If
        listy = ""

        ' Both metadata queries also take the current FilterType, so each list's contents depend
        ' on both filters as well as on the rollup.
        calcOptions.rollup = rollup

        '------------------------------------------------------
        'reload the primary list
        '------------------------------------------------------
        listNames = MyCalc.myMetaData.GetList(FilterType, PrimaryFilterField, calcOptions, calcOptions.ReportingField)


        'remember where we were in the list
        If PrimaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
            ' List mode remembers the selected Value so it can be found again after the refill;
            ' text mode remembers the caret position and selection length instead.
            If PrimaryList.SelectedIndex = -1 Then
                listy = ""
            Else
                listy = CType(PrimaryList.SelectedItem, CAtwoItemList).Value.ToString
            End If
            oldStart = 0
            oldSelection = 0
        Else
            oldStart = PrimaryList.SelectionStart
            oldSelection = PrimaryList.SelectionLength
        End If

        PrimaryList.Items.Clear()
        ' Looks up descriptions for the chosen field so that items show a description while their
        ' value stays the raw name.
        CAListTemp = OBSCollection.CAContainerFactory(PrimaryFilterField)
        PrimaryList.ValueMember = "Value"
        PrimaryList.DisplayMember = "Display"

        ' Index 0 always holds the "All" entry with an empty value, which matches the empty result
        ' FilterPrimary gives for index 0.
        PrimaryList.Items.Add(New CAtwoItemList("All " & GetGroupingfieldName(PrimaryFilterField), ""))


        For Each listName In listNames
            ' An empty name from the metadata becomes an "Unspecified" entry whose value is the
            ' marker "~*~", so it can be chosen and told apart from the empty "All" value.
            If listName = "" Then
                PrimaryList.Items.Add(New CAtwoItemList("Unspecified " & GetGroupingfieldName(PrimaryFilterField), "~*~"))
                description = "Unspecified"
            Else
                description = CAListTemp.getCADetails(listName).description
                PrimaryList.Items.Add(New CAtwoItemList(description, listName))
            End If
        Next

        ' The search starts at "All" and does not stop early, so the last item with the remembered
        ' value wins. For example, if "X" was selected and the new list is All, Unspecified, X,
        ' index 2 is selected again; if "X" is gone, "All" stays selected.
        If PrimaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
            PrimaryList.SelectedIndex = 0
            For x = 0 To PrimaryList.Items.Count - 1
                If CType(PrimaryList.Items(x), CAtwoItemList).Value.ToString = listy Then
                    PrimaryList.SelectedIndex = x
                End If
            Next
        Else
            ' In text mode the typed text is kept and only the caret and selection are put back.
            PrimaryList.SelectionStart = oldStart
            PrimaryList.SelectionLength = oldSelection
        End If
        SetDropdownWidth(PrimaryList)

        '------------------------------------------------------
        'reload the secondary list
        '------------------------------------------------------



        listy = ""


        'remember where we were in the list
        If SecondaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
            If SecondaryList.SelectedIndex = -1 Then
                listy = ""
            Else
                listy = CType(SecondaryList.SelectedItem, CAtwoItemList).Value.ToString
            End If
            oldStart = 0
            oldSelection = 0
        Else
            oldStart = SecondaryList.SelectionStart
            oldSelection = SecondaryList.SelectionLength
        End If

        ' The secondary list is rebuilt the same way as the primary list, with the value query
        ' made after the list is cleared.
        SecondaryList.Items.Clear()
        SecondaryList.ValueMember = "Value"
        SecondaryList.DisplayMember = "Display"

        If OBSlistTemp Is Nothing Then
            ' This container supplies the secondary field's descriptions, as CAListTemp does for
            ' the primary field.
            OBSlistTemp = OBSCollection.CAContainerFactory(SecondaryFilterField)
        End If

        SecondaryList.Items.Add(New CAtwoItemList("All " & GetGroupingfieldName(SecondaryFilterField), ""))

        SecondaryListNames = MyCalc.myMetaData.GetList(FilterType, SecondaryFilterField, calcOptions, calcOptions.ReportingField)

        For Each listName In SecondaryListNames
            If listName = "" Then
                SecondaryList.Items.Add(New CAtwoItemList("Unspecified " & GetGroupingfieldName(SecondaryFilterField), "~*~"))
                description = "Unspecified"
            Else
                description = OBSlistTemp.getCADetails(listName).description

                SecondaryList.Items.Add(New CAtwoItemList(description, listName))
            End If
        Next
        SetDropdownWidth(SecondaryList)

        ' As with the primary list, the last item matching the remembered value is selected, and
        ' "All" remains selected when nothing matches.
        If SecondaryList.DropDownStyle = ComboBoxStyle.DropDownList Then
            SecondaryList.SelectedIndex = 0
            For x = 0 To SecondaryList.Items.Count - 1
                If CType(SecondaryList.Items(x), CAtwoItemList).Value.ToString = listy Then
                    SecondaryList.SelectedIndex = x
                End If
            Next
        Else
            SecondaryList.SelectionStart = oldStart
            SecondaryList.SelectionLength = oldSelection
        End If

    End Sub

    ''' <summary>
    ''' The constructor needs a Calculation; ReloadCombos does nothing without one.
    ''' </summary>
    Public Sub New(ByVal calc As Calculation)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' MyCalc has to be assigned before the first ReloadCombos call, or that call would return
        ' with the lists still empty.
        MyCalc = calc
        ' Add any initialization after the InitializeComponent() call.
        ReloadCombos()

        ' Setting these to 0 raises SelectedIndexChanged, which puts both lists in list mode with
        ' "All" selected.
        Me.PrimaryFilterOptions.SelectedIndex = 0
        Me.SecondaryFilterOptions.SelectedIndex = 0

        ' The handlers are attached last so that the changes made during startup do not start
        ' extra reloads.
        AddHandler Me.PrimaryFilterFieldCombo.TextChanged, AddressOf FilterChanged
        AddHandler Me.SecondaryFilterFieldCombo.TextChanged, AddressOf FilterChanged
        AddHandler Me.PrimaryFilterOptions.TextChanged, AddressOf FilterChanged
        AddHandler Me.SecondaryFilterOptions.TextChanged, AddressOf FilterChanged
        AddHandler Me.PrimaryList.TextChanged, AddressOf FilterChanged
        AddHandler Me.SecondaryList.TextChanged, AddressOf FilterChanged
        AddHandler Me.WBSfilter.TextChanged, AddressOf FilterChanged
    End Sub

    Private Sub PrimaryFilterOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimaryFilterOptions.SelectedIndexChanged
        ' Options 0 and 1 pick a value from the list, while index 2 and above switch to a
        ' free-text box that starts out empty.
        If PrimaryFilterOptions.SelectedIndex >= 2 Then
            PrimaryList.DropDownStyle = ComboBoxStyle.Simple
            PrimaryList.Text = ""
        Else
            PrimaryList.DropDownStyle = ComboBoxStyle.DropDownList
            PrimaryList.SelectedIndex = 0
        End If
    End Sub
    Private Sub SecondaryFilterOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondaryFilterOptions.SelectedIndexChanged
        If SecondaryFilterOptions.SelectedIndex >= 2 Then
            SecondaryList.DropDownStyle = ComboBoxStyle.Simple
            SecondaryList.Text = ""
        Else
            SecondaryList.DropDownStyle = ComboBoxStyle.DropDownList
            SecondaryList.SelectedIndex = 0
        End If
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

    End Sub

    ''' <summary>
    ''' ReloadCombos changes items and selections on controls whose TextChanged events lead back
    ''' here; this flag makes those nested calls return at once.
    ''' </summary>
    Private amProcessing As Boolean
    Private Sub FilterChanged(sender As Object, e As EventArgs)
        If amProcessing Then
            Exit Sub
        End If
        amProcessing = True
        ReloadCombos()
        amProcessing = False

    End Sub

    ''' <summary>
    ''' Holds the object last assigned to Options and is the source of EstimateData when Options is
    ''' read.
    ''' </summary>
    Private oldOptions As CalculationOptions
End Class
