''' <summary>
''' Holds one row of a list sheet (name, description, group) together with display settings kept at
''' the same row of the workbook's Control4 sheet. LoadData reads the row and remembers the sheet
''' and row number. UpdateData later writes the current values back to those same cells, so LoadData
''' must run first.
''' </summary>
Friend Class OBSInfo
    Public CA As String
    Public description As String
    Public group As String
    Public position As Integer

    Protected CASheet As Microsoft.Office.Interop.Excel.Worksheet
    Protected Myrow As Integer
    Public checked As Boolean
    Public Overridable Function LoadData(ByRef mySheet As Microsoft.Office.Interop.Excel.Worksheet, ByRef row As Integer, ByVal options As CalculationOptions) As ErrorList
        Myrow = row
        CASheet = mySheet
        Dim errors As New ErrorList

        If mySheet.Cells(row, 1).Value IsNot Nothing Then
            ' The stored name has stripApostrophy applied and is trimmed; a missing name is a
            ' fatal error and leaves CA unset.
            CA = Trim$(stripApostrophy(mySheet.Cells(row, 1).Value.ToString))
        Else
            errors.AddError(New EVEError("CA Name must exist", EVEError.ErrorLevel.FatalError, mySheet, row, 1))
            If errors.HasErrors And Not options.continueOnError Then Return errors
        End If

        If mySheet.Cells(row, 2).Value Is Nothing Then
            description = ""
        Else
            description = mySheet.Cells(row, 2).Value.ToString
        End If
        If mySheet.Cells(row, 3).Value Is Nothing Then
            group = ""
        Else
            group = mySheet.Cells(row, 3).Value.ToString
        End If

        ' Position comes from column 27 and the checked flag from column 28 of Control4, at the
        ' same row number as this sheet row.
        Dim controlsheet As Microsoft.Office.Interop.Excel.Worksheet = CType(CType(mySheet.Parent, Microsoft.Office.Interop.Excel.Workbook).Worksheets("Control4"), Microsoft.Office.Interop.Excel.Worksheet)
        Dim controlRange As Microsoft.Office.Interop.Excel.Range = controlsheet.Cells(row, 27)
        ' An empty position cell gives -1.
        If controlRange.Value Is Nothing Then
            position = -1
        Else
            position = CInt(controlRange.Value)
        End If
        controlRange = Nothing

        controlRange = controlsheet.Cells(row, 28)
        ' Checked defaults to True: an empty or blank cell, or any casing of "true", gives True,
        ' and any other text gives False.
        If controlRange.Value Is Nothing Then
            checked = True
        ElseIf Trim(CStr(controlRange.Value)) = "" Then
            checked = True
        ElseIf LCase(CStr(controlRange.Value)) = "true" Then
            checked = True
        Else
            checked = False
        End If
        controlRange = Nothing
        controlsheet = Nothing

        Return errors
    End Function
    Public Overridable Sub UpdateData()
        ' The name cell is rewritten only when it is empty or blank, so an existing name is never
        ' overwritten.
        If CASheet.Cells(Myrow, 1).Value Is Nothing OrElse Trim$(CASheet.Cells(Myrow, 1).Value.ToString) = "" Then

            CASheet.Cells(Myrow, 1).Value = addApostrophe(Trim$(CA))
        End If


        CASheet.Cells(Myrow, 2).Value = description
        CASheet.Cells(Myrow, 3).Value = group



        Dim controlsheet As Microsoft.Office.Interop.Excel.Worksheet = CType(CType(CASheet.Parent, Microsoft.Office.Interop.Excel.Workbook).Worksheets("Control4"), Microsoft.Office.Interop.Excel.Worksheet)

        controlsheet.Cells(Myrow, 27).Value = position
        ' Written as the strings "True" and "False", which LoadData reads back to the same value.
        If checked Then
            controlsheet.Cells(Myrow, 28).Value = "True"
        Else
            controlsheet.Cells(Myrow, 28).Value = "False"
        End If
        controlsheet = Nothing

        CASheet.Columns.AutoFit()

    End Sub
End Class
