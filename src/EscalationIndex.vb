''' <summary>
''' Reads dated escalation index values from the escalation worksheet into one dictionary per
''' weighting letter and returns the index in force on a given date. LoadData allocates the
''' dictionaries, so it must run before GetIndexForDate. getSharedEscalationIndex hands out one
''' process-wide instance, created on first request, until ReleaseSharedEscalation drops it. Every
''' bad cell is recorded as a fatal EVEError, and loading stops at the first one unless
''' continueOnError is set.
''' </summary>
Friend Class EscalationIndex

    Private Class EscalationItem
        Public EscalationDate As Date
        Public EscalationIndex As Double
    End Class
    Private Shared globalEscalation As EscalationIndex

    ''' <summary>
    ''' Indexed by the numeric value of CAInfo.Weighting; LoadData sizes it to slots 0 to 6. Rows
    ''' whose weighting ends up as A are never stored.
    ''' </summary>
    Private escalationItems() As Dictionary(Of Date, EscalationItem)

    Public Shared Function getSharedEscalationIndex() As EscalationIndex
        If Not globalEscalation Is Nothing Then Return globalEscalation
        globalEscalation = New EscalationIndex()

        Return globalEscalation
    End Function

    Public Shared Sub ReleaseSharedEscalation()
        globalEscalation = Nothing
    End Sub
    Public Sub New()

    End Sub




    ' Loads the data from the _ESCALATION Sheet
    Public Function LoadData(ByVal myFile As evefile, ByVal options As CalculationOptions) As ErrorList
        Dim errRet As New ErrorList


        Dim rowIdx As Integer = 2
        ' Rows with a missing or invalid date get Date.FromBinary of a counter that rises per such
        ' row, so each gets a distinct key and they are not reported as duplicates of one another.
        Dim undateableDate As Long = 0

        ' Reallocating here discards anything from an earlier LoadData call.
        ReDim escalationItems(6)
        For i As Integer = 0 To 6
            escalationItems(i) = New Dictionary(Of Date, EscalationIndex.EscalationItem)
        Next

        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = myFile.Escalation


        ' With no sheet the dictionaries stay empty, so every lookup returns 1.
        If ws Is Nothing Then Return errRet


        ' Row 1 is skipped; reading stops at the first row whose first three columns are all
        ' empty, so a blank row in the middle ends the data.
        Do Until ws.Cells(rowIdx, 1).Value Is Nothing And ws.Cells(rowIdx, 2).Value Is Nothing And ws.Cells(rowIdx, 3).Value Is Nothing
            Dim myItem As New EscalationItem

            If ws.Cells(rowIdx, 1).Value Is Nothing Then
                errRet.AddError(New EVEError("Escalations require dates.", EVEError.ErrorLevel.FatalError, ws, rowIdx, 1))
                ' Each error added is fatal, so HasErrors is True here and this returns whenever
                ' continueOnError is False.
                If errRet.HasErrors And Not options.continueOnError Then Return errRet
                myItem.EscalationDate = Date.FromBinary(undateableDate)
                undateableDate += 1
            ElseIf Not IsDate(ws.Cells(rowIdx, 1).Value.ToString()) Then
                errRet.AddError(New EVEError("Escalation date is invalid.", EVEError.ErrorLevel.FatalError, ws, rowIdx, 1))
                If errRet.HasErrors And Not options.continueOnError Then Return errRet
                myItem.EscalationDate = Date.FromBinary(undateableDate)
                undateableDate += 1
            Else
                myItem.EscalationDate = CDate(ws.Cells(rowIdx, 1).Value.ToString)
            End If

            If ws.Cells(rowIdx, 2).Value Is Nothing Then
                errRet.AddError(New EVEError("Escalations require values.", EVEError.ErrorLevel.FatalError, ws, rowIdx, 2))
                If errRet.HasErrors And Not options.continueOnError Then Return errRet
                ' A placeholder index of 1 lets loading continue.
                myItem.EscalationIndex = 1
            ElseIf Not IsNumeric(ws.Cells(rowIdx, 2).Value.ToString()) Then
                errRet.AddError(New EVEError("Escalation value is invalid.", EVEError.ErrorLevel.FatalError, ws, rowIdx, 2))
                If errRet.HasErrors And Not options.continueOnError Then Return errRet
                myItem.EscalationIndex = 1
            Else
                myItem.EscalationIndex = CDbl(ws.Cells(rowIdx, 2).Value.ToString)
            End If

            Dim weighting As CAInfo.Weighting

            If ws.Cells(rowIdx, 3).Value Is Nothing Then
                errRet.AddError(New EVEError("Escalations require values.", EVEError.ErrorLevel.FatalError, ws, rowIdx, 3))
                If errRet.HasErrors And Not options.continueOnError Then Return errRet
                ' Falling back to A means this row is not stored below.
                weighting = CAInfo.Weighting.A
            Else

                ' Trimmed and lowercased, so " B " and "b" both select weighting B.
                Dim field As String = LCase(Trim(ws.Cells(rowIdx, 3).Value.ToString))

                Select Case field
                    Case "a"
                        errRet.AddError(New EVEError("Escalation index can not be A - That is reserved for Fixed.", EVEError.ErrorLevel.FatalError, ws, rowIdx, 3))
                        If errRet.HasErrors And Not options.continueOnError Then Return errRet
                        weighting = CAInfo.Weighting.A
                    Case "b"
                        weighting = CAInfo.Weighting.B
                    Case "c"
                        weighting = CAInfo.Weighting.C
                    Case "d"
                        weighting = CAInfo.Weighting.D
                    Case "e"
                        weighting = CAInfo.Weighting.E
                    Case "f"
                        weighting = CAInfo.Weighting.F
                    Case "g"
                        weighting = CAInfo.Weighting.G
                    Case Else
                        errRet.AddError(New EVEError("Escalation index Must be B, C, D, E, F or G.", EVEError.ErrorLevel.FatalError, ws, rowIdx, 3))
                        If errRet.HasErrors And Not options.continueOnError Then Return errRet
                        weighting = CAInfo.Weighting.A
                End Select


            End If
            If weighting <> CAInfo.Weighting.A Then
                ' Duplicates are checked per weighting: the same date under B and C is allowed,
                ' and the first row for a date is kept.
                If escalationItems(weighting).ContainsKey(myItem.EscalationDate) Then
                    errRet.AddError(New EVEError("Escalation datee is a duplicate.", EVEError.ErrorLevel.FatalError, ws, rowIdx, 1))
                    If errRet.HasErrors And Not options.continueOnError Then Return errRet
                Else
                    escalationItems(weighting).Add(myItem.EscalationDate, myItem)
                End If
            End If
            rowIdx += 1
        Loop


        Return errRet


    End Function

    ''' <summary>
    ''' Returns the index of the latest entry dated on or before the given date; if none exists, the
    ''' earliest entry after it; if the weighting has no entries, 1. With entries on day 10 (1.02)
    ''' and day 20 (1.05), day 15 gives 1.02, day 25 gives 1.05 and day 5 gives 1.02.
    ''' </summary>
    Public Function GetIndexForDate(ByVal EscalationDate As Date, ByVal escalationfield As CAInfo.Weighting) As Double
        Dim selectedItem As EscalationItem = Nothing
        Dim usedPrior As Boolean = False

        For Each Item As EscalationItem In escalationItems(escalationfield).Values
            If Item.EscalationDate <= EscalationDate Then
                ' The first entry on or before the date replaces any later-dated candidate picked
                ' so far, and usedPrior then stops later-dated entries from being considered.
                If Not usedPrior Then
                    selectedItem = Item
                    usedPrior = True
                ElseIf Item.EscalationDate > selectedItem.EscalationDate Then
                    selectedItem = Item
                End If

            ElseIf Not usedPrior Then
                If selectedItem Is Nothing Then
                    selectedItem = Item
                ElseIf Item.EscalationDate < selectedItem.EscalationDate Then
                    selectedItem = Item
                End If
            End If
        Next

        If selectedItem Is Nothing Then Return 1

        Return selectedItem.EscalationIndex

    End Function
End Class
