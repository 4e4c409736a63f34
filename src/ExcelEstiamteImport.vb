' Reads estimate rows from one visible sheet of an Excel workbook and passes them to an
' IEveDataInput. OpenFile opens the workbook through the Excel application supplied by Utils, asks
' the user to choose a sheet, and stores that sheet along with the helpers; it must run before the
' other members, which depend on what it sets. ReadData then alternates isEOF and readfields,
' which share currentrow, and sends each data row to AddProjectLine while remembering any
' status-date marker row. CloseFile closes the workbook and calls Finish.
Imports Excel = Microsoft.Office.Interop.Excel

Public Class ExcelEstiamteImport
    Implements IEveFileBasedImporter

    Protected DataInput As IEveDataInput
    Protected Utils As IEveUtilities

    Protected inputfile As Excel.Worksheet

    ''' <summary>
    ''' File name without its extension, used as the project number for rows whose first column is
    ''' empty.
    ''' </summary>
    Protected filename As String

    ''' <summary>
    ''' Number of the last row read, 0 before any. readfields increments it before reading and isEOF
    ''' looks at currentrow + 1, so the two stay in step; it also appears in error messages and
    ''' serves as the fallback activity id.
    ''' </summary>
    Protected currentrow As Integer


    Public Function OpenFile(ByVal path As String, ByVal DataInputObject As IEveDataInput, ByVal Utilities As IEveUtilities) As Boolean Implements IEveFileBasedImporter.OpenFile

        Dim selectSheetForm As SelectExcelImportOptions

        Dim workbook As Excel.Workbook
        Dim worksheet As Excel.Worksheet

        selectSheetForm = New SelectExcelImportOptions

        ' Resetting to 0 makes the first readfields call read row 1 of the chosen sheet.
        currentrow = 0

        DataInput = DataInputObject
        Utils = Utilities

        workbook = (CType(Utils.getCurrentExcel(), Microsoft.Office.Interop.Excel.Application)).Workbooks.Open(path)

        ' Only visible sheets are offered to the user; hidden sheets cannot be selected.
        For Each worksheet In workbook.Worksheets
            If worksheet.Visible = Excel.XlSheetVisibility.xlSheetVisible Then
                selectSheetForm.addSheet(worksheet.Name)
            End If
        Next

        selectSheetForm.SheetSelectOnly()

        filename = IO.Path.GetFileNameWithoutExtension(path)

        selectSheetForm.ShowDialog()

        ' The value from the form's getsheet indexes the workbook's Worksheets collection.
        inputfile = workbook.Worksheets(selectSheetForm.getsheet)
        selectSheetForm.Dispose()

        DataInput.SetImportStrategy(ImportStrategy.ImportEstimates)

        Return True

    End Function

    Public Sub ReadData() Implements IEveFileBasedImporter.ReadData
        Dim dbfline() As String

        Dim projnum As String
        Dim pn As String
        Dim BAC As Double
        Dim SP As Double
        Dim BACwork As Double
        Dim BACqty As Double
        Dim BACunits As String
        Dim statusdatedata As Date

        Dim containsstatusdate As Boolean
        Dim hasstatusdate As Boolean

        Dim sched As String

        Dim notes As String

        Dim activityid As String

        Dim breakout1 As String
        Dim breakout2 As String
        Dim breakout3 As String
        Dim breakoutvalue As String

        Dim OPpercent As Double
        Dim OPearnedtimeval As Double

        Dim CAMpercent As Double

        Dim ESpercent As Double
        Dim ESearnedtimeval As Double
        Dim ESnotes As String

        Dim BCWPvalue As Double

        Dim WPpercent As Double
        Dim WPactivityid As String
        Dim WPPercentAttachedTo As String

        Dim SchedulingPercent As Double
        Dim SchedulingEarnedHrs As Double
        Dim SchedulingNotes As String



        ' A status-date marker row needs at least 4 fields: the marker, then year, month and day.
        ' Every other row needs at least 9. For example, a row filled only through column 8
        ' returns 8 fields and is rejected.
        While Not isEOF()
            Try
                containsstatusdate = False
                dbfline = readfields()
                If dbfline.GetLength(0) = 0 Then
                    Throw New EVEImporterInvalidDataException("Line " & currentrow & " does not have enough fields.")
                End If

                If Trim(LCase(dbfline(0))) = "~!~statusdate~!~" Then
                    If dbfline.GetLength(0) < 4 Then
                        Throw New EVEImporterInvalidDataException("Line " & currentrow & " does not have enough fields..")
                    End If
                Else
                    If dbfline.GetLength(0) < 9 Then
                        Throw New EVEImporterInvalidDataException("Line " & currentrow & " does not have enough fields...")
                    End If
                End If


                ' A data row whose BAC column is non-blank and non-numeric is taken as a heading
                ' and replaced by the next row. Only one row is skipped this way, and the
                ' replacement is checked only for its field count, so a second heading row fails
                ' the BAC check below.
                If Not (Trim(LCase(dbfline(0))) = "~!~statusdate~!~") And Not IsNumeric(dbfline(3)) And Trim(dbfline(3)) <> "" Then
                    dbfline = readfields()
                    If dbfline.GetLength(0) < 9 Then
                        Throw New EVEImporterInvalidDataException("Line " & currentrow & " does not have enough fields...")
                    End If
                End If

            Catch e As FileIO.MalformedLineException
                Throw New EVEImporterInvalidDataException("Error reading line " & currentrow & ".")
            End Try

            If Trim(LCase(dbfline(0))) = "~!~statusdate~!~" Then
                'statusdate line

                If Not (IsNumeric(dbfline(1)) And IsNumeric(dbfline(2)) And IsNumeric(dbfline(3))) Then
                    Throw New EVEImporterInvalidDataException("Line " & currentrow & " contains inalid statusdate data")
                End If

                ' Columns 2–4 are passed as year, month and day through implicit string-to-number
                ' conversion. A combination with no valid date makes the Date constructor throw.
                statusdatedata = New Date(dbfline(1), dbfline(2), dbfline(3))

                hasstatusdate = True
                containsstatusdate = True
            Else
                ' An empty project column falls back to the file name, and an empty activity
                ' column falls back to the row number, so row 12 gets the activity id "12".
                If Len(dbfline(0)) = 0 Then
                    projnum = filename
                Else
                    projnum = dbfline(0)
                End If

                If Len(dbfline(1)) = 0 Then
                    activityid = currentrow.ToString
                Else
                    activityid = dbfline(1)
                End If

                sched = dbfline(2)


                ' Blank numeric cells count as zero. BAC is converted through Decimal and then
                ' used both as BAC and as the BCWP value.
                If Trim(dbfline(3)) = "" Then
                    dbfline(3) = "0"
                End If
                If Not IsNumeric(dbfline(3)) Then
                    Throw New EVEImporterInvalidDataException("BAC must be a number in input row " & currentrow)
                End If
                Dim _BAC As Double = Convert.ToDouble(CDec(dbfline(3)))
                BAC = _BAC
                BCWPvalue = _BAC

                If Trim(dbfline(4)) = "" Then
                    dbfline(4) = "0"
                End If
                If Not IsNumeric(dbfline(4)) Then
                    Throw New EVEImporterInvalidDataException("SP must be a number in input row " & currentrow)
                End If
                SP = Convert.ToDouble(CDec(dbfline(4)))

                If Trim(dbfline(5)) = "" Then
                    dbfline(5) = "0"
                End If
                ' The work column passes through Utils.stripUnits before both the numeric check
                ' and the conversion, so only the stripped text has to be numeric.
                If Not IsNumeric(Utils.stripUnits(dbfline(5))) Then
                    Throw New EVEImporterInvalidDataException("BAC work must be a number in input row " & currentrow)
                End If
                Dim _BACwork As Double = Convert.ToDouble(CDec(Utils.stripUnits(dbfline(5))))
                BACwork = _BACwork

                ESearnedtimeval = _BACwork

                If Trim(dbfline(6)) = "" Then
                    dbfline(6) = "0"
                End If
                If Not IsNumeric(dbfline(6)) Then
                    Throw New EVEImporterInvalidDataException("BAC quantity must be a number in input row " & currentrow)
                End If
                ' Quantity uses an implicit string-to-Double conversion, not CDec, and also serves
                ' as the earned value for the quantity basis.
                Dim _BACqty As Double = dbfline(6)
                BACqty = _BACqty
                OPearnedtimeval = _BACqty

                BACunits = dbfline(7)


                ' These percentages and ESnotes are reset to zero or empty on every data row.
                OPpercent = 0
                CAMpercent = 0
                ESpercent = 0

                ESnotes = ""

                breakout1 = dbfline(8)

                ' Columns 10–17 are optional and mapped by position. readfields drops trailing
                ' blank cells, so any missing trailing column becomes an empty string here.
                If dbfline.GetLength(0) >= 10 Then
                    breakout2 = dbfline(9)
                Else
                    breakout2 = ""
                End If

                If dbfline.GetLength(0) >= 11 Then
                    breakoutvalue = dbfline(10)
                Else
                    breakoutvalue = ""
                End If


                If dbfline.GetLength(0) >= 12 Then
                    WPactivityid = dbfline(11)
                Else
                    WPactivityid = ""
                End If

                If dbfline.GetLength(0) >= 13 Then
                    SchedulingNotes = dbfline(12)
                Else
                    SchedulingNotes = ""
                End If

                If dbfline.GetLength(0) >= 14 Then
                    notes = dbfline(13)
                Else
                    notes = ""
                End If

                If dbfline.GetLength(0) >= 15 Then
                    breakout3 = dbfline(14)
                Else
                    breakout3 = ""
                End If

                If dbfline.GetLength(0) >= 16 Then
                    WPPercentAttachedTo = dbfline(15)
                Else
                    WPPercentAttachedTo = ""
                End If

                If dbfline.GetLength(0) >= 17 Then
                    pn = dbfline(16)
                Else
                    pn = ""
                End If
                ' Each data row goes to DataInput as one call. BAC, work and quantity each appear
                ' several times, as both their value and their earned-basis figure.
                DataInput.AddProjectLine(projnum, activityid, 1, False, sched, WPpercent, SchedulingPercent, SchedulingEarnedHrs, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _BAC, BAC, BCWPvalue, SP, OPpercent, _BACwork, BACwork, ESearnedtimeval, CAMpercent, _BACqty, BACqty, OPearnedtimeval, ESpercent, BACunits, ESnotes, breakout1, breakout2, breakoutvalue, WPactivityid, SchedulingNotes, notes, breakout3, WPPercentAttachedTo, pn)

            End If
        End While
        ' The status date is sent once, after all rows are read. If there are several marker rows,
        ' the last one read wins; if there are none, NoStatusDate is called instead.
        If Not hasstatusdate Then
            DataInput.NoStatusDate()
        Else
            DataInput.SetStatusDate(statusdatedata)
        End If
    End Sub

    ''' <summary>
    ''' Closes the workbook that owns the selected sheet, then tells DataInput the import is
    ''' complete.
    ''' </summary>
    Public Sub CloseFile() Implements IEveFileBasedImporter.CloseFile
        CType(inputfile.Parent, Excel.Workbook).Close()
        DataInput.Finish()
    End Sub

    ''' <summary>
    ''' Data ends at the first row whose column 3 is empty or whitespace, so a blank schedule cell
    ''' stops the import even if later rows hold data. A marker row passes this check because its
    ''' month sits in column 3.
    ''' </summary>
    Public Function isEOF() As Boolean
        If IsNothing(inputfile.Cells(currentrow + 1, 3).value) Then
            Return True
        End If

        If Trim(inputfile.Cells(currentrow + 1, 3).value.ToString) = "" Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Advances to the next row and scans columns 17 down to 1 for the last non-blank cell, then
    ''' returns an array sized to that column. For example, if column 11 is the last filled cell, 11
    ''' elements are returned. Empty cells before it become "", and columns beyond 17 are ignored. A
    ''' fully empty row returns a single-element array holding Nothing.
    ''' </summary>
    Public Function readfields() As String()
        Dim sFields(0) As String
        Dim field As Integer
        Dim maxcol As Integer = 17

        currentrow = currentrow + 1
        field = maxcol
        While field > 0
            If (Not IsNothing(inputfile.Cells(currentrow, field).value)) Then
                If Trim(inputfile.Cells(currentrow, field).value.ToString) <> "" Then
                    ReDim sFields(0 To field - 1)
                    For count = 1 To field
                        If Not IsNothing(inputfile.Cells(currentrow, count).value) Then
                            sFields(count - 1) = inputfile.Cells(currentrow, count).value.ToString
                        Else
                            sFields(count - 1) = ""
                        End If
                    Next count
                    Return sFields
                End If
            End If
            field = field - 1
        End While

        'at this point the line appears to be empty.
        ReDim sFields(0)
        Return sFields
    End Function

End Class
