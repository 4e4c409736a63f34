''' <summary>
''' A Windows form that steps through the data rows of the workbook's "Project Controls" worksheet
''' one row at a time. setupForm must run first: it checks that the sheet exists and is current,
''' stores it in currentsheet, shows row 2 and attaches Leave handlers to the editable textboxes.
''' readline fills the editable textboxes and the read-only labels from currentsheet at currentrow,
''' raising the updating flag while it works. When an editable box loses focus, Data_TextChanged
''' checks that the text is numeric, writes that one cell and calls readline on the same row so
''' dependent values are shown again. The previous and next buttons move currentrow by one, also
''' through readline.
''' </summary>
Friend Class ControlsEntryForm
    ' This class loads, executes, and writes data from the Project Control Sheet
    ' Control data is displayed and edited via the controls at the bottom of the 
    ' form.  However, dates, earned value calculations, and other descriptive data which 
    ' MS Project tracks, are displayed here as read-only fields.  This allows the user 
    ' to more easily recognize the elements of the project as we step through the 
    ' progressions

    Private currentsheet As Microsoft.Office.Interop.Excel.Worksheet
    ''' <summary>
    ''' Worksheet row of the record on screen. readline assigns it only after its guards pass, so a
    ''' rejected move leaves it unchanged; Data_TextChanged writes to this row.
    ''' </summary>
    Private currentrow As Integer

    ''' <summary>
    ''' Set once in setupForm. When it is False, readline blanks the three rate boxes instead of
    ''' reading the rate columns.
    ''' </summary>
    Private UsingScheduleOfRates As Boolean = False
    ''' <summary>
    ''' True only while readline is filling controls, so Data_TextChanged ignores the events that
    ''' repopulation raises.
    ''' </summary>
    Private updating As Boolean = False
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Ensures there is a control sheet to read, and then connects the page to the textboxes
    ''' </summary>
    ''' <returns>False if no Control Sheet in workbook</returns>
    ''' <param name="file"></param>
    ''' <remarks></remarks>
    Function setupForm(ByVal file As evefile) As Boolean

        ' This reader is used only for the three checks below: that the sheet exists, that it is
        ' current and whether it has rates.
        Dim reader As New ReadControlsSheet

        ' The presence check runs before the sheet is fetched by name, so the Worksheets lookup
        ' below only runs when the sheet is there.
        If reader.hasControlSheet(file) = False Then
            MsgBox("This workbook does not contain a Project Controls Sheet. " & _
                   "Pleaase create one first.")
            Return False
        End If

        currentsheet = file.Workbook.Worksheets("Project Controls")
        ' If this check fails, currentsheet is already assigned but no handlers are attached, and
        ' the caller gets False.
        If reader.IsUpToDate(currentsheet) = False Then
            MsgBox("This Project Controls Sheet was created by a previous version of EVE. " &
                   "Please delete the sheet and re-create it.")
            Return False
        End If
        ' Without rate columns the ScheduleOfRates control is disabled, so those boxes cannot be
        ' edited.
        If reader.hasScheduleOfRates(currentsheet) = True Then
            UsingScheduleOfRates = True
        Else
            ScheduleOfRates.Enabled = False
        End If

        ' If row 2 has an empty uid cell, readline exits at once and the controls stay unfilled,
        ' though currentrow is still 2.
        currentrow = 2 'start at the first data line of the spreadsheet
        readline(currentrow)
        ' Leave fires once when focus moves away, so each edit is written once and not on every
        ' keystroke. The same handler serves all twelve editable boxes and tells them apart by
        ' sender.
        AddHandler AC.Leave, AddressOf Data_TextChanged
        AddHandler ETC.Leave, AddressOf Data_TextChanged
        AddHandler f.Leave, AddressOf Data_TextChanged
        AddHandler ACW.Leave, AddressOf Data_TextChanged
        AddHandler ETCW.Leave, AddressOf Data_TextChanged
        AddHandler FW.Leave, AddressOf Data_TextChanged
        AddHandler ACQ.Leave, AddressOf Data_TextChanged
        AddHandler ETCQ.Leave, AddressOf Data_TextChanged
        AddHandler FQ.Leave, AddressOf Data_TextChanged
        AddHandler BACRate.Leave, AddressOf Data_TextChanged
        AddHandler BAC2Rate.Leave, AddressOf Data_TextChanged
        AddHandler EACRate.Leave, AddressOf Data_TextChanged

        Return True
    End Function

    ''' <summary>
    ''' Public entry for jumping to a row. It is subject to the same guards as readline: rows below
    ''' 2 and rows with an empty uid are ignored.
    ''' </summary>
    Sub setRow(ByVal row As Integer)
        readline(row)
    End Sub

    ''' <summary>
    ''' A textbox ends up enabled only when its cell has a value and is marked editable. For
    ''' example, 1500 in a cell with ColorIndex 6 shows as formatted cost and is enabled; the same
    ''' value in a cell of another colour is shown but disabled. An empty cell shows blank and is
    ''' always disabled.
    ''' </summary>
    Private Sub readfield(ByVal cell As Microsoft.Office.Interop.Excel.Range, _
                          ByVal field As TextBox, _
                          ByVal datatype As valueType)

        If cell.Value Is Nothing Then
            field.Text = ""
            field.Enabled = False
        Else
            Select Case datatype
                Case valueType.typeIndex
                    field.Text = Misc.FormatIndex(CDbl(cell.Value.ToString))
                Case valueType.typeCost
                    field.Text = Misc.FormatCost(CDbl(cell.Value.ToString))
                Case valueType.typeWork
                    field.Text = Misc.FormatWork(CStr(cell.Value.ToString))
                Case valueType.typeQty
                    field.Text = Misc.FormatQty(CDbl(cell.Value.ToString))
            End Select
            field.Enabled = True
        End If

        ' This colour check runs after the value branch, so it can override the enable set above
        ' but never enables a field.
        If isEditable(cell) = False Then
            field.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Read descriptive fields, Project text fields are entered with the supplied 
    ''' datatype format
    ''' </summary>
    ''' <param name="cell">The cell to read</param>
    ''' <param name="field">The textbox to write text to</param>
    ''' <param name="datatype">the type of data contained in the field</param>
    ''' <remarks></remarks>
    Private Sub readMetaData(ByVal cell As Microsoft.Office.Interop.Excel.Range,
                             ByVal field As Label,
                             ByVal datatype As valueType)
        ' Labels are display-only, so unlike readfield this sets no Enabled state. Each valueType
        ' picks its formatter. For example, typePercent passes a stored fraction such as 0.25 to
        ' FormatPercent, which shows it as 25 percent.
        If cell.Value Is Nothing Then
            field.Text = ""
        Else
            Select Case datatype
                Case valueType.typeUnformatted
                    field.Text = cell.Value.ToString
                Case valueType.typeDate
                    field.Text = Misc.FormatDate(CDate(cell.Value.ToString))
                Case valueType.typePercent
                    field.Text = FormatPercent(CDbl(cell.Value.ToString))
                Case valueType.typeIndex
                    field.Text = Misc.FormatIndex(CDbl(cell.Value.ToString))
                Case valueType.typeCost
                    field.Text = Misc.FormatCost(CDbl(cell.Value.ToString))
                Case valueType.typeWork
                    field.Text = Misc.FormatWork(CStr(cell.Value.ToString))
                Case valueType.typeQty
                    field.Text = Misc.FormatQty(CDbl(cell.Value.ToString))
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Writes the textbox text as a string into the cell. The text is not parsed or reformatted
    ''' here; Data_TextChanged checks that it is numeric before calling this.
    ''' </summary>
    Private Sub writefield(ByVal cell As Microsoft.Office.Interop.Excel.Range, _
                          ByVal field As TextBox)
        cell.Value = CStr(field.Text)
    End Sub


    ''' <summary>
    ''' Reads an individual row's values
    ''' </summary>
    ''' <param name="row"></param>
    ''' <remarks></remarks>
    Sub readline(ByVal row As Integer)
        ' The two guards turn out-of-range navigation into a no-op. Row 1 is the header, and a row
        ' whose uid cell is empty is treated as past the end of the data.
        If row < 2 Then Exit Sub 'exit (no row before the first data line)

        If currentsheet.Cells(row, Control1Cols.uid).value Is Nothing Then
            Exit Sub
        End If
        currentrow = row
        ' Raised before any control is touched so that Leave events caused by repopulation are
        ' skipped.
        updating = True
        If currentrow = 2 Then
            previousButton.Enabled = False
        Else
            previousButton.Enabled = True
        End If
        ' Next is enabled only if the following row has a uid, so the data is assumed to be a
        ' contiguous block. The first empty uid ends navigation.
        If currentsheet.Cells(currentrow + 1, Control1Cols.uid).value Is Nothing Then
            nextButton.Enabled = False
        Else
            nextButton.Enabled = True
        End If

        ' Selects the matching worksheet row so the position in Excel follows the form.
        currentsheet.Rows(currentrow).select()

        'populate some of the fields

        'writing fields (editable, colored)
        readfield(currentsheet.Cells(currentrow, Control1Cols.AC), AC, valueType.typeCost)
        readfield(currentsheet.Cells(currentrow, Control1Cols.ETC), ETC, valueType.typeCost)
        readfield(currentsheet.Cells(currentrow, Control1Cols.F), f, valueType.typeIndex)
        readfield(currentsheet.Cells(currentrow, Control1Cols.ACW), ACW, valueType.typeWork)
        readfield(currentsheet.Cells(currentrow, Control1Cols.ETCW), ETCW, valueType.typeWork)
        readfield(currentsheet.Cells(currentrow, Control1Cols.FW), FW, valueType.typeIndex)
        readfield(currentsheet.Cells(currentrow, Control1Cols.ACQ), ACQ, valueType.typeQty)
        readfield(currentsheet.Cells(currentrow, Control1Cols.ETCQ), ETCQ, valueType.typeQty)
        readfield(currentsheet.Cells(currentrow, Control1Cols.FQ), FQ, valueType.typeIndex)

        'descriptive fields
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.project), Project, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.uid), UID, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.level), Level, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.summary), Summary, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.task), Task, valueType.typeUnformatted)
        'Indirect atibutes
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.QtyUnit), QtyUnit, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.WBS), WBS, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.CA), CA, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.OBS), OBS, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.Resource), Resource, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.Stage), Stage, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.Area), Area, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.User1), User1, valueType.typeUnformatted)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.User2), User2, valueType.typeUnformatted)

        'Date/Index
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EVPercentCompC), EVPercentCompC, valueType.typePercent)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EVPercentCompW), EVPercentCompW, valueType.typePercent)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EVPercentCompQ), EVPercentCompQ, valueType.typePercent)


        readMetaData(currentsheet.Cells(currentrow, Control1Cols.Earlystart), EarlyStart, valueType.typeDate)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EarlyFinish), EarlyFinish, valueType.typeDate)
        'Cost
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EV), EV, valueType.typeCost)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.BAC), BAC, valueType.typeCost)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.BAC2), BAC2, valueType.typeCost)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.ACPercentComp), ACPercentComp, valueType.typePercent)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EAC), EAC, valueType.typeCost)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.CPI), CPI, valueType.typeIndex)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.CPR), CPR, valueType.typeIndex)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.ETCnew), ETCnew, valueType.typeCost)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EACnew), EACnew, valueType.typeCost)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.ESP), ESP, valueType.typeCost)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.SP), SP, valueType.typeCost)
        'Work
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EVW), EVW, valueType.typeWork)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.BACW), BACW, valueType.typeWork)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.BACW2), BACW2, valueType.typeWork)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.ACWPercentComp), ACWPercentComp, valueType.typePercent)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EACW), EACW, valueType.typeWork)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.CPIW), CPIW, valueType.typeIndex)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.CPRW), CPRW, valueType.typeIndex)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.ETCWnew), ETCWnew, valueType.typeWork)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EACWnew), EACWnew, valueType.typeWork)
        'Quantity
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EVQ), EVQ, valueType.typeQty)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.BACQ), BACQ, valueType.typeQty)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.BACQ2), BACQ2, valueType.typeQty)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.ACQPercentComp), ACQPercentComp, valueType.typePercent)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EACQ), EACQ, valueType.typeQty)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.CPIQ), CPIQ, valueType.typeIndex)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.CPRQ), CPRQ, valueType.typeIndex)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.ETCQnew), ETCQnew, valueType.typeQty)
        readMetaData(currentsheet.Cells(currentrow, Control1Cols.EACQnew), EACQnew, valueType.typeQty)

        'Schedule of Rates
        If UsingScheduleOfRates Then
            ' Rate values are read from the second column set, Control2Cols, not from
            ' Control1Cols.
            readfield(currentsheet.Cells(currentrow, Control2Cols.BACRate), BACRate, valueType.typeIndex)
            readfield(currentsheet.Cells(currentrow, Control2Cols.BAC2Rate), BAC2Rate, valueType.typeIndex)
            readfield(currentsheet.Cells(currentrow, Control2Cols.EACRate), EACRate, valueType.typeIndex)
        Else
            BACRate.Text = ""
            BAC2Rate.Text = ""
            EACRate.Text = ""
        End If

        ' Cleared only on the normal path. Both early exits above return before updating is
        ' raised.
        updating = False
    End Sub

    ''' <summary>
    ''' Only ColorIndex 6 counts as editable; every other colour index gives False.
    ''' </summary>
    Private Function isEditable(ByVal src As Microsoft.Office.Interop.Excel.Range) As Boolean
        'EVF writes cell Interior colorindex 6 to signify an editable cell
        If CInt(src.Interior.ColorIndex) = 6 Then Return True
        Return False
    End Function

    Private Sub Data_TextChanged(sender As Object, e As EventArgs)

        ' If the value changes in the textbox, save the row and re-read it
        ' When a cell is updated, it invariably impacts other cells.  (like AC updates EVW and EVQ)
        '   so, in order to see the calculated values if you change something, we have to rewrite
        '   the entire row, then re-read it.
        'validate this editbox
        Dim valid As Boolean = False
        ' readline re-reads every field anyway, so skipping here loses no edit made during
        ' repopulation.
        If updating = True Then
            'suppress this event during repopulation, since we will get many events.
            'readline handles resetting all the data values.
            Exit Sub
        End If
        ' The cast holds because only TextBox controls are registered for this handler in
        ' setupForm.
        Dim s As TextBox = CType(sender, TextBox)
        ' IsNumeric returns False for an empty string, so clearing a box is rejected with the same
        ' message and nothing is written.
        If IsNumeric(s.Text) = True Then
            valid = True
        End If
        If valid = False Then
            MsgBox("The value entered has to be a number")
            s.SelectAll()
            Exit Sub
        End If

        ' Each textbox maps to exactly one column. The nine core fields use Control1Cols and the
        ' three rate boxes use Control2Cols.
        If sender Is AC Then
            writefield(currentsheet.Cells(currentrow, Control1Cols.AC), AC)
        ElseIf sender Is ETC Then
            writefield(currentsheet.Cells(currentrow, Control1Cols.ETC), ETC)
        ElseIf sender Is f Then
            writefield(currentsheet.Cells(currentrow, Control1Cols.F), f)
        ElseIf sender Is ACW Then
            writefield(currentsheet.Cells(currentrow, Control1Cols.ACW), ACW)
        ElseIf sender Is ETCW Then
            writefield(currentsheet.Cells(currentrow, Control1Cols.ETCW), ETCW)
        ElseIf sender Is FW Then
            writefield(currentsheet.Cells(currentrow, Control1Cols.FW), FW)
        ElseIf sender Is ACQ Then
            writefield(currentsheet.Cells(currentrow, Control1Cols.ACQ), ACQ)
        ElseIf sender Is ETCQ Then
            writefield(currentsheet.Cells(currentrow, Control1Cols.ETCQ), ETCQ)
        ElseIf sender Is FQ Then
            writefield(currentsheet.Cells(currentrow, Control1Cols.FQ), FQ)
        ElseIf sender Is BACRate Then
            writefield(currentsheet.Cells(currentrow, Control2Cols.BACRate), BACRate)
        ElseIf sender Is BAC2Rate Then
            writefield(currentsheet.Cells(currentrow, Control2Cols.BAC2Rate), BAC2Rate)
        ElseIf sender Is EACRate Then
            writefield(currentsheet.Cells(currentrow, Control2Cols.EACRate), EACRate)
        End If

        ' now that the row is updated, re-read it
        readline(currentrow)

    End Sub

    Private Sub previousButton_Click(sender As Object, e As EventArgs) Handles previousButton.Click
        ' Moving above row 2 is rejected by readline's first guard, so the display stays on the
        ' current row.
        readline(currentrow - 1)
    End Sub

    Private Sub nextButton_Click(sender As Object, e As EventArgs) Handles nextButton.Click
        ' If the next row has no uid, readline exits and currentrow keeps its value.
        readline(currentrow + 1)
    End Sub

End Class
