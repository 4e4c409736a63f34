' Drives a record-at-a-time editor over the rows of an Excel worksheet. Each row from 2 downwards
' is one record, and its numbered columns are bound to text boxes, date pickers, combo boxes and a
' check box on the form. setupForm loads the lookup lists and the first row, then hooks each
' editable control's Leave event to Data_TextChanged. That handler turns the control back into its
' column number, validates and formats the value with writefield, writes it to the cell and
' re-reads the whole row with readline. readline and the read helpers turn cell contents into
' control state while the updating flag is set, so their own changes are not written back.
' UpdateRate uses the selected resource's type and rate to decide which cost, work and quantity
' totals stay editable and whether cost totals are derived as rate times work or quantity.
Imports Microsoft.Office.Interop.Excel

Friend Class DataEntryForm
    ''' <summary>
    ''' Worksheet being edited. It is set in setupForm from file.datasheet and used by every read
    ''' and write helper, so setupForm must run before any other member.
    ''' </summary>
    Private currentsheet As Worksheet
    ''' <summary>
    ''' Worksheet row shown in the form. All cell reads and writes target it, and readline only
    ''' moves it to rows 2 and above.
    ''' </summary>
    Private currentrow As Integer
    Private UsingScheduleOfRates As Boolean = False
    Private updating As Boolean = False
    ''' <summary>
    ''' True while cost totals are derived from work or quantity times currentRate. Only UpdateRate
    ''' sets it, and it is checked after every edit to trigger recalculateRates.
    ''' </summary>
    Private UseRate As Boolean = False
    ''' <summary>
    ''' Type and rate of the resource last examined by UpdateRate. The next call compares the type
    ''' to tell whether the resource kind has changed.
    ''' </summary>
    Private currentRateType As ResourceInfo.ResourceType
    Private currentRate As Double
    ''' <summary>
    ''' Kept from setupForm. readline calls its default indexer on the current and following row to
    ''' decide whether Next and Insert are enabled.
    ''' </summary>
    Private MyFile As evefile

    ''' <summary>
    ''' Returns False without touching the form when the resource containers report errors.
    ''' Otherwise it fills the lookup lists, shows row 2 and wires the edit handlers. Each call adds
    ''' another full set of Leave handlers, so one call per form instance is needed for each edit to
    ''' be written only once.
    ''' </summary>
    Public Function setupForm(ByVal file As evefile) As Boolean
        Dim CAlist As ErrorList
        Dim CalcOptions As CalculationOptions

        ' Initialize the resource containers
        ' If there is a problem then fail the setup.
        CalcOptions = New CalculationOptions
        ' Stop at the first error so that a bad file fails the setup instead of loading partial
        ' lists.
        CalcOptions.continueOnError = False
        CAlist = OBSCollection.init(file, CalcOptions)
        If CAlist IsNot Nothing AndAlso CAlist.HasErrors Then
            MsgBox("There is an error in the data. Please run validate data", , "EVEngine")
            Return False
        End If

        Me.MyFile = file

        ' Addd the list of resources to each control
        Call Me.populatecombos(Me.CA, CAfieldType.CA)
        Call Me.populatecombos(Me.OBS, CAfieldType.OBS)
        Call Me.populatecombos(Me.Resource, CAfieldType.Resource)
        Call Me.populatecombos(Me.Stage, CAfieldType.Stage)
        Call Me.populatecombos(Me.Area, CAfieldType.Area)
        Call Me.populatecombos(Me.User1, CAfieldType.User1)
        Call Me.populatecombos(Me.User2, CAfieldType.User2)
        Call Me.populatecombos(Me.project, CAfieldType.Project)
        Call Me.populateProfilecombos(Me.Profile)

        ' currentsheet must be set before readline below. The combos above must already be filled,
        ' because readComboField searches their items for the cell value.
        currentsheet = file.datasheet
        currentsheet.Activate()

        ' The data starts on row 2
        Me.currentrow = 2

        ' Read row 2, and place the data in the form
        Me.readline(Me.currentrow)

        ' Setup the handler to update the sheet from the form values
        ' when a value changes
        AddHandler Me.project.Leave, AddressOf Me.Data_TextChanged
        ' Writes are tied to Leave, so a cell is written once when focus moves off a control, not
        ' on each keystroke. The handlers are attached only after the first row has been read.
        AddHandler Me.uid.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.Level.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.Description.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.PercentC.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.PercentW.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.PercentQ.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.StartDate.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.EndDate.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.BaselineStart.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.BaselineEnd.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.Baseline2Start.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.Baseline2End.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.LateStart.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.LateEnd.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.BAC.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.BAC2.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.EAC.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.SP.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.CostVariation.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.SPVariation.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.BACW.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.BACW2.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.EACW.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.WorkVariation.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.BACQ.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.BACQ2.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.EACQ.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.QtyVariation.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.QtyUnit.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.WBS.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.CA.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.OBS.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.Resource.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.Stage.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.Area.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.User1.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.User2.Leave, AddressOf Me.Data_TextChanged
        AddHandler Me.Profile.Leave, AddressOf Me.Data_TextChanged

        Return True
    End Function

    ' Populate combo list with values from the column
    Private Sub populatecombos(ByVal combo As System.Windows.Forms.ComboBox, ByVal field As CAfieldType)
        Dim CA As OBSCollection ' collection of CAs
        Dim item As TwoItemList ' individual CA
        Dim collection As TwoItemList() ' list of values

        ' The container comes from CAContainerFactory for the given field type, and setupForm
        ' calls OBSCollection.init before this runs. Items are added in the order GetTwoItemList
        ' returns them.
        CA = OBSCollection.CAContainerFactory(field)

        collection = CA.GetTwoItemList()
        For Each item In collection
            combo.Items.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' Fills the profile combo from one string of entries separated by '!', each holding two parts
    ''' separated by '~'. The second part is the first TwoItemList argument and the first part the
    ''' second, so 'a~b!c~d' adds TwoItemList('b','a') and TwoItemList('d','c'). An entry without
    ''' '~' makes splitname(1) out of range and throws.
    ''' </summary>
    Private Sub populateProfilecombos(ByVal combo As System.Windows.Forms.ComboBox)
        Dim profile As String
        Dim profilelist As String
        Dim splitlist() As String
        Dim splitname() As String
        Dim item As TwoItemList

        Dim profileobject As New Profiles()
        profilelist = profileobject.profileNames
        splitlist = Split(profilelist, "!")

        For Each profile In splitlist
            splitname = Split(profile, "~")
            item = New TwoItemList(splitname(1), splitname(0))
            combo.Items.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' Public entry for showing another row. readline ignores rows below 2 and blank rows, leaving
    ''' the form unchanged.
    ''' </summary>
    Public Sub setRow(ByVal row As Integer)
        Me.readline(row)
    End Sub

    ' readfield
    ' Read the field (denoted by column index) from the current row
    ' and set the value of the textbox
    Private Sub readfield(ByVal fieldx As Integer, ByVal field As System.Windows.Forms.TextBox)
        Dim ThisCell As Range
        Dim FieldType As valueType

        ' Reads from currentrow, not from the row readline was given, so readline must set
        ' currentrow before calling any read helper.
        ThisCell = DirectCast(currentsheet.Cells(currentrow, fieldx), Range)
        FieldType = getDataTypeForField(fieldx)

        ' An empty cell clears the box but leaves its Enabled state as it was. A filled cell
        ' enables the box.
        If ThisCell.Value Is Nothing Then
            field.Text = ""

        Else
            ' Format the field based on its type (as denoted by its column index)
            If FieldType = valueType.typeIndex Then
                field.Text = FormatIndex(CDbl(ThisCell.Value.ToString))
            ElseIf FieldType = valueType.typenumber Then
                ' CInt rounds half to even, so a cell holding 2.5 shows as 2 and one holding 3.5
                ' shows as 4.
                field.Text = CInt(ThisCell.Value.ToString).ToString()
            ElseIf FieldType = valueType.typePercent Then
                ' Percent cells hold fractions, so 0.25 is shown as 25. This reverses the division
                ' by 100 in writefield.
                field.Text = FormatIndex(CDbl(ThisCell.Value.ToString) * 100)
            ElseIf FieldType = valueType.typeCost Then
                field.Text = FormatCost(CDbl(ThisCell.Value.ToString))
            ElseIf FieldType = valueType.typeWork Then
                ' FormatWork takes the raw cell string here, while the other numeric formats take
                ' a Double.
                field.Text = FormatWork(ThisCell.Value.ToString)
            ElseIf FieldType = valueType.typeQty Then
                field.Text = FormatQty(CDbl(ThisCell.Value.ToString))
            ElseIf FieldType = valueType.typeDate Then
                field.Text = FormatDate(CDate(ThisCell.Value.ToString))
            ElseIf FieldType = valueType.typeApostrophy Then
                field.Text = stripApostrophy(ThisCell.Value.ToString)
            ElseIf FieldType = valueType.typeUnformatted Then
                field.Text = ThisCell.Value.ToString()
            Else
                ' Any other type only raises a message and leaves the box text as it was.
                MsgBox("Unknown format")
            End If

            field.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows a date cell in a picker. Text that IsDate rejects, including an empty cell, sets the
    ''' picker to 1 January 2000 and writes that date back to the cell, so merely viewing a row can
    ''' change the sheet.
    ''' </summary>
    Private Sub readDateField(ByVal fieldx As Integer, ByVal field As System.Windows.Forms.DateTimePicker)
        Dim ThisCell As Range
        Dim value As String


        ThisCell = DirectCast(currentsheet.Cells(currentrow, fieldx), Range)

        If ThisCell.Value Is Nothing Then
            value = ""
        Else
            value = Trim(ThisCell.Value.ToString)
        End If

        If Not IsDate(value) Then
            field.Value = New Date(2000, 1, 1)
            writefield(fieldx, field.Value.ToString)
        Else
            field.Value = CDate(value)
        End If
    End Sub

    ''' <summary>
    ''' Selects the combo item whose Value matches the cell text, ignoring case and surrounding
    ''' spaces. A leading apostrophe is stripped first.
    ''' </summary>
    Private Sub readComboField(ByVal fieldx As Integer, ByVal field As System.Windows.Forms.ComboBox)
        Dim ThisCell As Range
        Dim value As String
        Dim item As TwoItemList
        Dim itemcount As Integer

        ThisCell = DirectCast(currentsheet.Cells(currentrow, fieldx), Range)

        If ThisCell.Value Is Nothing Then
            value = ""
        Else
            value = Trim(stripApostrophy(ThisCell.Value.ToString()))
        End If

        ' Special case, if profile is nothing make it "flat"
        If fieldx = 42 Then
            If Trim(value) = "" Then
                value = "flat"
            End If
        End If


        ' Search the combo field list to see if any item has the value
        ' that is in the row. Select that item.
        For itemcount = 0 To field.Items.Count - 1
            item = DirectCast(field.Items.Item(itemcount), TwoItemList)
            If LCase(value) = LCase(Trim(item.Value.ToString())) Then
                field.SelectedItem = item
                Exit Sub
            End If
        Next

        ' didnt find the value in the list. Add it to the list and select it.
        field.Items.Add(New CAtwoItemList("", value))
        field.SelectedIndex = field.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Checks the box only when the trimmed cell text is 'yes' in any letter case. An empty cell or
    ''' any other text clears it.
    ''' </summary>
    Private Sub readsummary(ByVal fieldx As Integer, ByVal field As System.Windows.Forms.CheckBox)
        Dim ThisCell As Range
        Dim value As String

        ThisCell = DirectCast(currentsheet.Cells(currentrow, fieldx), Range)

        If ThisCell.Value Is Nothing Then
            field.Checked = False
            Exit Sub
        End If

        value = LCase(Trim(ThisCell.Value.ToString()))
        If value = "yes" Then
            field.Checked = True
        Else
            field.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Maps cell text, trimmed and lower-cased, to a combo index: 0 for blank or 'none', 1 for
    ''' 'approved' or 'a', and 2 for 'not approved', 'n', 'unapproved' or 'u'. Any other text leaves
    ''' SelectedIndex as it was, so the previous row's choice stays shown.
    ''' </summary>
    Private Sub readVariation(ByVal fieldx As Integer, ByVal field As System.Windows.Forms.ComboBox)
        Dim ThisCell As Range
        Dim value As String

        ThisCell = DirectCast(currentsheet.Cells(currentrow, fieldx), Range)

        If ThisCell.Value Is Nothing Then
            field.SelectedIndex = 0
            Exit Sub
        End If

        value = ThisCell.Value.ToString()
        If Trim(value) = "" OrElse LCase(Trim(value)) = "none" Then
            field.SelectedIndex = 0
        ElseIf LCase(Trim(value)) = "approved" Or LCase(Trim(value)) = "a" Then
            field.SelectedIndex = 1
        ElseIf LCase(Trim(value)) = "not approved" Or LCase(Trim(value)) = "n" Or LCase(Trim(value)) = "unapproved" Or LCase(Trim(value)) = "u" Then
            field.SelectedIndex = 2
        End If
    End Sub

    ''' <summary>
    ''' Gives the formatting type for a worksheet column. Columns with no Return reach the throw,
    ''' including 4, 32, 41 and any column outside 1 to 42. Columns 4 and 32 are read and written by
    ''' their own helpers instead of readfield and writefield.
    ''' </summary>
    Public Function getDataTypeForField(ByVal field As Integer) As valueType
        Select Case field
            Case 1
                Return valueType.typeUnformatted
            Case 2
                Return valueType.typeUnformatted
            Case 3
                Return valueType.typenumber
            Case 4
                Exit Select
            Case 5
                Return valueType.typeUnformatted
            Case 6,7,8,9,10,11,12,13
                Return valueType.typeDate
            Case 14, 21, 26
                Return valueType.typePercent
            Case 15,16,17,18,19,20
                Return valueType.typeCost
            Case 22,23,24,25
                Return valueType.typeWork
            Case 27,28,29,30
                Return valueType.typeQty
            Case 31
                Return valueType.typeUnformatted
            Case 33
                Return valueType.typeUnformatted
            Case 34
                Return valueType.typeApostrophy
            Case 35
                Return valueType.typeApostrophy
            Case 36
                Return valueType.typeUnformatted
            Case 37
                Return valueType.typeApostrophy
            Case 38
                Return valueType.typeApostrophy
            Case 39
                Return valueType.typeApostrophy
            Case 40
                Return valueType.typeApostrophy
            Case 42
                Return valueType.typeUnformatted
        End Select
        Throw New System.Exception("Invalid field")
    End Function

    ''' <summary>
    ''' Column 42 is checked first because getDataTypeForCombo has no case for it. Any other column
    ''' counts as a combo only when getDataTypeForCombo does not throw, so 34 gives True and 5 gives
    ''' False.
    ''' </summary>
    Public Function iscombofield(ByVal field As Integer) As Boolean
        If field = 42 Then
            Return True
        End If

        Dim ft As CAfieldType

        Try
            ft = getDataTypeForCombo(field)
            Return True
        Catch x As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps the combo columns, 1 and 34 to 40, to their lookup field types. Any other column
    ''' throws, which iscombofield relies on.
    ''' </summary>
    Public Function getDataTypeForCombo(ByVal field As Integer) As CAfieldType
        Select Case field
            Case 1
                Return CAfieldType.Project
            Case 34
                Return CAfieldType.CA
            Case 35
                Return CAfieldType.OBS
            Case 36
                Return CAfieldType.Resource
            Case 37
                Return CAfieldType.Stage
            Case 38
                Return CAfieldType.Area
            Case 39
                Return CAfieldType.User1
            Case 40
                Return CAfieldType.User2
            Case Else
                Throw New System.Exception("Invalid field")
        End Select
    End Function

    ''' <summary>
    ''' Validates and formats text for column fieldx and stores it in currentrow. When a numeric or
    ''' date value does not parse, it shows a message, returns False and leaves the cell untouched;
    ''' the caller then returns focus to the control.
    ''' </summary>
    Private Function writefield(ByVal fieldx As Integer, ByVal text As String) As Boolean
        Dim FieldType As valueType
        Dim Value As Double

        text = Trim(text)
        FieldType = getDataTypeForField(fieldx)

        If FieldType = valueType.typeApostrophy Then
            ' Apostrophe columns are stored through addApostrophe, which readfield and
            ' readComboField undo with stripApostrophy.
            text = addApostrophe(Trim(text))

        ElseIf FieldType = valueType.typeUnformatted Then
            ' Unformatted values are written as they are
        ElseIf FieldType = valueType.typenumber Then
            ' An empty numeric box is stored as 0 instead of being rejected. The same holds for
            ' the cost, work, quantity and percent branches below.
            If text = "" Then
                text = "0"
            End If

            If Not (IsNumeric(text)) Then
                MsgBox("The value in this field must be a number")
                Return False
            End If
            ' CInt rounds half to even, so '2.5' is stored as 2.
            text = Trim(CInt(text).ToString())
        ElseIf FieldType = valueType.typeCost Then
            If text = "" Then
                text = "0"
            End If

            If Not (IsNumeric(text)) Then
                MsgBox("The value in this field must be a number")
                Return False
            End If
            Value = CDbl(text)
            text = FormatCost(Value)
        ElseIf FieldType = valueType.typeWork Then
            If text = "" Then
                text = "0"
            End If

            If Not (IsNumeric(text)) Then
                MsgBox("The value in this field must be a number")
                Return False
            End If
            Value = CDbl(text)
            text = FormatWork(Value.ToString)
        ElseIf FieldType = valueType.typeQty Then
            If text = "" Then
                text = "0"
            End If

            If Not (IsNumeric(text)) Then
                MsgBox("The value in this field must be a number")
                Return False
            End If
            Value = CDbl(text)
            text = FormatQty(Value)
        ElseIf FieldType = valueType.typePercent Then
            If text = "" Then
                text = "0"
            End If

            If Not (IsNumeric(text)) Then
                MsgBox("The value in this field must be a number")
                Return False
            End If
            ' Percent is entered as a whole number and stored as a fraction, so 25 becomes
            ' FormatPercent(0.25).
            text = FormatPercent(CDbl(text) / 100)
        ElseIf FieldType = valueType.typeDate Then
            ' Dates have no empty default, so a cleared date is refused.
            If Not (IsDate(text)) Then
                MsgBox("The value in this field must be a date")
                Return False
            End If
            text = FormatDate(CDate(text))
        Else
            ' After this message the code still falls through and writes the trimmed text
            ' unchanged.
            MsgBox("Bad field type")
        End If

        CType(currentsheet.Cells(currentrow, fieldx), Range).Value = text
        Return True
    End Function

    ''' <summary>
    ''' Writes 'Yes' or 'No', which readsummary recognises, and returns True in both cases.
    ''' </summary>
    Private Function writeSummary(ByVal fieldx As Integer, ByVal value As Boolean) As Boolean
        Dim ThisCell As Range

        ThisCell = DirectCast(currentsheet.Cells(currentrow, fieldx), Range)

        If value Then
            ThisCell.Value = "Yes"
        Else
            ThisCell.Value = "No"
        End If
        Return True
    End Function

    ''' <summary>
    ''' Index 0 clears the cell, 1 writes 'Approved' and 2 writes 'Not Approved'. Any other index
    ''' leaves the cell as it was. Both written words are among those readVariation accepts.
    ''' </summary>
    Private Function writeVariation(ByVal fieldx As Integer, ByVal value As Integer) As Boolean
        Dim ThisCell As Range

        ThisCell = DirectCast(currentsheet.Cells(currentrow, fieldx), Range)

        If value = 0 Then
            ThisCell.Value = ""
        ElseIf value = 1 Then
            ThisCell.Value = "Approved"
        ElseIf value = 2 Then
            ThisCell.Value = "Not Approved"
        End If

        Return True
    End Function

    ''' <summary>
    ''' Moves to a row and shows it. Rows below 2 are ignored, and so is a row whose columns 1 to 3
    ''' are empty both in it and in the row above, so at most one blank row past the data can be
    ''' reached.
    ''' </summary>
    Public Sub readline(ByVal row As Integer)
        Dim rangex As Range

        If (row < 2) Then
            Exit Sub
        End If

        rangex = DirectCast(currentsheet.Cells(row, 3), Range)
        ' If data ends at row 10, row 11 is shown because row 10 has values. Row 12 is refused
        ' because rows 11 and 12 are both empty in columns 1 to 3.
        If ((rangex.Value Is Nothing) And (DirectCast(currentsheet.Cells(row - 1, 3), Range).Value Is Nothing) And (DirectCast(currentsheet.Cells(row, 1), Range).Value Is Nothing) And (DirectCast(currentsheet.Cells(row - 1, 1), Range).Value Is Nothing) And (DirectCast(currentsheet.Cells(row, 2), Range).Value Is Nothing) And (DirectCast(currentsheet.Cells(row - 1, 2), Range).Value Is Nothing)) Then
            Exit Sub
        End If

        currentrow = row
        ' Set while the controls are filled, so Data_TextChanged and the Summary, Variation and
        ' Resource handlers ignore the changes readline makes itself.
        updating = True

        ' Work out if we can go backwards or forwards
        If currentrow = 2 Then
            Me.PreviousButton.Enabled = False
        Else
            Me.PreviousButton.Enabled = True
        End If

        ' Next and Insert are disabled when MyFile's indexer yields False for both this row and
        ' the next.
        If Not (MyFile(currentrow) Or MyFile(currentrow + 1)) Then
            Me.NextButton.Enabled = False
            Me.Insert.Enabled = False
        Else
            Me.NextButton.Enabled = True
            Me.Insert.Enabled = True
        End If

        ' Selecting the whole row keeps the worksheet selection in step with the form.
        rangex = DirectCast(currentsheet.Rows(currentrow), Range)
        rangex.Select()

        ' read the fields in
        Call Me.readComboField(1, Me.project)
        Call Me.readfield(2, Me.uid)
        Call Me.readfield(3, Me.Level)
        Call Me.readfield(5, Me.Description)
        Call Me.readfield(14, Me.PercentC)
        Call Me.readfield(21, Me.PercentW)
        Call Me.readfield(26, Me.PercentQ)
        ' A date picker may write a default date back to the sheet here. No handler reacts,
        ' because updating is already True.
        Call Me.readDateField(6, Me.StartDate)
        Call Me.readDateField(7, Me.EndDate)
        Call Me.readDateField(8, Me.BaselineStart)
        Call Me.readDateField(9, Me.BaselineEnd)
        Call Me.readDateField(10, Me.Baseline2Start)
        Call Me.readDateField(11, Me.Baseline2End)
        Call Me.readDateField(12, Me.LateStart)
        Call Me.readDateField(13, Me.LateEnd)
        Call Me.readfield(15, Me.BAC)
        Call Me.readfield(16, Me.BAC2)
        Call Me.readfield(17, Me.EAC)
        Call Me.readfield(18, Me.SP)
        Call Me.readfield(19, Me.CostVariation)
        Call Me.readfield(20, Me.SPVariation)
        Call Me.readfield(22, Me.BACW)
        Call Me.readfield(23, Me.BACW2)
        Call Me.readfield(24, Me.EACW)
        Call Me.readfield(25, Me.WorkVariation)
        Call Me.readfield(27, Me.BACQ)
        Call Me.readfield(28, Me.BACQ2)
        Call Me.readfield(29, Me.EACQ)
        Call Me.readfield(30, Me.QtyVariation)
        Call Me.readfield(31, Me.QtyUnit)
        Call Me.readfield(33, Me.WBS)
        Call Me.readComboField(34, Me.CA)
        Call Me.readComboField(35, Me.OBS)
        Call Me.readComboField(36, Me.Resource)
        Call Me.readComboField(37, Me.Stage)
        Call Me.readComboField(38, Me.Area)
        Call Me.readComboField(39, Me.User1)
        Call Me.readComboField(40, Me.User2)
        Call Me.readComboField(42, Me.Profile)
        ' Columns 4 and 32 go through their own readers because getDataTypeForField has no type
        ' for them.
        Call Me.readsummary(4, Me.Summary)
        Call Me.readVariation(32, Me.Variation)


        ' Work out if the resource is a rate
        Me.UseRate = False
        ' UseRate was cleared just before this call, so UpdateRate carries over no lock and judges
        ' the new row only from its totals.
        Call Me.UpdateRate()

        ' Clearing the flag last lets later user edits reach the handlers again. An exception
        ' before this point would leave it set, and every handler would return early.
        updating = False
    End Sub

    ''' <summary>
    ''' Decides which total fields are editable from the selected resource's type. For a cost
    ''' resource, the work and quantity totals are locked when all of them are near zero. For a work
    ''' or quantity resource, the other totals are locked and UseRate is set when each cost total is
    ''' near zero or already equals rate times the matching amount. Otherwise every total stays
    ''' editable and UseRate is False.
    ''' </summary>
    Private Sub UpdateRate()
        Dim resourcecollection As ResourceCollection
        Dim resinfo As ResourceInfo
        Dim checkswitch As Boolean


        resourcecollection = DirectCast(OBSCollection.CAContainerFactory(CAfieldType.Resource), ResourceCollection)

        ' Looks up the resource by the Value of the selected Resource item, so the combo must have
        ' a selection.
        resinfo = resourcecollection.getCADetails(DirectCast(Resource.SelectedItem, TwoItemList).Value.ToString())

        ' Work out if we need to suppress warnings if there are no values
        ' This occurs when the resource type changes
        If currentRateType = resinfo.Type Then
            checkswitch = Me.UseRate
        Else
            checkswitch = False
        End If

        Me.currentRateType = resinfo.Type
        Me.currentRate = resinfo.Rate


        Me.UseRate = False


        If currentRateType = ResourceInfo.ResourceType.None Then
            costEnable(True)
            WorkEnable(True)
            QtyEnable(True)
            Me.UseRate = False
        ElseIf currentRateType = ResourceInfo.ResourceType.Cost Then
            ' check if all the work and qty fields are zero
            If (CheckBACResource(valueType.typeCost) And CheckBAC2Resource(valueType.typeCost) And CheckEACResource(valueType.typeCost)) Or checkswitch Then
                costEnable(True)
                WorkEnable(False)
                QtyEnable(False)
                Me.UseRate = False
            Else
                costEnable(True)
                WorkEnable(True)
                QtyEnable(True)
                Me.UseRate = False
            End If
        ElseIf currentRateType = ResourceInfo.ResourceType.Work Then
            ' With rate 50, BACW 10 and BAC 500 pass because 500 - 50*10 is 0, and BAC 0 also
            ' passes. BAC 520 fails because the difference of 20 is not below 1, and then every
            ' total stays editable.
            If (CheckBACResource(valueType.typeWork) And CheckBAC2Resource(valueType.typeWork) And CheckEACResource(valueType.typeWork)) Or checkswitch Then
                costEnable(False)
                WorkEnable(True)
                QtyEnable(False)
                Me.UseRate = True
            Else
                costEnable(True)
                WorkEnable(True)
                QtyEnable(True)
                Me.UseRate = False
            End If
        ElseIf currentRateType = ResourceInfo.ResourceType.Quantity Then
            If (CheckBACResource(valueType.typeQty) And CheckBAC2Resource(valueType.typeQty) And CheckEACResource(valueType.typeQty)) Or checkswitch Then
                costEnable(False)
                WorkEnable(False)
                QtyEnable(True)
                Me.UseRate = True
            Else
                costEnable(True)
                WorkEnable(True)
                QtyEnable(True)
                Me.UseRate = False
            End If
        End If

        ' Derived costs are rewritten to the boxes and cells as soon as the lock is taken.
        If Me.UseRate Then
            Me.recalculateRates()
        End If
    End Sub

    ' is the resource in the BAC zero or empty (all)
    Public Function CheckBACResource(ByVal field As valueType) As Boolean
        ' Each case compares totals through iszero, so a difference under 1 counts as a match.
        Select Case field
            Case valueType.typeCost
                If (iszero(GetNumericFieldValue(BACW))) And (iszero(GetNumericFieldValue(BACQ))) Then Return True
            Case valueType.typeWork
                If iszero(GetNumericFieldValue(BAC)) Or iszero(GetNumericFieldValue(BAC) - Me.currentRate * GetNumericFieldValue(BACW)) Then Return True
            Case valueType.typeQty
                If iszero(GetNumericFieldValue(BAC)) Or iszero(GetNumericFieldValue(BAC) - Me.currentRate * GetNumericFieldValue(BACQ)) Then Return True
        End Select
        Return False
    End Function

    ' ditto for BAC2
    Public Function CheckBAC2Resource(ByVal field As valueType) As Boolean
        Select Case field
            Case valueType.typeCost
                If (iszero(GetNumericFieldValue(BACW2))) And (iszero(GetNumericFieldValue(BACQ2))) Then Return True
            Case valueType.typeWork
                If iszero(GetNumericFieldValue(BAC2)) Or iszero(GetNumericFieldValue(BAC2) - Me.currentRate * GetNumericFieldValue(BACW2)) Then Return True
            Case valueType.typeQty
                If iszero(GetNumericFieldValue(BAC2)) Or iszero(GetNumericFieldValue(BAC2) - Me.currentRate * GetNumericFieldValue(BACQ2)) Then Return True
        End Select
        Return False
    End Function

    ' ditto for EAC
    Public Function CheckEACResource(ByVal field As valueType) As Boolean
        Select Case field
            Case valueType.typeCost
                If (iszero(GetNumericFieldValue(EACW))) And (iszero(GetNumericFieldValue(EACQ))) Then Return True
            Case valueType.typeWork
                If iszero(GetNumericFieldValue(EAC)) Or iszero(GetNumericFieldValue(EAC) - Me.currentRate * GetNumericFieldValue(EACW)) Then Return True
            Case valueType.typeQty
                If iszero(GetNumericFieldValue(EAC)) Or iszero(GetNumericFieldValue(EAC) - Me.currentRate * GetNumericFieldValue(EACQ)) Then Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Treats any value smaller than 1.0 in size as zero, so 0.75 and -0.4 give True and 1.0 gives
    ''' False. The same tolerance applies to money, work and quantity.
    ''' </summary>
    Public Function iszero(ByVal value As Double) As Boolean
        If Math.Abs(value) < 1.0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Blank text counts as 0. Other text goes through CDbl, so a non-numeric box makes this throw.
    ''' </summary>
    Public Function GetNumericFieldValue(ByVal textfield As System.Windows.Forms.TextBox) As Double
        Dim s As String

        s = Trim(textfield.Text)
        If s = "" Then s = "0"
        Return CDbl(s)
    End Function

    ''' <summary>
    ''' Enables or disables the three cost totals together. WorkEnable and QtyEnable do the same for
    ''' work and quantity, and each branch of UpdateRate sets all three groups.
    ''' </summary>
    Public Sub costEnable(ByVal Enabled As Boolean)
        Me.BAC.Enabled = Enabled
        Me.BAC2.Enabled = Enabled
        Me.EAC.Enabled = Enabled
    End Sub

    Public Sub WorkEnable(ByVal Enabled As Boolean)
        Me.BACW.Enabled = Enabled
        Me.BACW2.Enabled = Enabled
        Me.EACW.Enabled = Enabled
    End Sub

    Public Sub QtyEnable(ByVal Enabled As Boolean)
        Me.BACQ.Enabled = Enabled
        Me.BACQ2.Enabled = Enabled
        Me.EACQ.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' Leave handler for every bound control. It maps the control to its column, reads the value by
    ''' control kind and writes it through writefield. It then refreshes derived costs, writes the
    ''' summary flag on the last row and re-reads the form. It returns at once while readline is
    ''' filling controls.
    ''' </summary>
    Private Sub Data_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim FieldNo As Integer
        Dim UpdateRate As Boolean = False

        If updating Then Exit Sub

        ' Converts the event into the column number to be updated
        If sender Is Me.project Then
            FieldNo = 1
        ElseIf sender Is Me.uid Then
            FieldNo = 2
        ElseIf sender Is Me.Level Then
            FieldNo = 3
        ElseIf sender Is Me.Description Then
            FieldNo = 5
        ElseIf sender Is Me.PercentC Then
            FieldNo = 14
        ElseIf sender Is Me.PercentW Then
            FieldNo = 21
        ElseIf sender Is Me.PercentQ Then
            FieldNo = 26
        ElseIf sender Is Me.StartDate Then
            FieldNo = 6
        ElseIf sender Is Me.EndDate Then
            FieldNo = 7
        ElseIf sender Is Me.BaselineStart Then
            FieldNo = 8
        ElseIf sender Is Me.BaselineEnd Then
            FieldNo = 9
        ElseIf sender Is Me.Baseline2Start Then
            FieldNo = 10
        ElseIf sender Is Me.Baseline2End Then
            FieldNo = 11
        ElseIf sender Is Me.LateStart Then
            FieldNo = 12
        ElseIf sender Is Me.LateEnd Then
            FieldNo = 13
        ElseIf sender Is Me.BAC Then
            FieldNo = 15
        ElseIf sender Is Me.BAC2 Then
            FieldNo = 16
        ElseIf sender Is Me.EAC Then
            FieldNo = 17
        ElseIf sender Is Me.SP Then
            FieldNo = 18
        ElseIf sender Is Me.CostVariation Then
            FieldNo = 19
        ElseIf sender Is Me.SPVariation Then
            FieldNo = 20
        ElseIf sender Is Me.BACW Then
            FieldNo = 22
        ElseIf sender Is Me.BACW2 Then
            FieldNo = 23
        ElseIf sender Is Me.EACW Then
            FieldNo = 24
        ElseIf sender Is Me.WorkVariation Then
            FieldNo = 25
        ElseIf sender Is Me.BACQ Then
            FieldNo = 27
        ElseIf sender Is Me.BACQ2 Then
            FieldNo = 28
        ElseIf sender Is Me.EACQ Then
            FieldNo = 29
        ElseIf sender Is Me.QtyVariation Then
            FieldNo = 30
        ElseIf sender Is Me.QtyUnit Then
            FieldNo = 31
        ElseIf sender Is Me.WBS Then
            FieldNo = 33
        ElseIf sender Is Me.CA Then
            FieldNo = 34
        ElseIf sender Is Me.OBS Then
            FieldNo = 35
        ElseIf sender Is Me.Resource Then
            FieldNo = 36
        ElseIf sender Is Me.Stage Then
            FieldNo = 37
        ElseIf sender Is Me.Area Then
            FieldNo = 38
        ElseIf sender Is Me.User1 Then
            FieldNo = 39
        ElseIf sender Is Me.User2 Then
            FieldNo = 40
        ElseIf sender Is Me.Profile Then
            FieldNo = 42
        Else
            ' An unknown sender leaves FieldNo at 0, which getDataTypeForField rejects by throwing
            ' inside writefield.
            MsgBox("Undone field")
        End If

        ' If its a drop down then get its value
        ' If its a date then get its value
        ' Else from text
        Dim value As String
        Dim ok As Boolean
        Dim tbox As System.Windows.Forms.TextBox

        ' Combos are written by the Value of their selected item, not by their display text. Date
        ' pickers are written by the Date's string form, which writefield parses again with
        ' IsDate.
        If iscombofield(FieldNo) Then
            value = DirectCast(CType(sender, System.Windows.Forms.ComboBox).SelectedItem, TwoItemList).Value.ToString()
        ElseIf TypeOf sender Is System.Windows.Forms.DateTimePicker Then
            value = CType(sender, System.Windows.Forms.DateTimePicker).Value.ToString()
        Else
            value = CType(sender, System.Windows.Forms.TextBox).Text
        End If

        ok = writefield(FieldNo, value)
        ' When a value is rejected the cell keeps its old content, and focus and selection return
        ' to the box so the user can correct it.
        If Not ok Then
            tbox = CType(sender, System.Windows.Forms.TextBox)
            tbox.Focus()
            tbox.SelectAll()
            Exit Sub
        End If

        ' Should I update the rates?
        If Me.UseRate Then
            ' While the lock is on, edits to work or quantity totals feed straight into the
            ' derived cost totals.
            Me.recalculateRates()
        End If

        ' if its the last row then write the summary flag
        If Not Me.NextButton.Enabled Then
            ' On the last row the summary check box is written too, so that row gets 'Yes' or 'No'
            ' even if the box was never touched.
            writeSummary(4, Me.Summary.Checked)
        End If
        ' Re-reading the row replaces the typed text with the formatted cell value; a percent
        ' typed as 25 is shown again from the stored 0.25. It also re-runs UpdateRate on the new
        ' totals.
        Me.readline(Me.currentrow)
    End Sub


    ' Take the work/qty in BACW/BACQ etc and multiply by rate into BAC/BAC2/EAC
    Private Sub recalculateRates()
        ' Only work and quantity rates are handled. UpdateRate sets UseRate only for those two
        ' types, so the throw is reached only if that pairing no longer holds.
        If Me.UseRate Then
            If Me.currentRateType = ResourceInfo.ResourceType.Work Then
                ' With rate 40 and BACW 12.5, the BAC box gets FormatCost(500). BAC2 and EAC
                ' follow from BACW2 and EACW the same way.
                Me.BAC.Text = FormatCost(GetNumericFieldValue(Me.BACW) * Me.currentRate)
                Me.BAC2.Text = FormatCost(GetNumericFieldValue(Me.BACW2) * Me.currentRate)
                Me.EAC.Text = FormatCost(GetNumericFieldValue(Me.EACW) * Me.currentRate)

            ElseIf Me.currentRateType = ResourceInfo.ResourceType.Quantity Then
                Me.BAC.Text = FormatCost(GetNumericFieldValue(Me.BACQ) * Me.currentRate)
                Me.BAC2.Text = FormatCost(GetNumericFieldValue(Me.BACQ2) * Me.currentRate)
                Me.EAC.Text = FormatCost(GetNumericFieldValue(Me.EACQ) * Me.currentRate)
            Else
                Throw New System.Exception("Invalid rate type")
            End If


            ' The formatted costs go to columns 15 to 17 through writefield, which parses them
            ' again as cost values. The return values are not checked.
            Call Me.writefield(15, Me.BAC.Text)
            Call Me.writefield(16, Me.BAC2.Text)
            Call Me.writefield(17, Me.EAC.Text)
        End If
    End Sub

    ''' <summary>
    ''' readline refuses row 1 and any row past the first blank row after the data, so in those
    ''' cases the form stays where it was. Focus then moves to Description.
    ''' </summary>
    Private Sub previousButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreviousButton.Click
        Me.readline(Me.currentrow - 1)
        Me.Description.Select()
    End Sub

    Private Sub nextButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NextButton.Click
        Me.readline(Me.currentrow + 1)
        Me.Description.Select()
    End Sub

    ''' <summary>
    ''' Writes column 4 straight away and re-reads the row. The updating check stops readsummary's
    ''' own changes from being written back.
    ''' </summary>
    Private Sub Summary_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Summary.CheckedChanged
        If Me.updating Then Exit Sub
        Me.writeSummary(4, CType(sender, System.Windows.Forms.CheckBox).Checked)
        Me.readline(Me.currentrow)
    End Sub

    ''' <summary>
    ''' Writes the selected index to column 32 straight away and re-reads the row. The updating
    ''' check stops readVariation's own selection from being written back.
    ''' </summary>
    Private Sub Variation_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Variation.SelectedIndexChanged
        If Me.updating Then Exit Sub
        Me.writeVariation(32, CType(sender, System.Windows.Forms.ComboBox).SelectedIndex)
        Me.readline(Me.currentrow)
    End Sub

    ''' <summary>
    ''' Changing the resource only re-evaluates the locks and derived costs. The new resource value
    ''' itself reaches column 36 when the combo's Leave event fires.
    ''' </summary>
    Private Sub Resource_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Resource.SelectedIndexChanged
        If Me.updating Then Exit Sub
        Me.UpdateRate()
    End Sub


    ''' <summary>
    ''' Inserts an empty row below the current one and moves the form to it. readline accepts the
    ''' blank row because the current row above it has data. With copy True, the current row is
    ''' pasted in and the listed columns are then cleared, so the duplicate keeps columns such as
    ''' uid, level, description, dates and percents but starts with no totals, variation, unit,
    ''' resource or profile.
    ''' </summary>
    Private Sub Addrow(ByVal copy As Boolean)
        '"Inserts a new line and focus on the first value of the new line, so the user can add the values

        Call DirectCast(Me.currentsheet.Rows(Me.currentrow + 1), Range).Insert()
        If copy Then
            ' Display updating is switched off around the copy and restored afterwards, so these
            ' two calls must stay paired.
            Call setDisplayUpdates(False)
            Call DirectCast(Me.currentsheet.Rows(Me.currentrow), Range).Copy()
            Call DirectCast(Me.currentsheet.Rows(Me.currentrow + 1), Range).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone, System.Reflection.Missing.Value, System.Reflection.Missing.Value)
            ' Setting CutCopyMode to 0 ends Excel's copy mode after the paste.
            EVEglobals.ExcelApp.CutCopyMode = 0
            ' Column 43 has no control on this form but is cleared in the copy as well.
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 43), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 15), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 16), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 17), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 18), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 22), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 23), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 24), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 27), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 28), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 29), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 19), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 20), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 25), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 30), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 32), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 31), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 36), Range).Clear()
            DirectCast(Me.currentsheet.Cells(Me.currentrow + 1, 42), Range).Clear()
            Call restoreDisplayUpdates()
        End If
        Call Me.readline(Me.currentrow + 1)
    End Sub

    ''' <summary>
    ''' Opens a menu below the Insert button whose items add either a blank row or a duplicated row.
    ''' </summary>
    Private Sub Insert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Insert.Click
        Me.InsertMenu.Show(Me.Insert, New System.Drawing.Point(0, Me.Insert.Height))
    End Sub

    Private Sub InsertItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InsertItem.Click
        Me.Addrow(False)
    End Sub

    Private Sub DuplicateItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DuplicateItem.Click
        Me.Addrow(True)
    End Sub

End Class
