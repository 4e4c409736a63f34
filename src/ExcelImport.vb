' Reads project schedule rows from one visible worksheet of an Excel workbook and passes each row,
' parsed and validated, to the host's data input object. OpenFile must run first. It opens the
' workbook through the host's Excel application, lets the user pick a sheet and an import
' strategy, and stores the sheet, data input and utilities in fields. ReadData then alternates
' isEOF and readfields, which share currentrow as the last row read, turns the 40 cell strings
' into typed values, sends each row with AddProjectLine and finally reports the status date.
' CloseFile closes the workbook through the stored sheet, and stripUnits with stripUnitsMain cut a
' trailing time unit off a number string.
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel

Public Class ExcelImport
    Implements IEveFileBasedImporter

    'Open the input file
    'Note this could alternatively
    'Ask the user for access credentials, etc, and then download a file to then process
    Protected DataInput As IEveDataInput
    ''' <summary>
    ''' Host utilities, used here to reach the running Excel application and to remove units from
    ''' work values.
    ''' </summary>
    Protected Utils As IEveUtilities
    ''' <summary>
    ''' Sheet chosen in the options dialog; isEOF, readfields and CloseFile all read it, so OpenFile
    ''' must have set it first.
    ''' </summary>
    Protected inputfile As Excel.Worksheet
    ''' <summary>
    ''' File name without folder or extension, used as the project id when a row's first cell is
    ''' blank.
    ''' </summary>
    Protected filename As String
    ''' <summary>
    ''' One-based number of the last worksheet row read, zero before the first; readfields advances
    ''' it and isEOF looks one row past it.
    ''' </summary>
    Protected currentrow As Integer


    ''' <summary>
    ''' Resets the row counter, so each open starts from the top of the sheet. Returns False when
    ''' the options dialog is cancelled.
    ''' </summary>
    Public Function OpenFile(path As String, DataInputObject As IEveDataInput, Utilities As IEveUtilities) As Boolean Implements IEveFileBasedImporter.OpenFile
        Dim exceloptionsform As New SelectExcelImportOptions
        currentrow = 0
        DataInput = DataInputObject
        Utils = Utilities
        'open Excel file

        Dim mywb As Excel.Workbook = CType(Utils.getCurrentExcel(), Excel.Application).Workbooks.Open(path)
        ' Only visible sheets are offered, so hidden and very hidden sheets never appear in the
        ' dialog.
        For Each ws As Excel.Worksheet In mywb.Worksheets
            If ws.Visible = Excel.XlSheetVisibility.xlSheetVisible Then
                exceloptionsform.addSheet(ws.Name)
            End If
        Next
        filename = System.IO.Path.GetFileNameWithoutExtension(path)

        ' The dialog is modal; the sheet and import strategy are read only after it closes. Cancel
        ' or the close box ends the import, and CloseFile closes the workbook through the sheet.
        Dim answer As DialogResult = exceloptionsform.ShowDialog()
        inputfile = mywb.Worksheets.Item(exceloptionsform.getsheet())
        If answer <> DialogResult.OK Then
            exceloptionsform.Dispose()
            Return False
        End If
        ' The strategy is handed over only on OK, before ReadData adds any line.
        DataInput.SetImportStrategy(exceloptionsform.importType)
        exceloptionsform.Dispose()
        Return True

    End Function

    ''' <summary>
    ''' Walks the sheet from the row after currentrow to the first row whose column B is blank. A
    ''' row is skipped unless it is the status date marker or has a numeric outline level in column
    ''' C, so header and note rows pass by. Every other field is then checked, and the first bad one
    ''' throws EVEImporterInvalidDataException with the row number, which ends the import with
    ''' earlier rows already added. Only rows that pass every check reach AddProjectLine.
    ''' </summary>
    Public Sub ReadData() Implements IEveFileBasedImporter.ReadData


        ' Stays False unless a marker row is read; after the loop it decides between NoStatusDate
        ' and SetStatusDate.
        Dim statusdateset As Boolean

        Dim StatusDate As DateTime

        Dim inputfields() As String
        Dim id As String
        Dim activity_id As String
        Dim outline As Integer
        Dim summary As Boolean
        Dim activity_Name As String
        Dim BAC As Double
        Dim sub_BAC As Double
        Dim EAC As Double
        Dim SP As Double
        Dim cost_variation As Double
        Dim BACWork As Double
        Dim Sub_bacwork As Double
        Dim EACWork As Double
        Dim BACquantity As Double
        Dim sub_bacquantity As Double
        Dim EACquantity As Double
        Dim work_name As String
        Dim units As String
        Dim WorkVariation As Double
        Dim ResourceID As String
        Dim ResortceDescription As String
        Dim earlystart As Date
        Dim earlyfinish As Date
        Dim baseline1start As Date
        Dim baseline1finish As Date
        Dim baseline2start As Date
        Dim baseline2finish As Date
        Dim latestart As Date
        Dim latefinish As Date
        Dim percentcomplete As Double
        Dim costpercentcomplete As Double
        Dim workpercentcomplete As Double
        Dim value1 As String

        Dim quantityvariation As Double
        Dim userdefinedmetricname As String

        Dim resourceuser1 As String
        Dim resourceuser2 As String
        Dim resourceuser3 As String
        Dim resourceuser4 As String
        Dim resourceuser5 As String
        Dim error_found As Boolean

        Do Until isEOF()


            Try
                error_found = False
                inputfields = readfields()
                ' A row is skipped only when both tests hold, so a marker row passes even with
                ' text in its third cell, and any row with a number in column C is treated as
                ' data.
                If ((Trim(LCase(inputfields(0))) <> "~!~statusdate~!~") And (IsNumeric(inputfields(2)) = False)) Then
                    Continue Do
                End If
            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                Throw (New EVEImporterInvalidDataException("Error reading line " & currentrow & "."))
            End Try


            If (Trim(LCase(inputfields(0))) = "~!~statusdate~!~") Then
                ' Columns B, C and D of the marker row hold year, month and day, in that order,
                ' for the Date constructor. A month of 13 passes IsNumeric but makes the
                ' constructor throw ArgumentOutOfRangeException, which nothing here catches.
                If ((IsNumeric(inputfields(1)) And (IsNumeric(inputfields(2))) And (IsNumeric(inputfields(3)))) = False) Then
                    Throw (New EVEImporterInvalidDataException("Line " & currentrow & " contains inalid statusdate data"))
                Else
                    StatusDate = New Date(CInt(inputfields(1)), CInt(inputfields(2)), CInt(inputfields(3)))
                    ' If the sheet has several marker rows, the last one read sets the status
                    ' date.
                    statusdateset = True
                    error_found = True
                    Continue Do
                End If
            End If

            ' A blank project id in column A falls back to the file name, so rows with no id from
            ' plan.xlsx all get the id plan.
            If Len(inputfields(0)) = 0 Then
                id = filename
            Else
                id = inputfields(0)
            End If

            If Len(inputfields(1)) = 0 Then
                activity_id = currentrow.ToString()
            Else
                activity_id = inputfields(1)
            End If

            If IsNumeric(inputfields(2)) = False Then
                Throw (New EVEImporterInvalidDataException("Outline level is not a number in input row " & currentrow))
            End If
            ' CInt rounds a fractional level to the nearest even number on a tie, so 2.5 becomes 2
            ' and 3.5 becomes 4.
            outline = CInt(inputfields(2))

            ' Lowercasing makes Yes, TRUE or Y equal their lowercase forms, and readfields has
            ' already trimmed the cell. Any other text, including an empty cell, throws.
            inputfields(3) = LCase(inputfields(3))
            If ((inputfields(3) = "yes") Or (inputfields(3) = "true") Or (inputfields(3) = "y") Or (inputfields(3) = "t")) Then
                summary = True
            ElseIf ((inputfields(3) = "no") Or (inputfields(3) = "false") Or (inputfields(3) = "n") Or (inputfields(3) = "f")) Then
                summary = False
            Else
                Throw (New EVEImporterInvalidDataException("Summary must be Yes or No in input row " & currentrow))
            End If


            activity_Name = inputfields(4)

            ' The three percent fields in columns N, T and Y have no blank default, unlike the
            ' amounts below, so an empty cell throws. They are checked before the dates, which
            ' decides which error a row with several bad cells reports.
            If IsNumeric(inputfields(13)) = False Then
                Throw (New EVEImporterInvalidDataException("Percent complete must be a number in input row " & currentrow))
            End If
            percentcomplete = CDbl(inputfields(13))

            If IsNumeric(inputfields(19)) = False Then
                Throw (New EVEImporterInvalidDataException("Percent complete must be a number in input row " & currentrow))
            End If
            costpercentcomplete = CDbl(inputfields(19))

            If IsNumeric(inputfields(24)) = False Then
                Throw (New EVEImporterInvalidDataException("Percent complete must be a number in input row " & currentrow))
            End If
            workpercentcomplete = CDbl(inputfields(24))

            ' IsDate and CDate follow the machine's current culture, so the day and month order of
            ' a text date depends on that culture.
            If IsDate(inputfields(5)) = False Then
                Throw (New EVEImporterInvalidDataException("Early Start must be a date in input row " & currentrow))
            End If
            earlystart = CDate(inputfields(5))

            If IsDate(inputfields(6)) = False Then
                Throw (New EVEImporterInvalidDataException("Early Finish must be a date in input row " & currentrow))
            End If
            earlyfinish = CDate(inputfields(6))

            ' Baseline 1 dates accept na, n/a or a blank cell and then copy the early dates; any
            ' other text that is not a date throws.
            If IsDate(inputfields(7)) = False Then
                If ((LCase(inputfields(7)) = "na") Or (LCase(inputfields(7)) = "n/a") Or (Trim(inputfields(7)) = "")) Then
                    baseline1start = earlystart
                Else
                    Throw (New EVEImporterInvalidDataException("Baseline Start must be a date in input row " & currentrow))
                End If
            Else
                baseline1start = CDate(inputfields(7))
            End If

            If IsDate(inputfields(8)) = False Then
                If ((LCase(inputfields(8)) = "na") Or (LCase(inputfields(8)) = "n/a") Or (Trim(inputfields(8)) = "")) Then
                    baseline1finish = earlyfinish
                Else
                    Throw (New EVEImporterInvalidDataException("Baseline Finish must be a date in input row " & currentrow))
                End If
            Else
                baseline1finish = CDate(inputfields(8))
            End If

            ' Baseline 2 falls back to baseline 1, so baseline 1 must be settled first. When both
            ' baselines are blank, all four baseline dates take the early start and finish.
            If IsDate(inputfields(9)) = False Then
                If ((LCase(inputfields(9)) = "na") Or (LCase(inputfields(9)) = "n/a") Or (Trim(inputfields(9)) = "")) Then
                    baseline2start = baseline1start
                Else
                    Throw (New EVEImporterInvalidDataException("Baseline2 Start must be a date in input row " & currentrow))
                End If
            Else
                baseline2start = CDate(inputfields(9))
            End If

            If IsDate(inputfields(10)) = False Then
                If ((LCase(inputfields(10)) = "na") Or (LCase(inputfields(10)) = "n/a") Or (Trim(inputfields(10)) = "")) Then
                    baseline2finish = baseline1finish
                Else
                    Throw (New EVEImporterInvalidDataException("Baseline2 Finish must be a date in input row " & currentrow))
                End If
            Else
                baseline2finish = CDate(inputfields(10))
            End If

            If IsDate(inputfields(11)) = False Then
                Throw (New EVEImporterInvalidDataException("Late Start must be a date in input row " & currentrow))
            End If
            latestart = CDate(inputfields(11))

            If IsDate(inputfields(12)) = False Then
                Throw (New EVEImporterInvalidDataException("Late Finish must be a date in input row " & currentrow))
            End If
            latefinish = CDate(inputfields(12))

            ' Blank amounts become zero before the numeric check. The value goes through Decimal
            ' on the way to Double, so a number beyond Decimal's range (about 7.9e28) passes
            ' IsNumeric but throws OverflowException.
            If (Trim(inputfields(14)) = "") Then
                inputfields(14) = "0"
            End If
            If IsNumeric(inputfields(14)) = False Then
                Throw (New EVEImporterInvalidDataException("BAC must be a number in input row " & currentrow))
            End If
            BAC = Convert.ToDouble(CDec(inputfields(14)))

            If (Trim(inputfields(15)) = "") Then
                inputfields(15) = "0"
            End If
            If IsNumeric(inputfields(15)) = False Then
                Throw (New EVEImporterInvalidDataException("BAC2 must be a number in input row " & currentrow))
            End If
            sub_BAC = Convert.ToDouble(CDec(inputfields(15)))


            If (Trim(inputfields(16)) = "") Then
                inputfields(16) = "0"
            End If
            If IsNumeric(inputfields(16)) = False Then
                Throw (New EVEImporterInvalidDataException("EAC must be a number in input row " & currentrow))
            End If
            EAC = Convert.ToDouble(CDec(inputfields(16)))

            If (Trim(inputfields(17)) = "") Then
                inputfields(17) = "0"
            End If
            If IsNumeric(inputfields(17)) = False Then
                Throw (New EVEImporterInvalidDataException("SP must be a number in input row " & currentrow))
            End If
            SP = Convert.ToDouble(CDec(inputfields(17)))

            If (Trim(inputfields(20)) = "") Then
                inputfields(20) = "0"
            End If
            ' Work values are checked and converted after the utilities object removes a unit
            ' suffix. The same call runs twice, once for the check and once for the value. It is
            ' the utilities' stripUnits that is called here, not the one in this class.
            If IsNumeric(Utils.stripUnits(inputfields(20))) = False Then
                Throw (New EVEImporterInvalidDataException("BAC work must be a number in input row " & currentrow))
            End If
            BACWork = Convert.ToDouble(CDec(Utils.stripUnits(inputfields(20))))

            If (Trim(inputfields(21)) = "") Then
                inputfields(21) = "0"
            End If
            If IsNumeric(Utils.stripUnits(inputfields(21))) = False Then
                Throw (New EVEImporterInvalidDataException("BAC work2 must be a number in input row " & currentrow))
            End If
            Sub_bacwork = Convert.ToDouble(CDec(Utils.stripUnits(inputfields(21))))

            If (Trim(inputfields(22)) = "") Then
                inputfields(22) = "0"
            End If
            If IsNumeric(Utils.stripUnits(inputfields(22))) = False Then
                Throw (New EVEImporterInvalidDataException("EAC work must be a number in input row " & currentrow))
            End If
            EACWork = Convert.ToDouble(CDec(Utils.stripUnits(inputfields(22))))

            ' Quantities and the three variation fields go straight through CDbl, without the
            ' Decimal step used for costs and work.
            If (Trim(inputfields(25)) = "") Then
                inputfields(25) = "0"
            End If
            If IsNumeric(inputfields(25)) = False Then
                Throw (New EVEImporterInvalidDataException("BAC quantity must be a number in input row " & currentrow))
            End If
            BACquantity = CDbl(inputfields(25))

            If (Trim(inputfields(26)) = "") Then
                inputfields(26) = "0"
            End If
            If IsNumeric(inputfields(26)) = False Then
                Throw (New EVEImporterInvalidDataException("BAC quantity2 must be a number in input row " & currentrow))
            End If
            sub_bacquantity = CDbl(inputfields(26))


            If (Trim(inputfields(27)) = "") Then
                inputfields(27) = "0"
            End If
            If IsNumeric(inputfields(27)) = False Then
                Throw (New EVEImporterInvalidDataException("EAC Quantity must be a number in input row " & currentrow))
            End If
            EACquantity = (CDbl(inputfields(27)))

            ' The units text in column AD is taken as it is, and a blank cell is allowed.
            units = inputfields(29)

            If (Trim(inputfields(18)) = "") Then
                inputfields(18) = "0"
            End If
            If IsNumeric(inputfields(18)) = False Then
                Throw (New EVEImporterInvalidDataException("Cost Variation must be a number in input row " & currentrow))
            End If
            cost_variation = CDbl(inputfields(18))

            If (Trim(inputfields(23)) = "") Then
                inputfields(23) = "0"
            End If
            If IsNumeric(inputfields(23)) = False Then
                Throw (New EVEImporterInvalidDataException("Work Variation must be a number in input row " & currentrow))
            End If
            WorkVariation = CDbl(inputfields(23))

            If (Trim(inputfields(28)) = "") Then
                inputfields(28) = "0"
            End If
            If IsNumeric(inputfields(28)) = False Then
                Throw (New EVEImporterInvalidDataException("Quantity Variation must be a number in input row " & currentrow))
            End If
            quantityvariation = CDbl(inputfields(28))

            ResourceID = inputfields(30)
            ResortceDescription = inputfields(31)

            ' Fields from index 32 on are optional extras. Each length check keeps the index
            ' inside the array and gives an empty string when it is not.
            If inputfields.GetLength(0) >= 33 Then
                work_name = inputfields(32)
            Else
                work_name = ""
            End If

            If inputfields.GetLength(0) >= 34 Then
                value1 = inputfields(33)
            Else
                value1 = ""
            End If

            If inputfields.GetLength(0) >= 35 Then
                resourceuser1 = inputfields(34)
            Else
                resourceuser1 = ""
            End If


            If inputfields.GetLength(0) >= 36 Then
                resourceuser2 = inputfields(35)
            Else
                resourceuser2 = ""
            End If

            If inputfields.GetLength(0) >= 37 Then
                resourceuser3 = inputfields(36)
            Else
                resourceuser3 = ""
            End If


            If inputfields.GetLength(0) >= 38 Then
                resourceuser4 = inputfields(37)
            Else
                resourceuser4 = ""
            End If
            If inputfields.GetLength(0) >= 39 Then
                resourceuser5 = inputfields(38)
            Else
                resourceuser5 = ""
            End If

            If inputfields.GetLength(0) >= 40 Then
                userdefinedmetricname = inputfields(39)
            Else
                userdefinedmetricname = ""
            End If


            ' Arguments follow AddProjectLine's parameter order, not the column order: percent
            ' fields come before the dates, and each variation sits next to its amounts.
            DataInput.AddProjectLine(id, activity_id, outline, summary, activity_Name, _
                                     percentcomplete, costpercentcomplete, workpercentcomplete, earlystart, earlyfinish, _
                                     baseline1start, baseline1finish, baseline2start, baseline2finish, latestart, latefinish, _
                                     BAC, sub_BAC, EAC, SP, cost_variation, BACWork, Sub_bacwork, EACWork, WorkVariation, _
                                     BACquantity, sub_bacquantity, EACquantity, quantityvariation, units, _
                                     ResourceID, ResortceDescription, work_name, value1, _
                                     resourceuser1, resourceuser2, resourceuser3, resourceuser4, resourceuser5, _
                                     userdefinedmetricname)

        Loop
        ' Reported once, after every line has been added.
        If statusdateset = False Then
            DataInput.NoStatusDate()
        Else
            DataInput.SetStatusDate(StatusDate)
        End If

    End Sub

    ''' <summary>
    ''' Closes only the sheet's parent workbook, so the Excel application the host supplied stays
    ''' running. It needs inputfile to have been set by OpenFile.
    ''' </summary>
    Public Sub CloseFile() Implements IEveFileBasedImporter.CloseFile
        'clean up things after being given access to file by shell program

        Dim exappl As Excel.Workbook = inputfile.Parent
        exappl.Close()
    End Sub

    ''' <summary>
    ''' Peeks at column B of the next row without moving currentrow. A Nothing value, or text that
    ''' trims to empty, ends the data, so the first blank B cell stops the import even if filled
    ''' rows follow.
    ''' </summary>
    Public Function isEOF() As Boolean

        If (inputfile.Cells(currentrow + 1, 2).Value() Is Nothing) Then
            Return True
        ElseIf (Trim(inputfile.Cells(currentrow + 1, 2).Value.ToString) = "") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function readfields() As String()
        ' A bound of 40 gives 41 slots, 0 to 40. The loop fills slots 0 to 39 from columns A to
        ' AN, and slot 40 stays Nothing.
        Dim lineFields(40) As String
        Dim fieldcounter As Integer
        fieldcounter = 39

        ' currentrow moves before the cells are read, so after the call it names the row just
        ' returned, and error messages quote that row.
        currentrow = currentrow + 1
        For fieldcounter = 0 To 39

            If inputfile.Cells(currentrow, fieldcounter + 1).Value IsNot Nothing Then
                ' Each value is turned to text and trimmed, so numbers and dates reach ReadData in
                ' their ToString form and an empty cell arrives as an empty string.
                lineFields(fieldcounter) = Trim(inputfile.Cells(currentrow, fieldcounter + 1).Value.ToString)
            Else
                lineFields(fieldcounter) = ""
            End If

        Next
        Return lineFields

    End Function

    ''' <summary>
    ''' Removes at most one trailing unit from a value: 12.5 days gives 12.5. Suffixes are tried in
    ''' the listed order, and the empty If branches stop at the first match, so 8 hrs matches hrs
    ''' and becomes 8. Text with no known unit comes back unchanged.
    ''' </summary>
    Public Function stripUnits(ByVal UnitString As String) As String
        Dim tempstr As String

        tempstr = UnitString
        If (stripUnitsMain(tempstr, "hrs")) Then
        ElseIf (stripUnitsMain(tempstr, "hr")) Then
        ElseIf (stripUnitsMain(tempstr, "h")) Then
        ElseIf (stripUnitsMain(tempstr, "days")) Then
        ElseIf (stripUnitsMain(tempstr, "day")) Then
        ElseIf (stripUnitsMain(tempstr, "d")) Then
        ElseIf (stripUnitsMain(tempstr, "wks")) Then
        ElseIf (stripUnitsMain(tempstr, "wk")) Then
        ElseIf (stripUnitsMain(tempstr, "w")) Then
        ElseIf (stripUnitsMain(tempstr, "mons")) Then
        ElseIf (stripUnitsMain(tempstr, "mon")) Then
        ElseIf (stripUnitsMain(tempstr, "m")) Then
        ElseIf (stripUnitsMain(tempstr, "q")) Then
        ElseIf (stripUnitsMain(tempstr, "y")) Then
        End If
        stripUnits = tempstr

    End Function

    ''' <summary>
    ''' Compares the tail of the string, lowercased, with a lowercase suffix. On a match it cuts the
    ''' suffix off through the ByRef argument and trims the space left before it, so 40 Hrs with hrs
    ''' becomes 40. With no match, tempstr is untouched and False is returned.
    ''' </summary>
    Public Function stripUnitsMain(ByRef tempstr As String, ByVal suffix As String) As Boolean

        stripUnitsMain = False
        If LCase(Microsoft.VisualBasic.Right(tempstr, Len(suffix))) = suffix Then
            stripUnitsMain = True
            tempstr = Trim(Microsoft.VisualBasic.Left(tempstr, Len(tempstr) - Len(suffix)))
        End If


    End Function
End Class
