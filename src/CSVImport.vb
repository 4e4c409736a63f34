' Imports a project schedule from a comma-separated file into the calculation engine through
' IEveDataInput. OpenFile keeps the data-input and utilities objects, opens a TextFieldParser on
' the path and lets the user pick the import strategy in a SelectImportType dialog. ReadData then
' walks the file, checks every data row column by column and passes it to AddProjectLine, and at
' the end reports either the status date or its absence. readfields pads each record to a fixed
' width, so ReadData can index columns without bounds checks. OpenFile must run before ReadData,
' CloseFile or Dispose, because all three use the parser and objects it sets.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class CSVImport
    Implements IDisposable
    Implements IEveFileBasedImporter

    ''' <summary>
    ''' Receives every checked row through AddProjectLine and, after the last row, either
    ''' SetStatusDate or NoStatusDate.
    ''' </summary>
    Protected DataInput As IEveDataInput
    ''' <summary>
    ''' Used only to pass the work columns and the first quantity column through stripUnits before
    ''' the numeric test.
    ''' </summary>
    Protected Utils As IEveUtilities
    Protected inputfile As TextFieldParser 'this gets opened in OpenFile
    ''' <summary>
    ''' File name without folder or extension; ReadData uses it as the resource code of any row
    ''' whose first column is empty.
    ''' </summary>
    Protected filename As String

    ''' <summary>
    ''' initiates an eve import of the data file
    ''' </summary>
    ''' <param name="path">The path to the data file</param>
    ''' <param name="DataInputObject">An object to receive calls manipulation the calculation engine for input</param>
    ''' <returns>True if the file was opened, false if it was unable to open or the dialog was dismissed</returns>
    ''' <remarks></remarks>
    Public Function OpenFile(ByVal path As String, _
                             ByVal DataInputObject As IEveDataInput, _
                             ByVal Utilities As IEveUtilities) As Boolean Implements IEveFileBasedImporter.OpenFile

        Dim f As New SelectImportType
        DataInput = DataInputObject
        Utils = Utilities
        ' The parser stays open for ReadData to use, and CloseFile or Dispose closes it. A path
        ' that cannot be opened raises an exception from the parser constructor; this method
        ' returns False only when the dialog is dismissed.
        inputfile = New Microsoft.VisualBasic.FileIO.TextFieldParser(path)
        inputfile.SetDelimiters(",")
        ' For example, a path ending in plan.csv gives "plan".
        filename = IO.Path.GetFileNameWithoutExtension(path)
        ' ShowDialog is modal, so SetImportStrategy runs only after the user presses OK, and it
        ' gets whatever importType the form holds at that moment. Cancel or the close box ends
        ' the import.
        If f.ShowDialog() <> DialogResult.OK Then
            ' The form is disposed on both paths, but the parser opened above stays open even when
            ' False is returned, so it is still closed only by CloseFile or Dispose.
            f.Dispose()
            Return False
        End If
        DataInput.SetImportStrategy(f.importType)
        f.Dispose()
        Return True
    End Function


    ''' <summary>
    ''' Reads records until the parser reports end of data; each record is either a status date
    ''' marker row or a task row of up to 40 columns, and any failed check throws
    ''' EVEImporterInvalidDataException and ends the import at that row.
    ''' </summary>
    Public Sub ReadData() Implements IEveFileBasedImporter.ReadData
        Dim inData() As String
        ' Counts only rows that reach the end of the loop body; rows dropped by Continue While are
        ' not counted, so error messages number the rows used rather than the physical lines of
        ' the file.
        Dim LineNumber As Integer = 1
        Dim name As String
        Dim outlineLevel As Integer
        Dim summary As Boolean
        Dim indicator As String
        Dim WBS As String
        Dim earlyStart As DateTime
        Dim earlyFinish As DateTime
        Dim lateStart As DateTime
        Dim lateFinish As DateTime
        Dim bl1Start As DateTime
        Dim bl1Finish As DateTime
        Dim bl2Start As DateTime
        Dim bl2Finish As DateTime
        Dim BAC As Double
        Dim BAC2 As Double
        Dim EAC As Double
        Dim SP As Double
        Dim BACM As Double
        Dim BACM2 As Double
        Dim EACM As Double
        Dim ResponsiblePerson As String
        Dim CostVariance As Double
        Dim WorkVariance As Double
        Dim quantityVariance As Double
        Dim quantityUnits As String
        Dim costphase As String
        Dim hasStatusDate, checkStatusDate As Boolean
        Dim ResCode As String
        Dim IsMilestone As String
        Dim BLQTY As Double
        Dim EACQTY As Double
        Dim BLQTY2 As Double
        Dim BCWP As Double
        Dim workPercent As Double
        Dim calcPercent As Double
        Dim percentvalue As Boolean
        Dim note As String, userfield As String
        Dim security As String
        Dim extraText1 As String, extraText2 As String, extraText3 As String
        ' Each marker row overwrites this value, so when a file holds several marker rows the last
        ' one is reported.
        Dim statusDate As DateTime
        While Not Me.inputfile.EndOfData
            Try
                checkStatusDate = False
                ' readfields always returns 41 elements, so indices up to 39 are valid even for
                ' short rows.
                inData = readfields()
                ' peek at the outline level, if it is not numeric this is not a data line
                ' unless it is the statusdate line
                If Not (Trim(LCase(inData(0))) = "~!~statusdate~!~") And Not IsNumeric(inData(2)) Then
                    ' Heading rows and any row whose column 2 is not numeric are dropped without
                    ' an error, and the jump also skips the LineNumber increment at the end of the
                    ' loop.
                    Continue While
                End If
            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                ' Only parser errors raised inside this Try are wrapped here; the validation
                ' exceptions below are thrown outside it and reach the caller unchanged.
                Throw New EVEImporterInvalidDataException("Error reading line " & LineNumber & ".")
            End Try

            ' readfields has already trimmed the field, and LCase makes the marker match in any
            ' letter case.
            If Trim(LCase(inData(0))) = "~!~statusdate~!~" Then
                'load statusdate
                If Not (IsNumeric(inData(1)) And IsNumeric(inData(2)) And IsNumeric(inData(3))) Then
                    Throw New EVEImporterInvalidDataException("Line " & LineNumber & " contains inalid statusdate data")
                End If
                ' Columns 1, 2 and 3 are passed as year, month and day; numbers that pass
                ' IsNumeric but are out of calendar range make the Date constructor throw an
                ' exception that is not wrapped.
                statusDate = New Date(CInt(inData(1)), CInt(inData(2)), CInt(inData(3)))
                hasStatusDate = True
                checkStatusDate = True
            Else
                If Len(inData(0)) = 0 Then
                    ResCode = filename
                Else
                    ResCode = inData(0)
                End If

                If Len(inData(1)) = 0 Then
                    ' An empty name falls back to the counted row number, so the third counted row
                    ' is named "3".
                    name = LineNumber.ToString
                Else
                    name = inData(1)
                End If
                ' check numbers
                If Not IsNumeric(inData(2)) Then
                    Throw New EVEImporterInvalidDataException("Outline level is not a number in input row " & LineNumber)
                Else
                    ' CInt rounds to even, so "2.5" becomes 2 and "3.5" becomes 4.
                    outlineLevel = CInt(inData(2))
                End If

                ' Accepts yes, true, y or t and no, false, n or f in any case; any other text,
                ' including an empty column, fails.
                inData(3) = LCase(inData(3))
                If inData(3) = "yes" Or inData(3) = "true" Or inData(3) = "y" Or inData(3) = "t" Then
                    summary = True
                ElseIf inData(3) = "no" Or inData(3) = "false" Or inData(3) = "n" Or inData(3) = "f" Then
                    summary = False
                Else
                    Throw New EVEImporterInvalidDataException("Summary must be Yes or No in input row " & LineNumber)
                End If
                indicator = inData(4)

                ' A trailing percent sign divides by 100 and a plain number is used unchanged, so
                ' "50%" gives 0.5 while "50" gives 50; an empty column fails IsNumeric because,
                ' unlike the money columns, it gets no zero default.
                inData(13) = Trim(inData(13))
                If Right(inData(13), 1) = "%" Then
                    percentvalue = True
                    inData(13) = Left(inData(13), Len(inData(13)) - 1)
                Else
                    percentvalue = False
                End If
                If Not IsNumeric(inData(13)) Then
                    Throw New EVEImporterInvalidDataException("Percent complete must be a number in input row " & LineNumber)
                End If
                calcPercent = CDbl(inData(13))
                If percentvalue Then
                    calcPercent /= 100
                End If

                ' Column 19 follows the same percent rule; percentvalue is reset here, so the
                ' result of column 13 does not carry over.
                inData(19) = Trim(inData(19))
                If Right(inData(19), 1) = "%" Then
                    percentvalue = True
                    inData(19) = Left(inData(19), Len(inData(19)) - 1)
                Else
                    percentvalue = False
                End If
                If Not IsNumeric(inData(19)) Then
                    ' Uses the same message as column 13, so the text alone does not show which
                    ' percent column failed.
                    Throw New EVEImporterInvalidDataException("Percent complete must be a number in input row " & LineNumber)
                End If
                workPercent = CDbl(inData(19))
                If percentvalue Then
                    workPercent /= 100
                End If

                ' Column 24 follows the same percent rule, and its value goes into the third
                ' percentage argument of AddProjectLine.
                inData(24) = Trim(inData(24))
                If Right(inData(24), 1) = "%" Then
                    percentvalue = True
                    inData(24) = Left(inData(24), Len(inData(24)) - 1)
                Else
                    percentvalue = False
                End If
                If Not IsNumeric(inData(24)) Then
                    Throw New EVEImporterInvalidDataException("Percent complete must be a number in input row " & LineNumber)
                End If
                BCWP = CDbl(inData(24))
                If percentvalue Then
                    BCWP /= 100
                End If

                ' check dates
                If Not IsDate(inData(5)) Then
                    Throw New EVEImporterInvalidDataException("Early Start must be a date in input row " & LineNumber)
                Else
                    earlyStart = CDate(inData(5))
                End If
                If Not IsDate(inData(6)) Then
                    Throw New EVEImporterInvalidDataException("Early Finish must be a date in input row " & LineNumber)
                Else
                    earlyFinish = CDate(inData(6))
                End If
                If Not IsDate(inData(7)) Then
                    ' Baseline values of "na", "n/a" or blank fall back: baseline 1 to the early
                    ' dates, and baseline 2 to baseline 1 after its own fallback, so a row with
                    ' all four baseline columns blank gets the early dates in both baselines.
                    If LCase(inData(7)) = "na" Or LCase(inData(7)) = "n/a" Or Trim(inData(7)) = "" Then
                        bl1Start = earlyStart
                    Else
                        Throw New EVEImporterInvalidDataException("Baseline Start must be a date in input row " & LineNumber)
                    End If

                Else
                    bl1Start = CDate(inData(7))
                End If
                If Not IsDate(inData(8)) Then
                    If LCase(inData(8)) = "na" Or LCase(inData(8)) = "n/a" Or Trim(inData(8)) = "" Then
                        bl1Finish = earlyFinish
                    Else
                        Throw New EVEImporterInvalidDataException("Baseline Finish must be a date in input row " & LineNumber)
                    End If
                Else
                    bl1Finish = CDate(inData(8))
                End If
                If Not IsDate(inData(9)) Then
                    If LCase(inData(9)) = "na" Or LCase(inData(9)) = "n/a" Or Trim(inData(9)) = "" Then
                        bl2Start = bl1Start
                    Else
                        Throw New EVEImporterInvalidDataException("Baseline2 Start must be a date in input row " & LineNumber)
                    End If
                Else
                    bl2Start = CDate(inData(9))
                End If
                If Not IsDate(inData(10)) Then
                    If LCase(inData(10)) = "na" Or LCase(inData(10)) = "n/a" Or Trim(inData(10)) = "" Then
                        bl2Finish = bl1Finish
                    Else
                        Throw New EVEImporterInvalidDataException("Baseline2 Finish must be a date in input row " & LineNumber)
                    End If
                Else
                    bl2Finish = CDate(inData(10))
                End If
                If Not IsDate(inData(11)) Then
                    Throw New EVEImporterInvalidDataException("Late Start must be a date in input row " & LineNumber)
                Else
                    lateStart = CDate(inData(11))
                End If
                If Not IsDate(inData(12)) Then
                    Throw New EVEImporterInvalidDataException("Late Finish must be a date in input row " & LineNumber)
                Else
                    lateFinish = CDate(inData(12))
                End If


                ' check numbers
                If Trim(inData(14)) = "" Then inData(14) = "0"
                ' The line above turns an empty column into "0", so only non-empty non-numeric
                ' text fails; the same empty-as-zero rule is used for columns 15 to 18 and 20 to
                ' 28.
                If Not IsNumeric(inData(14)) Then
                    Throw New EVEImporterInvalidDataException("BAC must be a number in input row " & LineNumber)
                Else
                    ' CDec parses into Decimal and the value is then widened into the Double
                    ' variable.
                    BAC = CDec(inData(14))
                End If

                If Trim(inData(15)) = "" Then inData(15) = "0"
                If Not IsNumeric(inData(15)) Then
                    Throw New EVEImporterInvalidDataException("BAC2 must be a number in input row " & LineNumber)
                Else
                    BAC2 = CDec(inData(15))
                End If

                If Trim(inData(16)) = "" Then inData(16) = "0"
                If Not IsNumeric(inData(16)) Then
                    Throw New EVEImporterInvalidDataException("EAC must be a number in input row " & LineNumber)
                Else
                    EAC = CDec(inData(16))
                End If

                If Trim(inData(17)) = "" Then inData(17) = "0"
                If Not IsNumeric(inData(17)) Then
                    Throw New EVEImporterInvalidDataException("SP must be a number in input row " & LineNumber)
                Else
                    SP = CDec(inData(17))
                End If

                If Trim(inData(20)) = "" Then inData(20) = "0"
                ' Columns 20, 21, 22 and 25 pass through Utils.stripUnits before both the test and
                ' the conversion; columns 26 and 27 are tested and converted as they stand.
                If Not IsNumeric(Utils.stripUnits(inData(20))) Then
                    Throw New EVEImporterInvalidDataException("BAC work must be a number in input row " & LineNumber)
                Else
                    BACM = CDec(Utils.stripUnits(inData(20)))
                End If

                If Trim(inData(21)) = "" Then inData(21) = "0"
                If Not IsNumeric(Utils.stripUnits(inData(21))) Then
                    Throw New EVEImporterInvalidDataException("BAC work2 must be a number in input row " & LineNumber)
                Else
                    BACM2 = CDec(Utils.stripUnits(inData(21)))
                End If

                If Trim(inData(22)) = "" Then inData(22) = "0"
                If Not IsNumeric(Utils.stripUnits(inData(22))) Then
                    Throw New EVEImporterInvalidDataException("EAC work must be a number in input row " & LineNumber)
                Else
                    EACM = CDec(Utils.stripUnits(inData(22)))
                End If

                If Trim(inData(25)) = "" Then inData(25) = "0"
                If Not IsNumeric(Utils.stripUnits(inData(25))) Then
                    Throw New EVEImporterInvalidDataException("BAC quantity must be a number in input row " & LineNumber)
                Else
                    BLQTY = CDec(Utils.stripUnits(inData(25)))
                End If

                If Trim(inData(26)) = "" Then inData(26) = "0"
                If Not IsNumeric(inData(26)) Then
                    Throw New EVEImporterInvalidDataException("BAC quantity2 must be a number in input row " & LineNumber)
                Else
                    ' The checked text is assigned by implicit string-to-Double conversion instead
                    ' of CDec, as are columns 27, 18, 23 and 28.
                    BLQTY2 = inData(26)
                End If

                If Trim(inData(27)) = "" Then inData(27) = "0"
                If Not IsNumeric(inData(27)) Then
                    Throw New EVEImporterInvalidDataException("EAC Quantity must be a number in input row " & LineNumber)
                Else
                    EACQTY = inData(27)
                End If
                ' Column 29 is passed as it stands, with no check.
                quantityUnits = inData(29)

                ' The variance columns 18, 23 and 28 are checked after the quantity columns, which
                ' only decides which error is reported when several columns are invalid.
                If Trim(inData(18)) = "" Then inData(18) = "0"
                If Not IsNumeric(inData(18)) Then
                    Throw New EVEImporterInvalidDataException("Cost Variation must be a number in input row " & LineNumber)
                Else
                    CostVariance = inData(18)
                End If

                If Trim(inData(23)) = "" Then inData(23) = "0"
                If Not IsNumeric(inData(23)) Then
                    Throw New EVEImporterInvalidDataException("Work Variation must be a number in input row " & LineNumber)
                Else
                    WorkVariance = inData(23)
                End If

                If Trim(inData(28)) = "" Then inData(28) = "0"
                If Not IsNumeric(inData(28)) Then
                    Throw New EVEImporterInvalidDataException("Quantity Variation must be a number in input row " & LineNumber)
                Else
                    quantityVariance = inData(28)
                End If


                ' Columns 30 and 31 are read without a length test; padding in readfields makes
                ' them empty when the file row is shorter.
                costphase = inData(30)
                ResponsiblePerson = inData(31)
                ' readfields always returns 41 elements, so each of these length tests is true and
                ' the value comes from the padded array, which holds "" for columns missing from
                ' the record.
                If inData.GetLength(0) >= 33 Then
                    note = inData(32)
                Else
                    note = ""
                End If
                If inData.GetLength(0) >= 34 Then
                    userfield = inData(33)
                Else
                    userfield = ""
                End If
                If inData.GetLength(0) >= 35 Then
                    IsMilestone = inData(34)
                Else
                    IsMilestone = ""
                End If
                If inData.GetLength(0) >= 36 Then
                    security = inData(35)
                Else
                    security = ""
                End If
                If inData.GetLength(0) >= 37 Then
                    extraText1 = inData(36)
                Else
                    extraText1 = ""
                End If
                If inData.GetLength(0) >= 38 Then
                    extraText2 = inData(37)
                Else
                    extraText2 = ""
                End If
                If inData.GetLength(0) >= 39 Then
                    extraText3 = inData(38)
                Else
                    extraText3 = ""
                End If
                If inData.GetLength(0) >= 40 Then
                    WBS = inData(39)
                Else
                    WBS = ""
                End If

                ' AddProjectLine receives 40 values by position, and their order does not follow
                ' the file's column order; moving one argument shifts every later value into the
                ' wrong parameter.
                DataInput.AddProjectLine(ResCode, name, outlineLevel, summary, indicator, _
                     calcPercent, workPercent, BCWP, earlyStart, earlyFinish, bl1Start, bl1Finish, bl2Start, bl2Finish, lateStart, lateFinish, _
                     BAC, BAC2, EAC, SP, CostVariance, BACM, BACM2, EACM, WorkVariance, BLQTY, BLQTY2, EACQTY, quantityVariance, quantityUnits, costphase, ResponsiblePerson, _
                     note, userfield, IsMilestone, security, extraText1, extraText2, extraText3, WBS)
            End If
            LineNumber += 1
        End While
        ' Runs once after all rows, so the engine learns about the status date only after every
        ' project line has been added.
        If Not hasStatusDate Then
            DataInput.NoStatusDate()
        Else
            DataInput.SetStatusDate(statusDate)
        End If
    End Sub

    ''' <summary>
    ''' Reads one record and returns an array with indices 0 to 40; indices 0 to 39 hold trimmed
    ''' fields or "" where the record is shorter, fields past index 39 are dropped, and index 40 is
    ''' never set.
    ''' </summary>
    Public Function readfields() As String()
        Dim Fields As String()
        Dim retVal(40) As String
        Dim Count As Integer

        Count = 39
        Fields = Me.inputfile.ReadFields()

        ' The loop resets Count, so the value 39 given above has no effect.
        For Count = 0 To 39
            If Count <= Fields.GetUpperBound(0) Then
                retVal(Count) = Trim(Fields(Count))
            Else
                retVal(Count) = ""
            End If
        Next

        Return retVal
    End Function

    ''' <summary>
    ''' Only closes the parser; it makes no call on DataInput, and if OpenFile never ran, inputfile
    ''' is Nothing and this call throws.
    ''' </summary>
    Public Sub CloseFile() Implements IEveFileBasedImporter.CloseFile
        inputfile.Close()
    End Sub

    ' IDisposable/Dispose Pattern
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Dispose(False) closes nothing, and CloseFile and Dispose each close the same parser, so
        ' calling both closes it twice.
        If disposing Then
            ' Dispose of resources held by this instance.
            inputfile.Close()
        End If
    End Sub

    ' Do not make this method Overridable.
    ' A derived class should not be able to override this method.
    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Passing True lets the overridable overload close the parser, and finalization is then
        ' suppressed for this instance.
        Dispose(True)
        ' Prevent finalization code for this object from executing.
        GC.SuppressFinalize(Me)
    End Sub

End Class
