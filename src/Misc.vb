' Shared helpers used while building Excel reports and charts and while driving the WinForms
' option dialogs. The numeric side scales raw values into report units (calculateUnits, called by
' CalculateUnitsByType) and turns numbers into display text or Excel number formats, with
' FormatRange routing each value type to its format*Range helper. The text side parses unit
' suffixes: stripUnits repeatedly calls stripUnitsMain, and getUnits and FormatWork depend on what
' it strips. The workbook side copies sheets, builds heading text and labels, and deletes unused
' hidden graph-data sheets. The form side saves and restores control states in the registry and
' fills combo boxes, and fillCACodes calls SetDropdownWidth only after the items are loaded.
Imports EVEngine.Constants_Renamed
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Module Misc
    ''' <summary>
    ''' The tolerance is inclusive on both signs, so 0.005, -0.01 and 0.01 all count as zero, while
    ''' 0.011 does not.
    ''' </summary>
    Public Function isZero(ByVal value As Double) As Boolean
        Return Math.Abs(value) <= 0.01
    End Function
    ''' <summary>
    ''' Appends the source sheet's used block below the destination's used block, leaving a gap of
    ''' blank rows, and pastes through the clipboard with values and formats together.
    ''' </summary>
    Public Sub copySheetToEndofSheet(ByRef destsheet As Excel.Worksheet, ByRef destEndValuesColumn As Integer, ByRef sourcesheet As Excel.Worksheet, ByRef srcEndValuesColumn As Integer, ByRef columns As Integer)
        Dim rngNewSection As Excel.Range
        Dim rngSource As Excel.Range = sourcesheet.UsedRange
        rngNewSection = destsheet.UsedRange
        ' Rows(Count) is the last row of the used range and .Row is its absolute sheet row, so
        ' this still works when the used range does not start at row 1. For example, a used range
        ' ending at row 20 gives a paste anchor of A24, with rows 21 to 23 left blank.
        rngNewSection = destsheet.Cells(CType(rngNewSection.Rows(rngNewSection.Rows.Count, System.Reflection.Missing.Value), Excel.Range).Row + 4, 1)
        ' Copy places the block on the system clipboard, so any other clipboard activity between
        ' this line and PasteSpecial would change what gets pasted.
        rngSource.Copy()
        rngNewSection.PasteSpecial(Excel.XlPasteType.xlPasteAll, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone, System.Reflection.Missing.Value, System.Reflection.Missing.Value)
        ' Activating the sheet and selecting A1 leaves the user on the destination sheet with a
        ' single-cell selection instead of the pasted block.
        destsheet.Activate()
        CType(destsheet.Cells(1, 1), Excel.Range).Select()
    End Sub
    ''' <summary>
    ''' The value is scaled to the unit chosen for its field first, and then the optional adjustment
    ''' is applied to the scaled figure. Only the cost, work and quantity types are accepted.
    ''' </summary>
    Public Function CalculateUnitsByType(ByVal vlaue As Double, ByVal options As CalculationOptions, ByVal field As valueType) As Double
        Select Case field
            Case valueType.typeCost
                If Not (options.CostConversion) Then
                    Return calculateUnits(vlaue, options.CostUnits)
                Else
                    ' Example: 2,500,000 with CostUnits set to Thousands and a conversion value of
                    ' 1.5 gives 2,500 × 1.5 = 3,750.
                    Return calculateUnits(vlaue, options.CostUnits) * options.CostconversionValue
                End If
            Case valueType.typeWork
                If Not options.Staffing Then
                    Return calculateUnits(vlaue, options.WorkUnits)
                Else
                    ' Example: 4,000 work units in Units with a staffing rate of 160 gives 25. The
                    ' division is done in Double, so a zero rate produces Infinity or NaN rather
                    ' than an exception.
                    Return calculateUnits(vlaue, options.WorkUnits) / options.StaffingRate
                End If
            Case valueType.typeQty
                Return calculateUnits(vlaue, options.QtyUnits)
            Case Else
                ' Index, percent, date and the other value types are not scalable here and raise a
                ' generic Exception.
                Throw New Exception("Invalid field")
        End Select

    End Function
    ''' <summary>
    ''' Plain division by the scale factor, for example 1,234,000 in Millions gives 1.234. An
    ''' unrecognised UnitScale throws instead of passing the value through.
    ''' </summary>
    Public Function calculateUnits(ByVal value As Double, ByVal unit As UnitScale) As Double
        Select Case unit
            Case UnitScale.Units
                Return value
            Case UnitScale.Hundreds
                Return value / 100
            Case UnitScale.Thousands
                Return value / 1000
            Case UnitScale.Millions
                Return value / 1000000
            Case Else
                Throw New Exception("Invalid units")
        End Select
    End Function
    ''' <summary>
    ''' Walks the control tree depth first and writes each selected kind of control to the registry
    ''' through SaveSetting, under the application name EVEngine, the section given by SaveLocation,
    ''' and the control's Name as the key. Keys are bare control names, so two controls with the
    ''' same Name anywhere in the tree share one stored value.
    ''' </summary>
    Friend Sub SaveControls _
     (ByVal SaveLocation As String,
       ByVal ctrlCollection As Windows.Forms.Control.ControlCollection,
       ByVal checkboxes As Boolean,
       ByVal radioButtons As Boolean,
       ByVal textboxes As Boolean)
        Dim ctrl As Windows.Forms.Control
        For Each ctrl In ctrlCollection
            ' Only enabled controls are written, so a disabled control keeps whatever value was
            ' stored earlier.
            If ctrl.Enabled Then
                If TypeOf ctrl Is Windows.Forms.CheckBox And checkboxes Then
                    SaveSetting("EVEngine", SaveLocation, ctrl.Name, _
                      CType(ctrl, Windows.Forms.CheckBox).Checked)
                ElseIf TypeOf ctrl Is Windows.Forms.RadioButton And radioButtons Then
                    SaveSetting("EVEngine", SaveLocation, ctrl.Name, _
                      CType(ctrl, Windows.Forms.RadioButton).Checked)
                ElseIf TypeOf ctrl Is Windows.Forms.TextBox And textboxes Then
                    SaveSetting("EVEngine", SaveLocation, ctrl.Name, _
                      CType(ctrl, Windows.Forms.TextBox).Text)
                End If
            End If
            ' Recursion sits outside the Enabled test, so the children of a disabled container are
            ' still visited and saved if they are enabled themselves.
            If ctrl.HasChildren Then
                SaveControls(SaveLocation, ctrl.Controls, checkboxes, radioButtons, textboxes)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirror of SaveControls, using the same application name, section and key scheme so that
    ''' saved values are found again. Unlike saving, it does not check Enabled, so disabled controls
    ''' are restored too.
    ''' </summary>
    Friend Sub LoadControls(ByVal SaveLocation As String, _
        ByVal ctrlCollection As System.Windows.Forms.Control.ControlCollection, _
        ByVal checkboxes As Boolean, _
        ByVal radiobuttons As Boolean, _
        ByVal textboxes As Boolean)
        Dim ctrl As Windows.Forms.Control
        For Each ctrl In ctrlCollection
            If TypeOf ctrl Is Windows.Forms.CheckBox And checkboxes Then
                ' The control's current state is passed as the default, so a key that was never
                ' saved leaves the control unchanged. The stored string is converted back to
                ' Boolean when it is assigned.
                CType(ctrl, System.Windows.Forms.CheckBox).Checked = GetSetting _
                  ("EVEngine", SaveLocation, ctrl.Name, CType(ctrl, System.Windows.Forms.CheckBox).Checked)
            ElseIf TypeOf ctrl Is Windows.Forms.RadioButton And radiobuttons Then
                ' Setting a RadioButton to checked clears its siblings in the same container, so
                ' the order in which the loop reaches the buttons decides the final state if the
                ' stored values conflict.
                CType(ctrl, System.Windows.Forms.RadioButton).Checked = _
                  GetSetting("EVEngine", SaveLocation, ctrl.Name, _
                  CType(ctrl, System.Windows.Forms.RadioButton).Checked)
            ElseIf TypeOf ctrl Is Windows.Forms.TextBox And textboxes Then
                CType(ctrl, System.Windows.Forms.TextBox).Text = GetSetting _
                  ("EVEngine", SaveLocation, ctrl.Name, CType(ctrl, System.Windows.Forms.TextBox).Text)
            End If
            If ctrl.HasChildren Then
                LoadControls(SaveLocation, ctrl.Controls, checkboxes, radiobuttons, textboxes)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Maps a calculated-row offset to its column label. Total picks the at-completion label (BAC,
    ''' EAC or SP), and otherwise the per-period label is used. longString chooses the spelled-out
    ''' form over the abbreviation, and valtype matters only for the actual-cost labels.
    ''' </summary>
    Public Function offsetname(ByVal valOffset As offsetConstantEnum, ByVal valtype As valueType, ByVal Total As Boolean, ByVal cumulative As Boolean, ByVal longString As Boolean) As String
        Select Case valOffset
            Case offsetConstantEnum.EVECalculatedRowOffBACBaseline
                If Total Then
                    If longString = True Then
                        Return "Budget At Completion"
                    Else
                        Return "BAC"
                    End If
                Else
                    If longString = True Then
                        Return "Planned Value"
                    Else
                        Return "PV"
                    End If
                End If
            Case offsetConstantEnum.EVECalculatedRowOffBACEarly
                If Total Then
                    If longString = True Then
                        Return "Budget At Completion"
                    Else
                        Return "BAC"
                    End If
                Else
                    If longString = True Then
                        Return "Earned Value"
                    Else
                        Return "EV"
                    End If
                End If
            Case offsetConstantEnum.EVECalculatedRowOffBACLate
                If Total Then
                    If longString = True Then
                        Return "Budget At Completion"
                    Else
                        Return "BAC"
                    End If
                Else
                    If longString = True Then
                        Return "Earned Value (Late)"
                    Else
                        Return "EV(L)"
                    End If
                End If
            Case offsetConstantEnum.EVECalculatedRowOffEACEarly
                If Total Then
                    If longString = True Then
                        Return "Estimate At Completion"
                    Else
                        Return "EAC"
                    End If
                Else
                    If longString = True Then
                        Return strlAC_E(valtype)
                    Else
                        Return strAC_E(valtype)
                    End If
                End If
            Case offsetConstantEnum.EVECalculatedRowOffEACLate
                If Total Then
                    If longString = True Then
                        Return "Estimate At Completion"
                    Else
                        Return "EAC"
                    End If
                Else
                    If longString = True Then
                        Return strlAC_L(valtype)
                    Else
                        Return strAC_L(valtype)
                    End If
                End If
            Case offsetConstantEnum.EVECalculatedRowOffSPBaseline
                If Total Then
                    If longString = True Then
                        Return "Sell Price At Completion"
                    Else
                        Return "SP"
                    End If
                Else
                    If longString = True Then
                        Return "Planned Sell Price"
                    Else
                        Return "PSP"
                    End If
                End If
            Case offsetConstantEnum.EVECalculatedRowOffSPEarly
                If Total Then
                    If longString = True Then
                        Return "Sell Price At Completion"
                    Else
                        Return "SP"
                    End If
                Else
                    If longString = True Then
                        Return "Earned Sell Price"
                    Else
                        Return "ESP"
                    End If
                End If
            Case offsetConstantEnum.EVECalculatedRowOffSPLate
                If Total Then
                    If longString = True Then
                        Return "Sell Price At Completion"
                    Else
                        Return "SP"
                    End If
                Else
                    If longString = True Then
                        Return "Earned Sell Price (Late)"
                    Else
                        Return "ESP(L)"
                    End If
                End If
            ' Any other offset is a programming error and is reported with the method name in the
            ' message.
            Case Else
                Throw New ApplicationException("Invalid Offset in Misc.offsetname")
        End Select
    End Function
    ''' <summary>
    ''' Returns the sheet whose name is the prefix followed by the largest positive number, falling
    ''' back to the sheet named exactly the prefix, or Nothing when no sheet matches. For example,
    ''' with "Report", "Report2" and "Report10" the result is "Report10".
    ''' </summary>
    Public Function HighestSheetNamed(ByRef wb As Excel.Workbook, ByRef prefix As String) As Excel.Worksheet
        Dim sht As Excel.Worksheet
        Dim suffix As String
        Dim high As Integer
        Dim highsh As Excel.Worksheet = Nothing
        For Each sht In wb.Worksheets
            If Len(sht.Name) >= Len(prefix) Then
                If Left(sht.Name, Len(prefix)) = prefix Then
                    ' The bare-prefix sheet is taken only while no numbered sheet has been found.
                    ' A later numbered sheet replaces it, but a bare sheet met after a numbered
                    ' one does not.
                    If Len(prefix) = Len(sht.Name) Then
                        If high = 0 Then
                            highsh = sht
                        End If
                    Else
                        ' The suffix must pass IsNumeric and be greater than the best so far,
                        ' which starts at 0, so suffixes such as "0" or "-1" never win and names
                        ' with non-numeric suffixes are ignored.
                        suffix = Right(sht.Name, Len(sht.Name) - Len(prefix))
                        If IsNumeric(suffix) Then
                            If CInt(suffix) > high Then
                                high = CInt(suffix)
                                highsh = sht
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Return highsh
    End Function
    ''' <summary>
    ''' Visits every area of a possibly multi-area range cell by cell and empties the cells whose
    ''' numeric value is zero, so that zeros show as blanks in reports and charts.
    ''' </summary>
    Public Sub removeZeros(ByVal inputRng As Excel.Range)
        Dim i As Integer
        Dim j As Integer
        Dim rng As Excel.Range
        For k As Integer = 1 To inputRng.Areas.Count
            rng = inputRng.Areas(k)
            For i = 1 To rng.Rows.Count
                For j = 1 To rng.Columns.Count
                    If IsNumeric(rng.Cells(i, j).Value) Then
                        If rng.Cells(i, j).Value = 0 Then
                            ' Clear removes formatting as well as the value, so the number format
                            ' previously applied to a cleared cell is lost too.
                            rng.Cells(i, j).Clear()
                        End If
                    End If
                Next
            Next
        Next k
    End Sub
    ''' <summary>
    ''' Recolors chart series whose border color equals the literal 65535, applying the same RGB(64,
    ''' 0, 128) to the line and to both marker colors so that they stay consistent.
    ''' </summary>
    Public Sub removeYellow(ByRef ch As Excel.Chart)
        Dim st As Object
        Dim srs As Excel.Series
        Dim ok As Boolean
        For Each srs In ch.SeriesCollection
            ok = True
            ' Reading Border.Color can raise an error for some series, so the read is probed under
            ' Resume Next and such series are skipped. Normal error handling is restored before
            ' the comparison so that later errors are not swallowed.
            On Error Resume Next
            st = srs.Border.Color
            If Err.Number <> 0 Then
                ok = False
            End If
            On Error GoTo 0
            If ok Then
                If srs.Border.Color = 65535 Then
                    srs.Border.Color = RGB(64, 0, 128)
                    srs.MarkerBackgroundColor = RGB(64, 0, 128)
                    srs.MarkerForegroundColor = RGB(64, 0, 128)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes one value into a cell and applies the number format for its type. A zero is not
    ''' written, so the cell keeps its prior content, usually blank, but it still gets the format.
    ''' </summary>
    Public Sub outputProjectData2(ByRef destgraphsheet As Excel.Worksheet, _
         ByRef row As Integer, ByRef column As Integer, ByRef value As Double, _
         ByRef formatType As valueType)
        If Not value = 0 Then
            destgraphsheet.Cells(row, column).Value() = value
        End If
        ' Only cost, work, quantity, index and percent are formatted here. Date, integer and TCPI
        ' values get no format, unlike FormatRange.
        If formatType = valueType.typeCost Then
            formatcostrange(destgraphsheet.Cells(row, column))
        ElseIf formatType = valueType.typeWork Then
            FormatWorkRange(destgraphsheet.Cells(row, column))
        ElseIf formatType = valueType.typeQty Then
            FormatQtyRange(destgraphsheet.Cells(row, column))
        ElseIf formatType = valueType.typeIndex Then
            formatIndexRange(destgraphsheet.Cells(row, column))
        ElseIf formatType = valueType.typePercent Then
            formatPercentRange(destgraphsheet.Cells(row, column))
        End If
    End Sub
    ''' <summary>
    ''' Sets the print headers and footers for a report page: the project name on the left, and the
    ''' date and time at the moment of the call on the right. It also turns off the on-screen
    ''' page-break display on the sheet when one is given.
    ''' </summary>
    Public Sub addPageHeaders(ByRef pgSetup As Excel.PageSetup, ByRef projectname As String, ByRef Landscape As Boolean, ByVal destsheet As Excel.Worksheet)
        Dim leftHeaderString As String = "Produced Using Alradex EVEngine"
        If Not destsheet Is Nothing Then
            destsheet.DisplayPageBreaks = False
        End If
        ' The properties are assigned in order, so if a later assignment fails, the earlier ones
        ' stay applied and the method simply returns.
        Try
            With pgSetup
                .LeftHeader = projectname
                .RightHeader = CStr(Today) + " " + CStr(TimeOfDay)
                .LeftFooter = leftHeaderString
                ' &P and &N are Excel header codes that print the current page number and the
                ' total page count.
                .RightFooter = "Page &P" + " of " + "&N"
                ' Passing False does not force portrait. It leaves the existing orientation as it
                ' is.
                If Landscape Then
                    .Orientation = Excel.XlPageOrientation.xlLandscape
                End If
            End With
        Catch ex As Exception
            Return 'Illegal characters error
        End Try
    End Sub
    ''' <summary>
    ''' Builds an absolute row reference such as "$1:$3" for firstrow 1 and lastrow 3, so that those
    ''' rows print at the top of every page. Failures are ignored and the setting is left unchanged.
    ''' </summary>
    Public Sub RepeatHeadingRows(ByVal destsheet As Excel.Worksheet, ByVal firstrow As Integer, ByVal lastrow As Integer)
        Try
            destsheet.PageSetup.PrintTitleRows = "$" + CStr(firstrow) + ":$" + CStr(lastrow)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Removes at most one trailing unit suffix: the chain stops at the first stripUnitsMain call
    ''' that succeeds. Matching ignores case, and the spaces before the unit are trimmed away. For
    ''' example, "3 Wks" gives "3", while "5 hours" is returned unchanged because no listed suffix
    ''' matches it.
    ''' </summary>
    Public Function stripUnits(ByVal UnitString As String) As String
        Dim tempstr As String
        tempstr = UnitString
        If Not stripUnitsMain(tempstr, "hrs") Then
            If Not stripUnitsMain(tempstr, "hr") Then
                If Not stripUnitsMain(tempstr, "h") Then
                    If Not stripUnitsMain(tempstr, "days") Then
                        If Not stripUnitsMain(tempstr, "day") Then
                            If Not stripUnitsMain(tempstr, "d") Then
                                If Not stripUnitsMain(tempstr, "wks") Then
                                    If Not stripUnitsMain(tempstr, "wk") Then
                                        If Not stripUnitsMain(tempstr, "w") Then
                                            If Not stripUnitsMain(tempstr, "mons") Then
                                                If Not stripUnitsMain(tempstr, "mon") Then
                                                    If Not stripUnitsMain(tempstr, "m") Then
                                                        If Not stripUnitsMain(tempstr, "q") Then
                                                            stripUnitsMain(tempstr, "y")
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Return tempstr
    End Function
    ''' <summary>
    ''' Compares the lowercased tail of tempstr with the suffix, so suffixes must be passed in
    ''' lowercase. On a match it rewrites tempstr through ByRef to the trimmed remainder and returns
    ''' True. If the suffix is longer than the text, Right returns the whole text, which only
    ''' matches when the two are equal.
    ''' </summary>
    Public Function stripUnitsMain(ByRef tempstr As String, ByVal suffix As String) As Boolean
        Dim success As Boolean = False
        If LCase(Right(tempstr, Len(suffix))) = suffix Then
            success = True
            tempstr = Trim(Left(tempstr, Len(tempstr) - Len(suffix)))
        End If
        Return success
    End Function
    ''' <summary>
    ''' The unit is whatever stripUnits removed, found from the difference in length. For example,
    ''' "12.5 hrs" strips to "12.5" (4 characters) out of 8, so the result is " hrs", including the
    ''' leading space. Text without a unit gives "".
    ''' </summary>
    Public Function getUnits(ByRef WorkValue As String) As String
        Dim units As String = Right(WorkValue, Len(WorkValue) - Len(stripUnits(WorkValue)))
        Return units
    End Function
    ''' <summary>
    ''' Uses the .NET format: the day without a leading zero, the month abbreviated in the current
    ''' culture, and a four-digit year.
    ''' </summary>
    Public Function FormatDate(ByRef newdate As Date) As String
        Return newdate.ToString("d-MMM-yyyy")
    End Function
    ''' <summary>
    ''' Rounds to whole currency units with thousands separators, so 1234.56 becomes "$1,235".
    ''' </summary>
    Public Function FormatCost(ByRef newCost As Double) As String
        Return Format(newCost, "$#,##0")
    End Function
    ''' <summary>
    ''' The number is reformatted to one decimal place and the original unit text, with its spacing,
    ''' is appended again. For example, "1234.56 hrs" becomes "1,234.6 hrs".
    ''' </summary>
    Public Function FormatWork(ByRef newWork As String) As String
        Dim baseNumber As String = stripUnits(newWork)
        ' Text that is still not numeric after the unit is removed, such as "abc" or "5 hours", is
        ' rejected with an exception rather than formatted.
        If Not IsNumeric(baseNumber) Then
            Throw New ApplicationException("Misc.FormatWork was passed a non-numeric")
        End If
        Return Format(CDbl(baseNumber), "#,##0.0") + getUnits(newWork)
    End Function
    Public Function FormatQty(ByRef newQty As Double) As String
        Return Format(newQty, "#,##0.0")
    End Function
    Public Function FormatIndex(ByRef newDecimal As Double) As String
        Return Format(newDecimal, "#,##0.00")
    End Function
    Public Function FormatPercent_Renamed(ByRef newPercent As Double) As String
        ' The % format multiplies by 100, so 0.1234 becomes "12.34%".
        Return Format(newPercent, "#,##0.00%")
    End Function

    ''' <summary>
    ''' Central router from value type to Excel number format. Types not listed leave the range's
    ''' existing format untouched.
    ''' </summary>
    Public Sub FormatRange(ByVal destrange As Excel.Range, ByVal formatType As valueType)
        Select Case formatType
            Case valueType.typeCost
                formatcostrange(destrange)
            Case valueType.typeWork
                FormatWorkRange(destrange)
            Case valueType.typeQty
                FormatQtyRange(destrange)
            Case valueType.typeIndex
                formatIndexRange(destrange)
            Case valueType.typePercent
                formatPercentRange(destrange)
            Case valueType.typeDate
                formatdaterange(destrange)
            Case valueType.typeInteger
                formatIntegerRange(destrange)
            Case valueType.typeTCPIIndex
                formatTCPIIndexRange(destrange)
        End Select
    End Sub
    Public Sub formatdaterange(ByRef destrange As Excel.Range)
        destrange.NumberFormat = "d-mmm-yyyy"
    End Sub
    Public Sub formatIntegerRange(ByRef destrange As Excel.Range)
        ' Each two-section format shows negatives in red with a leading minus. The integer, cost,
        ' work, quantity and percent formats differ only in symbol and decimal places.
        destrange.NumberFormat = "#,##0;[Red]-#,##0"
    End Sub
    Public Sub formatcostrange(ByRef destrange As Excel.Range)
        destrange.NumberFormat = "$#,##0;[red]-$#,##0"
    End Sub
    Public Sub FormatWorkRange(ByRef destrange As Excel.Range)
        ' Work and quantity cells show two decimals, although the FormatWork and FormatQty strings
        ' use one.
        destrange.NumberFormat = "#,##0.00;[red]-#,##0.00"
    End Sub
    Public Sub FormatQtyRange(ByRef destrange As Excel.Range)
        destrange.NumberFormat = "#,##0.00;[red]-#,##0.00"
    End Sub
    Public Sub formatIndexRange(ByRef destrange As Excel.Range)
        ' Conditional sections: values of 1 or more display normally and values below 1 display in
        ' red. For example, 1.10 is black and 0.95 is red.
        destrange.NumberFormat = "[>=1]#,##0.00;[<1][red]#,##0.00;[red]-#,##0.00"
    End Sub
    Public Sub formatTCPIIndexRange(ByRef destrange As Excel.Range)
        ' Values at or above 1.2 match the first section and display in red. Other values fall
        ' through to the later sections.
        destrange.NumberFormat = "[Red][>=1.2]#,##0.00;[Red]-#,##0.00;#,##0.00"
    End Sub
    Public Sub formatPercentRange(ByRef destrange As Excel.Range)
        destrange.NumberFormat = "#,##0.00%;[red]-#,##0.00%"
    End Sub
    ''' <summary>
    ''' Loads control-account choices into every combo in comboColl. The codes come from the CAs
    ''' passing the current filter, or from the whole CA sheet when AllCaSheetCAs is set and a CA
    ''' collection exists. Each code is paired with its description from that collection.
    ''' </summary>
    Public Sub fillCACodes(ByRef comboColl As Collection, ByRef myCalc As Calculation, ByRef FirstEntry As String, ByVal AllCaSheetCAs As Boolean)
        Dim CAs() As CAtwoItemList = New CAtwoItemList(0) {}
        Dim i As Integer
        Dim collection As OBSCollection
        Dim combo As Windows.Forms.ComboBox
        Dim ctask As CATask
        Dim CASheetCA As String
        Dim indexvalue As Integer
        Dim outputCAs(), outputReportingKeys() As String
        Dim field As String
        Dim list As New List(Of String)
        collection = myCalc.GetCACollection
        ' Slot 0 is reserved for the caller's FirstEntry label with an empty code. It stays first
        ' because the later sort starts at index 1.
        ReDim outputCAs(0), outputReportingKeys(0)
        outputCAs(0) = ""
        outputReportingKeys(0) = FirstEntry
        i = 1
        ' The filtered tasks are also used whenever the CA collection is missing.
        If (Not AllCaSheetCAs) Or collection Is Nothing Then
            For Each ctask In myCalc.filteredCACollection.Values
                list.Add(ctask.ReportingField)
            Next
        Else
            For Each CASheetCA In collection.getCAList
                list.Add(CASheetCA)
            Next
        End If
        For Each CASheetCA In list
            ' Blank codes and the "~*~" entry are not offered as choices.
            If CASheetCA <> "" And Not CASheetCA = "~*~" Then
                field = CASheetCA
                If Not collection Is Nothing Then
                    ReDim Preserve outputCAs(0 To i), outputReportingKeys(0 To i)
                    outputReportingKeys(i) = collection.getCADetails(field).description
                    outputCAs(i) = CASheetCA
                End If
                i += 1
            End If
        Next
        If outputCAs.Length > 1 Then
            ' Array.Sort with a keys array and an items array reorders the descriptions in step
            ' with the codes. Sorting is by code over indices 1 to Length - 1 only.
            Array.Sort(outputCAs, outputReportingKeys, 1, outputCAs.Length - 1)
        End If
        ReDim CAs(0 To outputCAs.Length - 1)
        ' The first item is built with the code first and the label second, while the loop builds
        ' the others with the description first and the code second.
        CAs(0) = New CAtwoItemList(outputCAs(0), outputReportingKeys(0), False, True)
        For indexvalue = 1 To outputCAs.Length - 1
            CAs(indexvalue) = New CAtwoItemList(outputReportingKeys(indexvalue), outputCAs(indexvalue), True, True)
        Next
        ' The same item objects are added to every combo, and each combo is bound through the
        ' items' Value and Display properties.
        For Each combo In comboColl
            combo.Items.Clear()
            combo.ValueMember = "Value"
            combo.DisplayMember = "Display"
            combo.Items.AddRange(CAs)
            SetDropdownWidth(combo)
            ' Only DropDownList combos are forced onto the first entry. Editable combos keep their
            ' own text.
            If combo.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList _
            Then
                combo.SelectedIndex = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Widens the drop-down list so that the longest item text fits, and never makes it narrower
    ''' than the combo itself. Strings are measured as they are, TwoItemList items by their Display
    ''' text, and any other item as an empty string.
    ''' </summary>
    Public Sub SetDropdownWidth(ByVal input As Windows.Forms.ComboBox)
        Dim minwidth As Double
        Dim width As Drawing.SizeF
        Dim temp As Object
        Dim radius As Integer
        Dim label As String
        Dim comboboxgraphics As Drawing.Graphics
        ' The Graphics object from CreateGraphics is disposed at the end so that the handle is not
        ' held.
        comboboxgraphics = input.CreateGraphics
        For Each temp In input.Items
            label = ""
            If TypeOf temp Is String Then
                label = CType(temp, String)
            ElseIf TypeOf temp Is TwoItemList Then
                label = CType(temp, TwoItemList).Display
            End If
            width = comboboxgraphics.MeasureString(label, input.Font)
            If minwidth < width.Width Then
                minwidth = width.Width
            End If
        Next
        ' Example: a combo 120 pixels wide whose widest label measures 187.4 ends up with a
        ' 187-pixel drop-down, because Convert.ToInt32 rounds to the nearest integer.
        input.DropDownWidth = input.Width
        radius = Convert.ToInt32(minwidth)
        If input.DropDownWidth < radius Then
            input.DropDownWidth = radius
        End If
        comboboxgraphics.Dispose()
    End Sub
    ''' <summary>
    ''' Fills a combo with fixed field labels: the percentage fields for cost, work and quantity, or
    ''' only the absolute quantity fields when QtyOnly is set.
    ''' </summary>
    Public Sub fillFieldCodes(ByRef combo As Windows.Forms.ComboBox, ByVal QtyOnly As Boolean)
        combo.Items.Clear()
        If Not QtyOnly Then
            combo.Items.Add("Cost:PV%")
            combo.Items.Add("Cost:EV% (BAC) ")
            combo.Items.Add("Cost:EV% (BAC) (L)")
            combo.Items.Add("Cost:" + strPercentSPENT_EAC_E(valueType.typeCost))
            combo.Items.Add("Cost:" + strPercentSPENT_EAC_L(valueType.typeCost))
            combo.Items.Add("Cost:" + strPercentSPENT_BAC_E(valueType.typeCost))
            combo.Items.Add("Cost:" + strPercentSPENT_BAC_L(valueType.typeCost))
            combo.Items.Add("Cost:PSP%")
            combo.Items.Add("Cost:ESP%")
            combo.Items.Add("Cost:ESP%(L)")
            combo.Items.Add("Work:PV%")
            combo.Items.Add("Work:EV% (BAC) ")
            combo.Items.Add("Work:EV% (BAC) (L)")
            combo.Items.Add("Work:" + strPercentSPENT_EAC_E(valueType.typeWork))
            combo.Items.Add("Work:" + strPercentSPENT_EAC_L(valueType.typeWork))
            combo.Items.Add("Work:" + strPercentSPENT_BAC_E(valueType.typeWork))
            combo.Items.Add("Work:" + strPercentSPENT_BAC_L(valueType.typeWork))
            combo.Items.Add("Quantity:PV%")
            combo.Items.Add("Quantity:EV% (BAC) ")
            combo.Items.Add("Quantity:EV% (BAC) (L)")
            combo.Items.Add("Quantity:" + strPercentSPENT_EAC_E(valueType.typeQty))
            combo.Items.Add("Quantity:" + strPercentSPENT_EAC_L(valueType.typeQty))
            combo.Items.Add("Quantity:" + strPercentSPENT_BAC_E(valueType.typeQty))
            combo.Items.Add("Quantity:" + strPercentSPENT_BAC_L(valueType.typeQty))
        Else
            combo.Items.Add("Quantity:PV")
            combo.Items.Add("Quantity:EV")
            combo.Items.Add("Quantity:EV(L)")
            combo.Items.Add("Quantity:" + strAC_E(valueType.typeQty))
            combo.Items.Add("Quantity:" + strAC_L(valueType.typeQty))
        End If
        ' Both branches add at least two items, so index 1 is valid. By default it selects
        ' "Cost:EV% (BAC) " or "Quantity:EV".
        combo.SelectedIndex = 1
    End Sub
    ''' <summary>
    ''' Counts how many of the CA combos named cboCA1 to cboCA26 have a selection other than "None".
    ''' Each of those names must exist in the form's controlsToName map, and each combo must have a
    ''' CAtwoItemList selected, otherwise the lookup or the cast fails.
    ''' </summary>
    Public Function CountOfTDCurves(ByRef rfrm As frmCrossTab) As Integer
        Dim Count As Integer
        Dim i As Integer
        Count = 0
        For i = 1 To 26
            If CType(CType(rfrm.controlsToName("cboCA" + CStr(i)), ComboBox).SelectedItem, CAtwoItemList).Value <> "None" Then
                Count = Count + 1
            End If
        Next i
        Return Count
    End Function
    ''' <summary>
    ''' Sets the date format of the category axis to match the calculation period: the full date for
    ''' daily and weekly, month and year for monthly and quarterly, and the year only for yearly.
    ''' Radar charts and any other period type are left as they are.
    ''' </summary>
    Public Sub ChartDateFormat(ByRef calc As Calculation, ByRef ch As Excel.Chart)
        If ch.ChartType = Excel.XlChartType.xlRadarMarkers Then Exit Sub
        If calc.CalculationType.getcalculation = periodCalculations.CalculationType.Daily _
        Or calc.CalculationType.getcalculation = periodCalculations.CalculationType.Weekely Then
            ch.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).TickLabels.NumberFormat = "d-mmm-yyyy"
        ElseIf calc.CalculationType.getcalculation = periodCalculations.CalculationType.Monthly _
        Or calc.CalculationType.getcalculation = periodCalculations.CalculationType.Quarterly Then
            ch.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).TickLabels.NumberFormat = "mmm-yyyy"
        ElseIf calc.CalculationType.getcalculation = periodCalculations.CalculationType.Yearly Then
            ch.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).TickLabels.NumberFormat = "yyyy"
        End If
    End Sub
    ''' <summary>
    ''' Returns the array itself when its bounds already cover startPeriod to endperiod. Otherwise
    ''' it copies into a new array with lower bound 0 and fills positions outside the source bounds
    ''' with 0. For example, data indexed 3 to 10 with a requested range of 1 to 12 gives zeros at
    ''' 1, 2, 11 and 12.
    ''' </summary>
    Public Function expandedVariantArray(ByRef startPeriod As Integer, ByRef endperiod As Integer, ByRef data As Object) As Object
        Dim temp As Object
        Dim i As Integer
        If LBound(data) <= startPeriod And UBound(data) >= endperiod Then
            Return data
        End If
        ReDim temp(0 To endperiod)
        For i = startPeriod To endperiod
            If i < LBound(data) Or i > UBound(data) Then
                temp(i) = 0
            Else
                temp(i) = data(i)
            End If
        Next i
        Return CType(temp, Object)
    End Function
    ''' <summary>
    ''' Replaces standard EV terms with the user's substitutes when the form is the
    ''' investment-analysis form, and otherwise returns fixed defaults. On other forms "EAC" maps to
    ''' "AC", and on the investment form "ESP" and "SP" both read the same SP text box. Unknown
    ''' terms throw.
    ''' </summary>
    Public Function terminology(ByRef term As String, ByRef inputFrm As System.Windows.Forms.Form) As String
        Dim IAform As Boolean
        If TypeOf inputFrm Is frmInvestmentAnalysis Then
            IAform = True
        Else
            IAform = False
        End If
        If term = "EAC" Then
            If IAform Then
                Return CType(inputFrm, frmInvestmentAnalysis).txtTermSubstEAC.Text
            Else
                Return "AC"
            End If
        ElseIf term = "ESP" Then
            If IAform Then
                Return CType(inputFrm, frmInvestmentAnalysis).txtTermSubstSP.Text
            Else
                Return "ESP"
            End If
        ElseIf term = "SP" Then
            If IAform Then
                Return CType(inputFrm, frmInvestmentAnalysis).txtTermSubstSP.Text
            Else
                Return "SP"
            End If
        ElseIf term = "P" Then
            If IAform Then
                Return CType(inputFrm, frmInvestmentAnalysis).txtTermSubstP.Text
            Else
                Return "P"
            End If
        ElseIf term = "I" Then
            If IAform Then
                Return CType(inputFrm, frmInvestmentAnalysis).txtTermSubstI.Text
            Else
                Return "I"
            End If
        ElseIf term = "FI" Then
            If IAform Then
                Return CType(inputFrm, frmInvestmentAnalysis).txtTermSubstFI.Text
            Else
                Return "FI"
            End If
        Else
            Throw New ApplicationException("Invalid term passed to Misc.terminology")
        End If
    End Function
    ''' <summary>
    ''' Ratio of the status period to the last period, with offsets that depend on the flags. For
    ''' example, with status 5 and last period 10: the default gives 6/11 ≈ 0.545, Histogram gives
    ''' 7/12 ≈ 0.583, noPriorFirstPeriodDate gives 0.5, and both flags together give 1.5.
    ''' </summary>
    Public Function statusDistanceMultiplier(ByRef calc As Calculation, Optional ByRef noPriorFirstPeriodDate As Boolean = False, Optional ByRef Histogram As Boolean = False) As Double
        Dim statusPeriod As Integer
        statusPeriod = calc.statusPeriod0
        ' With both periods at zero the ratio is defined as 0, which also keeps the
        ' noPriorFirstPeriodDate branches from computing 0/0.
        If statusPeriod = 0 And calc.lastperiod = 0 Then
            Return 0
        ElseIf noPriorFirstPeriodDate Then
            If Histogram Then
                Return ((statusPeriod) / calc.lastperiod) + 1
            Else
                Return (statusPeriod) / calc.lastperiod
            End If
        Else
            If Histogram Then
                Return (statusPeriod + 2) / (calc.lastperiod + 2)
            Else
                Return (statusPeriod + 1) / (calc.lastperiod + 1)
            End If
        End If
    End Function
    ''' <summary>
    ''' True only when the named control exists in the form's controlsToName map and is a CheckBox
    ''' or RadioButton that is checked. A missing name or any other control type gives False.
    ''' </summary>
    Public Function ExistAndSet(ByRef controlName As String, ByRef repForm As System.Windows.Forms.Form) As Boolean
        Dim ConDic As Dictionary(Of String, Windows.Forms.Control) = Nothing
        Dim exists As Boolean
        Dim ctrl As Windows.Forms.Control
        Dim ReturnVal As Boolean = False
        If TypeOf repForm Is frmCrossTab Then
            ConDic = CType(repForm, frmCrossTab).controlsToName
        ElseIf TypeOf repForm Is frmInvestmentAnalysis Then
            ConDic = CType(repForm, frmInvestmentAnalysis).controlsToName
        End If
        exists = False
        If ConDic.ContainsKey(controlName) Then
            ctrl = ConDic.Item(controlName)
            exists = True
        Else
            exists = False
            ctrl = Nothing
        End If
        If exists Then
            If TypeOf ctrl Is Windows.Forms.CheckBox Then
                If CType(ctrl, Windows.Forms.CheckBox).Checked Then
                    ReturnVal = True
                End If
            ElseIf TypeOf ctrl Is Windows.Forms.RadioButton Then
                If CType(ctrl, Windows.Forms.RadioButton).Checked Then
                    ReturnVal = True
                End If
            End If
        End If
        Return ReturnVal
    End Function
    ''' <summary>
    ''' Deletes hidden sheets whose names start with "GR" that no chart sheet still uses as its data
    ''' source. Deletion runs with Excel alerts suppressed.
    ''' </summary>
    Public Sub cleanup(ByRef wrkBk As Excel.Workbook)
        Dim rcs As New Dictionary(Of String, Excel.Worksheet)(System.StringComparer.CurrentCultureIgnoreCase)
        Dim i As Integer
        Dim ch As Excel.Chart
        Dim sht As Excel.Worksheet
        Dim srs As Excel.Series
        Dim frmla As String
        Dim rangecomma As Integer
        Dim rangebang As Integer
        Dim rangestartaddress As String
        Dim temp As String
        ' The dictionary ignores case, matching how Excel treats sheet names, so a name parsed
        ' from a formula finds its sheet regardless of letter case. Any visibility other than
        ' visible, including very hidden, makes a sheet a candidate.
        For Each sht In wrkBk.Worksheets
            If UCase(Left(sht.Name, 2)) = "GR" And sht.Visible <> Excel.XlSheetVisibility.xlSheetVisible Then
                rcs.Add(sht.Name, sht)
            End If
        Next
        ' Workbook.Charts covers chart sheets only, and only the first series of each is examined
        ' to decide which sheet it depends on.
        For Each ch In wrkBk.Charts
            If CType(ch.SeriesCollection, Excel.SeriesCollection).Count > 0 Then
                srs = ch.SeriesCollection(1)
                If srs Is Nothing Then
                Else
                    frmla = ""
                    ' A COMException with either of the two listed codes makes that chart be
                    ' skipped. Any other COM error is rethrown.
                    Try
                        frmla = srs.Formula
                    Catch ex As System.Runtime.InteropServices.COMException
                        If ex.ErrorCode = &H800A03EC Then
                        ElseIf ex.ErrorCode = &H800A07E7 Then
                        Else
                            Throw
                        End If
                        Continue For
                    End Try
                    ' Parsing example: for =SERIES(Sheet1!$A$1,'GR 3'!$A$2:$A$10,...), the first
                    ' comma is found, then the next "!" after it. The variable named rangecomma
                    ' ends up holding the position just before that "!".
                    rangebang = InStr(frmla, ",")
                    rangecomma = InStr(rangebang, frmla, "!") - 1
                    rangebang = 0
                    ' Scans back from that position to the preceding comma, so the text between
                    ' them is the sheet part of the second argument, here 'GR 3'. Setting i to 0
                    ' ends the loop.
                    For i = rangecomma To 1 Step -1
                        If Mid(frmla, i, 1) = "," Then
                            rangebang = i + 1
                            i = 0
                        End If
                    Next
                    If rangebang = 0 Then
                        Return
                    End If
                    rangestartaddress = Mid(frmla, rangebang, rangecomma - rangebang + 1)
                    temp = Right(rangestartaddress, 1)
                    ' The surrounding quotes are removed only when they appear at both ends,
                    ' turning 'GR 3' into GR 3 so that it can match a dictionary key. A
                    ' double-quoted name is handled the same way below.
                    If temp = "'" Then
                        temp = Left(rangestartaddress, 1)
                        If temp <> "'" Then
                            Return
                        End If
                        rangestartaddress = Mid(rangestartaddress, 2, Len(rangestartaddress) - 2)
                    End If
                    temp = Right(rangestartaddress, 1)
                    If temp = Chr(34) Then
                        temp = Left(rangestartaddress, 1)
                        If temp <> Chr(34) Then
                            Return
                        End If
                        rangestartaddress = Mid(rangestartaddress, 2, Len(rangestartaddress) - 2)
                    End If
                    ' A sheet still used by a chart is taken off the deletion list, and whatever
                    ' remains afterwards is deleted.
                    If rcs.ContainsKey(rangestartaddress) Then
                        rcs.Remove(rangestartaddress)
                    End If
                End If
            End If
        Next
        ' Alerts are turned off so that Delete does not ask for confirmation. The outer Finally
        ' always calls restoreDisplayAlerts, even if a deletion throws.
        setDisplayAlerts(False)
        Try
        If rcs.Count > 0 Then
            For Each sht In rcs.Values
                Try
                    sht.Delete()
                Finally
                End Try
            Next
        End If
        Finally
            restoreDisplayAlerts()
        End Try
    End Sub
    ''' <summary>
    ''' Writes a four-row heading block in A1:J4, with each row merged across ten columns. Row 1
    ''' holds the title with the period type and status date, row 2 lists non-default calculation
    ''' settings, row 3 the project and row 4 the filter.
    ''' </summary>
    Public Sub generateReportHeading(ByVal reportname As String, ByVal destsheet As Excel.Worksheet, ByVal calc As Calculation)
        Dim notparameters As String
        notparameters = ""
        reportname = reportname & " - " & _
            calc.CalculationType.printCalculationType & _
            " As at " & FormatDate(calc.statusdate)
        destsheet.Cells(1, 1).value = reportname
        destsheet.Range(destsheet.Cells(1, 1), destsheet.Cells(1, 10)).Merge()
        ' Each active setting adds a phrase with a trailing space, so the phrases sit one after
        ' another on a single line.
        If calc.historicalExists And Not calc.UserSelectedHistorical And Not calc.amInvetstmentAnalysis Then
            notparameters = notparameters + "Not Using Historical Data "
        End If
        If Not calc.UsePercentComplete And Not calc.amInvetstmentAnalysis Then
            notparameters += "Not Using Percent Complete "
        End If
        If calc.UseBAC2asBAC Then
            notparameters += "Using BAC2 as BAC "
        End If
        If calc.UseSPasBAC Then
            notparameters += "Using SP as BAC "
        End If
        If calc.options.UsePV2asPV Then
            notparameters += "Using PV2 as PV "
        End If
        If calc.HasPVPercent Then
            notparameters += "Using %C for PV "
        End If
        If calc.hasCurrencyAdjustment Then
            notparameters = notparameters + "Currency Adjustment 1.0=" _
                & CStr(calc.currencyAdjsutment) + " "
        End If
        If calc.HasStaffing Then
            notparameters = notparameters + "Average " _
                & CType(calc.StaffingLevel, String) & " hours per period "
        End If
        ' Row 2 is written only when some setting applies, so a standard calculation leaves it
        ' empty, although the bold formatting below still covers it.
        If notparameters <> "" Then
            destsheet.Cells(2, 1).value = notparameters
            destsheet.Range(destsheet.Cells(2, 1), destsheet.Cells(2, 10)).Merge()
        End If
        destsheet.Cells(3, 1).value = "Project: " + calc.projectname
        destsheet.Range(destsheet.Cells(3, 1), destsheet.Cells(3, 10)).Merge()
        ' An empty filter string is shown as "No Filter" rather than as a bare label.
        If calc.getFilter.FilterString(calc) = "" Then
            destsheet.Cells(4, 1).value = "Filter: " + "No Filter"
        Else
            destsheet.Cells(4, 1).value = "Filter: " + calc.getFilter.FilterString(calc)
        End If
        destsheet.Range(destsheet.Cells(4, 1), destsheet.Cells(4, 10)).Merge()
        destsheet.Range(destsheet.Cells(1, 1), destsheet.Cells(4, 1)).Font.Bold = True
    End Sub
    Public Function GenerateGraphHeading(ByVal titletext As String, ByVal calc As Calculation) As String
        Dim notusinghistorical As String
        notusinghistorical = ""
        titletext = titletext & " - " & _
                 calc.CalculationType.printCalculationType & _
                 " As at " & FormatDate(calc.statusdate)
        titletext = titletext + vbLf + calc.projectname
        If calc.historicalExists = True And Not calc.UserSelectedHistorical And Not calc.amInvetstmentAnalysis Then
            notusinghistorical = notusinghistorical + "Not Using historical Data "
        End If
        If Not calc.UsePercentComplete And Not calc.amInvetstmentAnalysis Then
            notusinghistorical = notusinghistorical + "Not Using Percent Complete "
        End If
        If calc.UseBAC2asBAC Then
            notusinghistorical += "Using BAC2 as BAC "
        End If
        If calc.UseSPasBAC Then
            notusinghistorical += "Using SP as BAC "
        End If
        If calc.options.UsePV2asPV Then
            notusinghistorical += "Using PV2 as PV "
        End If
        If calc.HasPVPercent Then
            ' The historical, percent-complete and BAC/PV flags share one line, while the %C,
            ' currency and staffing notes each start a new line whenever some text is already
            ' there.
            If notusinghistorical <> "" Then notusinghistorical += vbLf
            notusinghistorical += "Using %C for PV "
        End If
        If calc.hasCurrencyAdjustment Then
            If notusinghistorical <> "" Then notusinghistorical += vbLf
            notusinghistorical = notusinghistorical + "Currency Adjustment 1.0=" + CStr(calc.currencyAdjsutment) + " "
        End If
        If calc.HasStaffing Then
            If notusinghistorical <> "" Then notusinghistorical += vbLf
            notusinghistorical = notusinghistorical + "Staffing Average " + CType(calc.StaffingLevel, String) + " hours per period "
        End If
        If notusinghistorical <> "" Then
            titletext = titletext & vbLf & notusinghistorical
        End If
        ' The filter text is appended straight onto the end of the title with no separator or line
        ' break, and an empty filter adds nothing.
        titletext += calc.getFilter.FilterString(calc)
        Return titletext
    End Function
    ''' <summary>
    ''' Draws a square status marker whose side equals the cell height, centered horizontally in the
    ''' cell and aligned to its top. For example, a cell with Left 100, Width 60 and Height 15 gives
    ''' a 15-point shape at left 122.5.
    ''' </summary>
    Public Sub AddTrafficLight(ByVal Variance As Integer, ByVal DestCell As Excel.Range)
        Dim trafficLight As Excel.Shape
        If Variance = 0 Then
            ' A zero variance is shown as a circle, and a non-zero variance as a triangle.
            trafficLight = DestCell.Worksheet.Shapes.AddShape(Microsoft.Office.Core.MsoAutoShapeType.msoShapeOval, _
            CType(DestCell.Left + DestCell.Width / 2 - DestCell.Height / 2, Single), _
            DestCell.Top, DestCell.Height, DestCell.Height)
        Else
            trafficLight = DestCell.Worksheet.Shapes.AddShape(Microsoft.Office.Core.MsoAutoShapeType.msoShapeIsoscelesTriangle, _
            CType(DestCell.Left + DestCell.Width / 2 - DestCell.Height / 2, Single), _
            DestCell.Top, DestCell.Height, DestCell.Height)
        End If
        trafficLight.Fill.Solid()
        ' Each call adds a new shape, so calling this twice for the same cell stacks two markers.
        If Variance = 0 Then
            trafficLight.Fill.ForeColor.RGB = QBColor(10)   'Green
        ElseIf Variance > 0 Then
            trafficLight.Fill.ForeColor.RGB = CInt(&HFFFF00)   'Cyan
        Else
            trafficLight.Fill.ForeColor.RGB = QBColor(12) 'Red
            ' Flipping vertically turns the negative-variance triangle upside down, so it points
            ' the opposite way from the positive one.
            trafficLight.Flip(Microsoft.Office.Core.MsoFlipCmd.msoFlipVertical)
        End If

    End Sub
End Module
