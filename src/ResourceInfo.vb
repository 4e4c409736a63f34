' Loads one resource definition from a worksheet row into typed fields, and writes the editable
' fields back to that row. LoadData reads columns 1 to 8 in a single range read, checks the name,
' type and rates, and collects fatal errors in an ErrorList. It stops at the first error unless
' options.continueOnError is set. It then reads per-row position and checked flags from the same
' row of the workbook's "Control4" sheet. UpdateData depends on the row and sheet that LoadData
' stored, so LoadData or SetByProject must run first.
Imports Excel = Microsoft.Office.Interop.Excel

Friend Class ResourceInfo
    Inherits OBSInfo

    Public Type As ResourceType
    Public Unit As String
    Public Notes As String
    Public Rate As Double
    Public SPRate As Double

    Public Enum ResourceType
        None = 0
        Cost = 1
        Work = 2
        Quantity = 3
    End Enum

    ''' <summary>
    ''' Column 3 is never read. The remembered row and sheet are what UpdateData later writes to.
    ''' </summary>
    Public Overrides Function LoadData(ByRef mySheet As Excel.Worksheet, ByRef row As Integer, ByVal options As EVEngine.CalculationOptions) As EVEngine.ErrorList
        Dim myErrors As New ErrorList
        Myrow = row
        CASheet = mySheet
        Dim myrange As excel.Range = mySheet.Range(mySheet.Cells(row, 1), mySheet.Cells(row, 8))
        ' For a multi-cell range, Value gives a 1-based two-dimensional array, so values(1, n) is
        ' column n of the row.
        Dim values(,) As Object = myrange.Value

        If Not (values(1, 1) Is Nothing) Then
            ' The name in column 1 is the only required field; blank cells come back as Nothing.
            CA = Trim(stripApostrophy(values(1, 1).ToString))
        Else
            myErrors.AddError(New EVEError("Resource Description must exist", EVEError.ErrorLevel.FatalError, mySheet, row, 1))
            If myErrors.HasErrors And (Not options.continueOnError) Then
                Return myErrors
            End If
        End If

        If (values(1, 2) Is Nothing) Then
            Description = ""
        Else
            Description = values(1, 2).ToString
        End If

        Dim tempStr As String
        If (values(1, 4) Is Nothing) Then
            tempStr = ""
        Else
            tempStr = LCase(Trim(values(1, 4).ToString))
        End If

        ' Matching is case-insensitive and ignores surrounding spaces, because tempStr was lowered
        ' and trimmed. "Labour", " L " and "wrk" all map to Work.
        Select Case tempStr
            Case "", "none"
                Type = ResourceType.None
            Case "cost", "cst", "c"
                Type = ResourceType.Cost
            Case "work", "labour", "labor", "wrk", "lab", "w", "l"
                Type = ResourceType.Work
            Case "material", "quantity", "qty", "m", "q"
                Type = ResourceType.Quantity
            Case Else
                myErrors.AddError(New EVEError("Resource Type must be either blank, ""None"", ""Cost"", ""Work"" or ""Material""", EVEError.ErrorLevel.FatalError, mySheet, row, 4))
                If myErrors.HasErrors And (Not options.continueOnError) Then
                    Return myErrors
                End If
                ' When continueOnError lets loading carry on, an unrecognised type falls back to
                ' None so the later checks still have a value.
                Type = ResourceType.None
        End Select

        If (values(1, 6) Is Nothing) Then
            tempStr = ""
        Else
            tempStr = LCase(Trim(values(1, 6).ToString))

        End If

        If IsNumeric(tempStr) Then
            Rate = CDbl(tempStr)
        ElseIf Trim(tempStr) = "" Then
            Rate = 0
        Else
            myErrors.AddError(New EVEError("Resource Rate must be either blank, or a number.", EVEError.ErrorLevel.FatalError, mySheet, row, 6))
            If myErrors.HasErrors And (Not options.continueOnError) Then
                Return myErrors
            End If
        End If
        ' A blank rate skips this check. Otherwise, Work or Quantity needs a non-zero rate and
        ' None or Cost needs zero. For example, Work with 0 gives True Xor False, which is an
        ' error, while Cost with 0 gives True Xor True, which passes. The error is reported
        ' against the type column.
        If (Not (Trim(tempStr) = "")) And (isZero(Rate) Xor (Type = ResourceType.None Or Type = ResourceType.Cost)) Then
            myErrors.AddError(New EVEError("Resource Rate must be zero if the resource type is ""None"" or ""Cost"", otherwise it must have a non-zero value.", EVEError.ErrorLevel.FatalError, mySheet, row, 4))
            If myErrors.HasErrors And (Not options.continueOnError) Then
                Return myErrors
            End If
        End If

        If (values(1, 7) Is Nothing) Then
            tempStr = ""
        Else
            tempStr = LCase(Trim(values(1, 7).ToString))

        End If
        If IsNumeric(tempStr) Then
            SPRate = CDbl(tempStr)
        ElseIf Trim(tempStr) = "" Then
            SPRate = 0
        Else
            myErrors.AddError(New EVEError("Resource SP Rate must be either blank, or a number.", EVEError.ErrorLevel.FatalError, mySheet, row, 7))
            If myErrors.HasErrors And (Not options.continueOnError) Then
                Return myErrors
            End If
        End If

        If (values(1, 5) Is Nothing) Then
            Unit = ""
        Else
            Unit = values(1, 5).ToString
        End If

        If (values(1, 8) Is Nothing) Then
            Notes = ""
        Else
            Notes = values(1, 8).ToString
        End If


        ' Position and checked come from the same row number on the "Control4" sheet, in columns
        ' 27 and 28.
        Dim cmnSheet As Excel.Worksheet = CType(CType(mySheet.Parent, excel.Workbook).Worksheets("Control4"), excel.Worksheet)
        Dim rsRange As excel.Range = cmnSheet.Cells(row, 27)
        If rsRange.Value Is Nothing Then
            position = -1
        Else
            position = CInt(rsRange.Value)
        End If
        rsRange = Nothing

        Dim uncRange As excel.Range = cmnSheet.Cells(row, 28)
        If uncRange.Value Is Nothing Then
            ' An empty or whitespace cell, or any casing of "true", counts as checked; every other
            ' value unchecks the row.
            checked = True
        ElseIf Trim(CStr(uncRange.Value)) = "" Then
            checked = True
        ElseIf LCase(CStr(uncRange.Value)) = "true" Then
            checked = True
        Else
            checked = False
        End If
        uncRange = Nothing

        cmnSheet = Nothing
        Return myErrors
    End Function

    ''' <summary>
    ''' The type is written as text that LoadData accepts again: "Quantity" is one of its aliases
    ''' and a blank cell maps to None.
    ''' </summary>
    Public Overrides Sub UpdateData()
        MyBase.UpdateData()

        CASheet.Cells(myRow, 8).value = Me.Notes
        CASheet.Cells(myRow, 5).value = Me.Unit
        Select Case Me.Type
            Case ResourceType.None
                CASheet.Cells(myRow, 4).value = ""
            Case ResourceType.Cost
                CASheet.Cells(myRow, 4).value = "Cost"
            Case ResourceType.Work
                CASheet.Cells(myRow, 4).value = "Work"
            Case ResourceType.Quantity
                CASheet.Cells(myRow, 4).value = "Quantity"
        End Select
        CASheet.Columns.AutoFit()
    End Sub

    ''' <summary>
    ''' Row 2 is where StageCollection keeps its project-wide entry, so a later UpdateData writes
    ''' there.
    ''' </summary>
    Public Sub SetByProject()
        myRow = 2
    End Sub
End Class
