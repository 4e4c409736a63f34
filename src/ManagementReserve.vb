' Reads management reserve rows (date, amount, project, CA) from the workbook's management reserve
' sheet, validates them, and files them by project and CA into per-period arrays for the
' calculation. loadData walks the rows from row 2, converts each amount to cost units, checks that
' CA and project are each either used on every row or on none, and keeps the rows the calculation
' filter includes. Within each project and CA key, each period keeps its latest-dated item, and
' empty periods are then filled forward from the one before. Errors are collected in the returned
' ErrorList, and unless continueOnError is set, the first one ends the load.
Imports System.Collections.Generic
Class ManagementReserve
    ''' <summary>
    ''' Keyed by GetHask (project, "~*~", CA); each array is indexed by calculation period and,
    ''' after loadData, holds for each period the item in force then.
    ''' </summary>
    Public ManagementItems As Dictionary(Of String, NonZeroArray(Of ManagementReserveItem))

    Public Sub New()
        ManagementItems = New Dictionary(Of String, NonZeroArray(Of ManagementReserveItem))
    End Sub
    Public Function loadData(ByVal calc As Calculation, ByVal options As CalculationOptions) As ErrorList
        Dim items As NonZeroArray(Of ManagementReserveItem)
        Dim item As ManagementReserveItem
        Dim hasCA As Boolean = False
        Dim hasProject As Boolean = False
        Dim i As Integer
        Dim hascaNone As Boolean = False
        Dim hasProjectNone As Boolean = False
        Dim errors As New EVEngine.ErrorList
        Dim myfile As evefile = calc.datafile
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = calc.datafile.ManagementReserveDataSheet

        ' Without a management reserve sheet the load returns an empty error list and
        ' ManagementItems stays empty.
        If ws Is Nothing Then
            Return errors
        End If

        i = 2
        ' The scan ends at the first row where column 1 (date) or column 2 (amount) is empty, so a
        ' blank in either column ends the data.
        Do While Not ws.Cells(i, 1).value Is Nothing And Not ws.Cells(i, 2).value Is Nothing
            If ws.Cells(i, 1).value Is Nothing And Not ws.Cells(i, 2).value Is Nothing Then
                errors.AddError(New EVEError("There is no management reserve Amount specified", EVEError.ErrorLevel.FatalError, ws, i, 2))
                If errors.HasErrors() And Not options.continueOnError Then Return errors
            End If
            If Not ws.Cells(i, 1).value Is Nothing And ws.Cells(i, 2).value Is Nothing Then
                errors.AddError(New EVEError("There is no management reserve date specified", EVEError.ErrorLevel.FatalError, ws, i, 1))
                If errors.HasErrors() And Not options.continueOnError Then Return errors
            End If
            ' A row with a bad date or amount is reported, and if loading continues it is skipped
            ' by the check below.
            If Not IsDate(ws.Cells(i, 1).value) Then
                errors.AddError(New EVEError("The Management Reserve Date is invalid", EVEError.ErrorLevel.FatalError, ws, i, 1))
                If errors.HasErrors() And Not options.continueOnError Then Return errors
            End If
            If Not IsNumeric(ws.Cells(i, 2).value) Then
                errors.AddError(New EVEError("The Management Reserve amount is invalid", EVEError.ErrorLevel.FatalError, ws, i, 2))
                If errors.HasErrors() And Not options.continueOnError Then Return errors
            End If
            ' The row counter must be advanced before Continue Do, or the loop would read the same
            ' row forever.
            If Not IsDate(ws.Cells(i, 1).value) Or Not IsNumeric(ws.Cells(i, 2).value) Then
                i = i + 1
                Continue Do
            End If

            '                      process item into structure
            item = New ManagementReserveItem

            ' Columns are 1 date, 2 amount, 3 project, 4 CA; ReadField turns empty cells into ""
            ' and trims text.
            item.itemDate = CDate(ws.Cells(i, 1).value.ToString)
            item.amount = CDbl(ws.Cells(i, 2).value.ToString)
            item.CA = ReadField(ws.Cells(i, 4))
            item.project = ReadField(ws.Cells(i, 3))

            ' The sheet amount is scaled into the cost units chosen in options before it is
            ' stored.
            item.amount = Misc.CalculateUnitsByType(item.amount, options, valueType.typeCost)

            ' hasCA and hascaNone record whether any earlier row had or lacked a CA, and a row
            ' that differs from an earlier one is reported; the project block below keeps the same
            ' rule with hasProject and hasProjectNone.
            If item.CA = "" Then
                If hasCA Then
                    errors.AddError(New EVEError("All management reserve items either must have a CA or must not have a CA", EVEError.ErrorLevel.FatalError, ws, i, 4))
                    If errors.HasErrors() And Not options.continueOnError Then Return errors
                End If
                hascaNone = True
            Else
                If hascaNone Then
                    errors.AddError(New EVEError("All management reserve items either must have a CA or must not have a CA", EVEError.ErrorLevel.FatalError, ws, i, 4))
                    If errors.HasErrors() And Not options.continueOnError Then Return errors
                End If
                hasCA = True
            End If
            If item.project = "" Then
                If hasProject Then
                    errors.AddError(New EVEError("All management reserve items either must have a Project or must not have a Project", EVEError.ErrorLevel.FatalError, ws, i, 3))
                    If errors.HasErrors() And Not options.continueOnError Then Return errors
                End If
                hasProjectNone = True
            Else
                If hasProjectNone Then
                    errors.AddError(New EVEError("All management reserve items either must have a Project or must not have a Project", EVEError.ErrorLevel.FatalError, ws, i, 3))
                    If errors.HasErrors() And Not options.continueOnError Then Return errors
                End If
                hasProject = True
            End If
            ' An out-of-range date is reported, but if loading continues the item still goes on to
            ' the filter below.
            If item.itemDate < calc.firstdate Then
                errors.AddError(New EVEError("The Management Reserve date is before the project start", EVEError.ErrorLevel.FatalError, ws, i, 1))
                If errors.HasErrors() And Not options.continueOnError Then Return errors
            ElseIf item.itemDate > calc.lastdate Then
                errors.AddError(New EVEError("The Management Reserve date is after the project end", EVEError.ErrorLevel.FatalError, ws, i, 1))
                If errors.HasErrors() And Not options.continueOnError Then Return errors
            End If

            ' Only the project, CA and date are passed to the filter; every other field is given
            ' as blank.
            If calc.GetFilter.FilterIncludes(item.project, "", item.CA, "", "", "", "", "", "", item.itemDate, item.itemDate, options.ReportingField, options) Then
                If ManagementItems.ContainsKey(GetHask(item)) Then
                    items = ManagementItems(GetHask(item))
                Else
                    items = New NonZeroArray(Of ManagementReserveItem)
                    ManagementItems.Add(GetHask(item), items)
                End If

                ' Items are stored by the period their date falls in, so several dates in one
                ' period compete for one slot.
                Dim PeriodIndex As Integer = calc.getperiodfordate(item.itemDate)
                Dim storeditem As ManagementReserveItem

                ' In a period the later date replaces the stored item, and an equal date is
                ' reported as a duplicate while the first item is kept; items dated the 3rd and
                ' the 20th of one period leave the 20th's item.
                If items.Item(PeriodIndex) IsNot Nothing Then
                    storeditem = items.Item(PeriodIndex)
                    If storeditem.itemDate = item.itemDate Then
                        errors.AddError(New EVEError("Two Management Reserve items contain the same Project, CA and Date", EVEError.ErrorLevel.FatalError, ws, i, -1))
                        If errors.HasErrors() And Not options.continueOnError Then Return errors
                    End If
                    If storeditem.itemDate < item.itemDate Then
                        items.Item(PeriodIndex) = item
                    End If
                Else

                    items.Item(PeriodIndex) = item

                End If
            End If

            i = i + 1
        Loop

        ' Each empty period gets the nearest earlier period's item, and LateValue gets the last
        ' one; with bounds 1 to 6 and items only in periods 2 and 5, periods 3 and 4 take period
        ' 2's item, 6 takes period 5's, and period 1 stays empty.
        For Each items In ManagementItems.Values
            item = items.Item(items.LBound)
            For i = items.LBound + 1 To items.UBound
                If items.Item(i) Is Nothing Then
                    items.Item(i) = item
                Else
                    item = items.Item(i)
                End If
            Next
            items.LateValue = item
        Next

        Return errors
    End Function
    ''' <summary>
    ''' Joins project and CA with "~*~": project P1 and CA C7 give "P1~*~C7", and with both blank
    ''' the key is just "~*~".
    ''' </summary>
    Private Function GetHask(ByVal item As ManagementReserveItem) As String
        Return item.project & "~*~" & item.CA
    End Function

    ''' <summary>
    ''' Returns the trimmed cell text, or "" for an empty cell, so blank project or CA columns
    ''' compare equal to "" in loadData.
    ''' </summary>
    Private Function ReadField(ByVal cell As Microsoft.Office.Interop.Excel.Range) As String
        If cell.Value Is Nothing Then
            Return ""
        End If
        Return Trim(cell.Value.ToString)
    End Function

End Class

''' <summary>
''' One management reserve entry; project and CA start as "" so a missing value reads as blank
''' rather than Nothing.
''' </summary>
Public Class ManagementReserveItem
    Public itemDate As Date
    Public amount As Double
    Public project As String = ""
    Public CA As String = ""
End Class
