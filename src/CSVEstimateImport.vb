Imports System.IO
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' Reads estimate rows that carry only cost, work and quantity budgets with no dates. The import
''' strategy is always ImportEstimates.
''' </summary>
Public Class CSVEstimateImport
    Implements IDisposable
    Implements IEveFileBasedImporter

    ' this code reads CostAllocation import files
    Protected DataInput As IEveDataInput
    Protected Utils As IEveUtilities
    Protected inputfile As TextFieldParser 'this gets opened in OpenFile
    Protected filename As String


    ''' <summary>
    ''' initiates an eve import of the cost allocation data file
    ''' </summary>
    ''' <param name="path">The path to the data file</param>
    ''' <param name="DataInputObject">An object to receive calls manipulation the calculation engine for input</param>
    ''' <returns>True if the file was opened, false if it was unable to open</returns>
    ''' <remarks></remarks>
    Public Function OpenFile(ByVal path As String, _
                             ByVal DataInputObject As IEveDataInput, _
                             ByVal Utilities As IEveUtilities) As Boolean Implements IEveFileBasedImporter.OpenFile
        DataInput = DataInputObject
        Utils = Utilities
        inputfile = New Microsoft.VisualBasic.FileIO.TextFieldParser(path)
        inputfile.SetDelimiters(",")
        filename = IO.Path.GetFileNameWithoutExtension(path)
        ' There is no dialog here; the strategy is fixed before any rows are read.
        DataInput.SetImportStrategy(ImportStrategy.ImportEstimates)
        Return True
    End Function

    ''' <summary>
    ''' reads the rows of data from the file
    ''' </summary>
    ''' <remarks>Creates work packages for each row with data</remarks>
    Public Sub ReadData() Implements IEveFileBasedImporter.ReadData
        Dim inData() As String
        Dim LineNumber As Integer = 1
        Dim CostOwner As String, Latest As String, Texts As String, userdefined As String, security As String, note As String, accountNumber As String
        Dim name As String
        Dim BAC, BAC2 As Double
        Dim EAC As Double
        Dim Sp As Double
        Dim BacWork As Double
        Dim EACWork As Double
        Dim BacQty As Double
        Dim BacQty2 As Double
        Dim EacQty As Double
        Dim OutlineNumber As String
        Dim CostVariance As Double, BacWork2 As Double
        Dim WorkVariance As Double
        Dim QuantityVariance As Double
        Dim CostPhase As String
        Dim TopDown As String
        Dim hasStatusDate, checkStatusDate As Boolean
        Dim ResCode As String
        Dim IsMilestone As String
        Dim Percentage, WorkPercentage, QuantityPercentage As Double
        Dim statusDate As DateTime = Nothing
        Dim QuantityUnits As String
        While Not Me.inputfile.EndOfData
            Try
                checkStatusDate = False
                ' ReadFields is used directly, so the array length varies by line. The length
                ' checks below guard the fixed indexes.
                inData = inputfile.ReadFields()
                ' If column 3 (BAC) of a line with at least 4 fields is not numeric, the line is
                ' treated as an extra heading and the next line is used instead. Only one line is
                ' skipped per pass, and LineNumber does not count it. The last line is never
                ' skipped, so a last line without a budget fails the BAC check below.
                If inData.GetLength(0) >= 4 AndAlso _
                Trim(LCase(inData(0))) <> "~!~statusdate~!~" AndAlso _
                Not IsNumeric(inData(3)) AndAlso Not inputfile.EndOfData Then ' peek at the BAC column in case we have an extra first row, if it is not numeric then this is not a real data line
                    inData = inputfile.ReadFields() ' read a new line
                End If
                If inData.GetLength(0) = 0 Then
                    Throw New EVEImporterInvalidDataException("Line " & LineNumber & " does not have enough fields.")
                End If
                If Trim(LCase(inData(0))) = "~!~statusdate~!~" Then
                    ' A status line needs the marker plus year, month and day. Any other row needs
                    ' at least 9 fields, through the note in column 8.
                    If inData.GetLength(0) < 4 Then
                        Throw New EVEImporterInvalidDataException("Line " & LineNumber & " does not have enough fields..")
                    End If
                ElseIf inData.GetLength(0) < 9 Then
                    Throw New EVEImporterInvalidDataException("Line " & LineNumber & " does not have enough fields...")
                End If
            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                Throw New EVEImporterInvalidDataException("Error reading line " & LineNumber & ".")
            End Try
            If Trim(LCase(inData(0))) = "~!~statusdate~!~" Then
                'load statusdate
                If Not (IsNumeric(inData(1)) And IsNumeric(inData(2)) And IsNumeric(inData(3))) Then
                    Throw New EVEImporterInvalidDataException("Line " & LineNumber & " contains inalid statusdate data")
                End If
                ' Same status date format as CSVImport. A later status line overwrites an earlier
                ' one.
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
                    name = LineNumber.ToString
                Else
                    name = inData(1)
                End If
                ' Column 2 is kept as text and passed in the indicator position. Outline level is
                ' always 1 and summary is always False.
                OutlineNumber = inData(2)
                ' BAC is required: an empty value fails here, while SP, work and quantity default
                ' to zero.
                If Not IsNumeric(inData(3)) Then
                    Throw New EVEImporterInvalidDataException("BAC must be a number in input row " & LineNumber)
                Else
                    BAC = CDec(inData(3))
                End If
                ' BAC is the only cost figure, so BAC2 and EAC copy it. A BAC of 1000 gives BAC2 =
                ' 1000 and EAC = 1000.
                BAC2 = BAC
                EAC = BAC
                If Trim(inData(4)) = "" Then inData(4) = "0"
                If Not IsNumeric(inData(4)) Then
                    Throw New EVEImporterInvalidDataException("SP must be a number in input row " & LineNumber)
                Else
                    Sp = CDec(inData(4))
                End If
                If Trim(inData(5)) = "" Then inData(5) = "0"
                If Not IsNumeric(Utils.stripUnits(inData(5))) Then
                    Throw New EVEImporterInvalidDataException("BAC work must be a number in input row " & LineNumber)
                Else
                    BacWork = CDec(Utils.stripUnits(inData(5)))
                End If
                ' Work follows the same rule: baseline 2 and EAC work equal the baseline work.
                BacWork2 = BacWork
                EACWork = BacWork
                If Trim(inData(6)) = "" Then inData(6) = "0"
                If Not IsNumeric(inData(6)) Then
                    Throw New EVEImporterInvalidDataException("BAC quantity must be a number in input row " & LineNumber)
                Else
                    BacQty = inData(6)
                End If
                ' Quantity follows the same rule as cost and work.
                BacQty2 = BacQty
                EacQty = BacQty
                QuantityUnits = inData(7)
                ' Estimates carry no variances or cost phase, so these are reset on every row.
                CostVariance = 0
                WorkVariance = 0
                QuantityVariance = 0
                CostPhase = ""
                note = inData(8)
                ' Columns 9 to 16 are optional and default to empty when the line is shorter.
                If inData.GetLength(0) >= 10 Then
                    Texts = inData(9)
                Else
                    Texts = ""
                End If
                If inData.GetLength(0) >= 11 Then
                    Latest = inData(10)
                Else
                    Latest = ""
                End If
                If inData.GetLength(0) >= 12 Then
                    userdefined = inData(11)
                Else
                    userdefined = ""
                End If
                If inData.GetLength(0) >= 13 Then
                    accountNumber = inData(12)
                Else
                    accountNumber = ""
                End If
                If inData.GetLength(0) >= 14 Then
                    TopDown = inData(13)
                Else
                    TopDown = ""
                End If
                If inData.GetLength(0) >= 15 Then
                    CostOwner = inData(14)
                Else
                    CostOwner = ""
                End If
                If inData.GetLength(0) >= 16 Then
                    IsMilestone = inData(15)
                Else
                    IsMilestone = ""
                End If
                If inData.GetLength(0) >= 17 Then
                    security = inData(16)
                Else
                    security = ""
                End If
                ' All eight schedule dates are passed as Nothing, because estimate rows have no
                ' dates.
                DataInput.AddProjectLine(ResCode, name, 1, False, OutlineNumber, _
                     Percentage, WorkPercentage, QuantityPercentage, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
                     BAC, BAC2, EAC, Sp, CostVariance, BacWork, BacWork2, EACWork, WorkVariance, BacQty, BacQty2, EacQty, QuantityVariance, QuantityUnits, CostPhase, note, _
                     Texts, Latest, userdefined, accountNumber, TopDown, CostOwner, IsMilestone, security)
            End If
            LineNumber += 1
        End While
        ' Exactly one of NoStatusDate or SetStatusDate is called, after all rows.
        If Not hasStatusDate Then
            DataInput.NoStatusDate()
        Else
            DataInput.SetStatusDate(statusDate)
        End If
    End Sub

    Public Sub CloseFile() Implements IEveFileBasedImporter.CloseFile
        ' Finish runs before the parser closes. Dispose does not call Finish, so completing the
        ' import depends on CloseFile being called.
        DataInput.Finish()
        inputfile.Close()
    End Sub

    ' IDisposable/Dispose Pattern
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Dispose of resources held by this instance.
            inputfile.Close()
        End If
    End Sub

    ' Do not make this method Overridable.
    ' A derived class should not be able to override this method.
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        ' Prevent finalization code for this object from executing.
        GC.SuppressFinalize(Me)
    End Sub
End Class
