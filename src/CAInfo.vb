''' <summary>
''' Holds one row of control-account data from an Excel worksheet and writes it back. LoadData reads
''' columns 1 to 30 of the row in one call, validates each cell, and records every problem as a
''' fatal EVEError. It stops at the first error unless options.continueOnError is set. ReadWeighting
''' is its helper for the seven weighting columns, and their results are then checked as a group
''' against the base date. UpdateData writes the fields back to the same sheet and row that LoadData
''' stored, so LoadData or SetByProject must run first; comitted and awarded answer date queries
''' from the parsed dates.
''' </summary>
Friend Class CAInfo
    Inherits OBSInfo
    ''' <summary>
    ''' Parsed from column 4: "p", "po" or "purchase order" give PO, "c" or "contract" give
    ''' Contract, and a blank cell gives unspecified; the constructor starts it as unspecified.
    ''' </summary>
    Public CAtype As CAtypeField
    Public CommitmetLead As Integer
    Public ComittedDate As Date
    Public haveComitted As Boolean
    Public AwardedDate As Date
    Public haveAwarded As Boolean
    Public QtyUnits As String
    Public bacterms As Integer
    Public bac2terms As Integer
    Public eacterms As Integer
    Public spterms As Integer
    Public avgCW As Double
    Public avgCQ As Double
    Public avgQW As Double
    Public Contractor As String
    Public ContactName As String
    Public Telephone As String
    Public EMail As String
    Public website As String
    Public Address As String
    Public notes As String
    Public HaveWeighting As Boolean
    ''' <summary>
    ''' One slot per Weighting member, indexed 0 to 6 and filled from columns 13 to 19; the
    ''' constructor sizes it, so ReadWeighting relies on New having run.
    ''' </summary>
    Public weightings() As Double
    Public BaseDate As Date
    Public currentWeight As Double
    ''' <summary>
    ''' Range.Value on a multi-cell range returns a 1-based two-dimensional array, so inputData(1,
    ''' c) is column c of the row. A cell that fails validation leaves its field at its previous
    ''' value, which matters when continueOnError lets loading carry on.
    ''' </summary>
    Public Overloads Overrides Function LoadData(ByRef mySheet As Microsoft.Office.Interop.Excel.Worksheet, ByRef row As Integer, ByVal options As CalculationOptions) As ErrorList
        Dim myErrorList As New ErrorList
        ' Myrow and CASheet are kept so UpdateData can later write back to the same cell row.
        Myrow = row
        CASheet = mySheet
        Dim MyRange As Microsoft.Office.Interop.Excel.Range
        MyRange = mySheet.Range(mySheet.Cells(row, 1), mySheet.Cells(row, 30))
        Dim inputData(,) As Object
        inputData = MyRange.Value
        Dim caTypeText As String
        Dim comitted, awarded As String
        If inputData(1, 1) IsNot Nothing Then
            CA = Trim(Utils.stripApostrophy(inputData(1, 1).ToString))
        Else
            myErrorList.AddError(New EVEError("CA Description must exist", EVEError.ErrorLevel.FatalError, mySheet, row, 1))
            If myErrorList.HasErrors And Not options.continueOnError Then
                Return myErrorList
            End If
        End If
        If inputData(1, 2) Is Nothing Then
            Me.description = ""
        Else
            Me.description = inputData(1, 2).ToString
        End If
        If inputData(1, 4) IsNot Nothing Then
            ' Matching is case-insensitive after trimming, so " Contract " and "C" both become
            ' Contract.
            caTypeText = LCase(Trim(inputData(1, 4).ToString))
            If caTypeText = "p" Or caTypeText = "po" Or caTypeText = "purchase order" Then
                CAtype = CAtypeField.PO
            ElseIf caTypeText = "c" Or caTypeText = "contract" Then
                CAtype = CAtypeField.Contract
            ElseIf caTypeText = "" Then
                CAtype = CAtypeField.unspecified
            Else
                myErrorList.AddError(New EVEError("Purchace Order/Contract must be ""Purchace Order"", ""Contract"" or empty", EVEError.ErrorLevel.FatalError, mySheet, row, 4))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If
            End If
        End If
        'CA Info: Commitment Lead - column 5
        If inputData(1, 5) IsNot Nothing Then
            ' Whitespace-only text counts as empty and leaves the field unchanged; only non-blank
            ' text that IsNumeric rejects is an error.
            If Not IsNumeric(inputData(1, 5).ToString) And Trim(inputData(1, 5).ToString) <> "" Then
                myErrorList.AddError(New EVEError("Commitment Lead is not a numeric value", EVEError.ErrorLevel.FatalError, mySheet, row, 5))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If
            ElseIf Trim(inputData(1, 5).ToString) <> "" Then
                ' Assigning the Object to an Integer field converts with VB rounding, so 2.5
                ' becomes 2 and 3.5 becomes 4.
                CommitmetLead = inputData(1, 5)
            End If
        End If

        'CA Info: Commited Date - column 6
        If inputData(1, 6) IsNot Nothing Then
            ' The text is trimmed and lower-cased before IsDate, and the same string is then
            ' converted to a Date on assignment.
            comitted = LCase(Trim(inputData(1, 6).ToString))
            If IsDate(comitted) Then
                ComittedDate = comitted
                haveComitted = True
            ElseIf comitted = "" Then
                haveComitted = False
            Else
                myErrorList.AddError(New EVEError("Comitted must be a valid date or empty", EVEError.ErrorLevel.FatalError, mySheet, row, 6))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If
            End If
        End If

        'CA Info: Awarded Date - column 7
        If inputData(1, 7) IsNot Nothing Then
            awarded = LCase(Trim(inputData(1, 7).ToString))
            If IsDate(awarded) Then
                AwardedDate = awarded
                haveAwarded = True
            ElseIf awarded = "" Then
                haveAwarded = False
            Else
                myErrorList.AddError(New EVEError("Awarded must be a valid date or empty", EVEError.ErrorLevel.FatalError, mySheet, row, 7))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If

            End If
        End If
        If inputData(1, 8) Is Nothing Then
            Me.QtyUnits = ""
        Else
            Me.QtyUnits = inputData(1, 8).ToString
        End If

        'CA Info: bacterms - column 9
        If inputData(1, 9) IsNot Nothing Then
            If Not IsNumeric(inputData(1, 9).ToString) And Trim(inputData(1, 9).ToString) <> "" Then
                myErrorList.AddError(New EVEError("BAC Terms is not a numeric value", EVEError.ErrorLevel.FatalError, mySheet, row, 9))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If
            ElseIf Trim(inputData(1, 9).ToString) <> "" Then
                ' Terms columns follow the same rule as Commitment Lead: blank text is ignored and
                ' non-numeric text is an error.
                bacterms = inputData(1, 9)
            End If
        End If

        'CA Info: eacterms - column 10
        If inputData(1, 10) IsNot Nothing Then
            If Not IsNumeric(inputData(1, 10).ToString) And Trim(inputData(1, 10).ToString) <> "" Then
                myErrorList.AddError(New EVEError("EAC Terms is not a numeric value", EVEError.ErrorLevel.FatalError, mySheet, row, 10))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If
            ElseIf Trim(inputData(1, 10).ToString) <> "" Then
                eacterms = inputData(1, 10)
            End If
        End If

        'CA Info: sp.terms - column 11
        If inputData(1, 11) IsNot Nothing Then
            If Not IsNumeric(inputData(1, 11).ToString) And Trim(inputData(1, 11).ToString) <> "" Then
                myErrorList.AddError(New EVEError("sp Terms is not a numeric value", EVEError.ErrorLevel.FatalError, mySheet, row, 11))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If
            ElseIf Trim(inputData(1, 11).ToString) <> "" Then
                spterms = inputData(1, 11)
            End If
        End If

        'CA inputadta - column 21
        If inputData(1, 21) IsNot Nothing Then
            If Not IsNumeric(inputData(1, 21).ToString) And Trim(inputData(1, 21).ToString) <> "" Then
                myErrorList.AddError(New EVEError("Industry Average (Cost/Work) is not a numeric value", EVEError.ErrorLevel.FatalError, mySheet, row, 21))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If
            ElseIf Trim(inputData(1, 21).ToString) <> "" Then
                ' Columns 21 to 23 go into Double fields, so fractional values keep their
                ' decimals.
                avgCW = inputData(1, 21)
            End If
        End If

        'CA inputadta - column 22
        If inputData(1, 22) IsNot Nothing Then
            If Not IsNumeric(inputData(1, 22).ToString) And Trim(inputData(1, 22).ToString) <> "" Then
                myErrorList.AddError(New EVEError("Industry Average (Cost/Quantity) is not a numeric value", EVEError.ErrorLevel.FatalError, mySheet, row, 22))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If
            ElseIf Trim(inputData(1, 22).ToString) <> "" Then
                avgCQ = inputData(1, 22)
            End If
        End If

        'CA inputadta - column 23
        If inputData(1, 23) IsNot Nothing Then
            If Not IsNumeric(inputData(1, 23).ToString) And Trim(inputData(1, 23).ToString) <> "" Then
                myErrorList.AddError(New EVEError("Industry Average (Quantity/Work) is not a numeric value", EVEError.ErrorLevel.FatalError, mySheet, row, 23))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If
            ElseIf Trim(inputData(1, 23).ToString) <> "" Then
                avgQW = inputData(1, 23)
            End If
        End If
        ' CA Info: Contractor ' column 24
        If inputData(1, 24) Is Nothing Then
            Me.Contractor = ""
        Else
            Me.Contractor = inputData(1, 24).ToString
        End If
        ' CA Info: Contact Name ' column 25
        If inputData(1, 25) Is Nothing Then
            Me.ContactName = ""
        Else
            Me.ContactName = inputData(1, 25).ToString
        End If
        ' CA Info: Telephone ' column 26
        If inputData(1, 26) Is Nothing Then
            Me.Telephone = ""
        Else
            Me.Telephone = inputData(1, 26).ToString
        End If
        ' CA Info: EMail ' column 27
        If inputData(1, 27) Is Nothing Then
            Me.EMail = ""
        Else
            Me.EMail = inputData(1, 27).ToString
        End If
        ' CA Info: Website ' column 28
        If inputData(1, 28) Is Nothing Then
            Me.website = ""
        Else
            Me.website = inputData(1, 28).ToString
        End If
        ' CA Info: Address ' column 29
        If inputData(1, 29) Is Nothing Then
            Me.Address = ""
        Else
            Me.Address = inputData(1, 29).ToString
        End If
        ' CA Info: Notes ' column 30
        If inputData(1, 30) Is Nothing Then
            Me.notes = ""
        Else
            Me.notes = inputData(1, 30).ToString
        End If


        ' CA Info:Base Date ' column 12
        Dim baseDateInvalid As Boolean = False
        Dim haveBaseDate As Boolean
        ' Any non-empty cell counts as a base date even when it fails IsDate. baseDateInvalid then
        ' keeps that bad date from also raising the pairing error further down.
        If inputData(1, 12) Is Nothing Then
            haveBaseDate = False
        Else
            If Not IsDate(inputData(1, 12).ToString) Then
                myErrorList.AddError(New EVEError("Base Date must be a correct date.", EVEError.ErrorLevel.FatalError, mySheet, row, 12))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If
                baseDateInvalid = True
            Else
                Me.BaseDate = inputData(1, 12).ToString
            End If
            haveBaseDate = True
        End If

        'Set up weigths
        Dim haveWeightingValues As Boolean = False
        Dim InvalidWeight As Boolean = False

        ' columns 13-19 for weightings
        ReadWeighting(Weighting.A, "Weighting A", haveWeightingValues, InvalidWeight, row, 13, inputData, mySheet, options, myErrorList)
        If myErrorList.HasErrors And Not options.continueOnError Then
            Return myErrorList
        End If
        ReadWeighting(Weighting.B, "Weighting B", haveWeightingValues, InvalidWeight, row, 14, inputData, mySheet, options, myErrorList)
        If myErrorList.HasErrors And Not options.continueOnError Then
            Return myErrorList
        End If
        ReadWeighting(Weighting.C, "Weighting C", haveWeightingValues, InvalidWeight, row, 15, inputData, mySheet, options, myErrorList)
        If myErrorList.HasErrors And Not options.continueOnError Then
            Return myErrorList
        End If
        ReadWeighting(Weighting.D, "Weighting D", haveWeightingValues, InvalidWeight, row, 16, inputData, mySheet, options, myErrorList)
        If myErrorList.HasErrors And Not options.continueOnError Then
            Return myErrorList
        End If
        ReadWeighting(Weighting.E, "Weighting E", haveWeightingValues, InvalidWeight, row, 17, inputData, mySheet, options, myErrorList)
        If myErrorList.HasErrors And Not options.continueOnError Then
            Return myErrorList
        End If
        ReadWeighting(Weighting.F, "Weighting F", haveWeightingValues, InvalidWeight, row, 18, inputData, mySheet, options, myErrorList)
        If myErrorList.HasErrors And Not options.continueOnError Then
            Return myErrorList
        End If
        ReadWeighting(Weighting.G, "Weighting G", haveWeightingValues, InvalidWeight, row, 19, inputData, mySheet, options, myErrorList)
        If myErrorList.HasErrors And Not options.continueOnError Then
            Return myErrorList
        End If
        ' The total check runs only when every weighting was valid and at least one was present.
        ' For example, 0.5, 0.3 and 0.2 with the rest blank sum to 1 and pass, while 0.5 and 0.4
        ' sum to 0.9 and raise an error on column 20.
        If Not InvalidWeight And haveWeightingValues Then
            Dim sum As Double = 0
            Dim w As Integer
            For w = 0 To CInt(Weighting.Maximum)
                sum = sum + weightings(w)
            Next w
            ' CA Info: make sure weightings add to 1 (within computer error)
            If Not (Misc.isZero(1 - sum)) Then
                myErrorList.AddError(New EVEError("Weightings must add up to 100%.", EVEError.ErrorLevel.FatalError, mySheet, row, 20))
                If myErrorList.HasErrors And Not options.continueOnError Then
                    Return myErrorList
                End If
            End If
        End If
        ' Exactly one of base date and weightings being present is an error. The test is skipped
        ' when either was invalid, so a bad cell is not reported twice.
        If Not baseDateInvalid And Not InvalidWeight AndAlso ((haveBaseDate And Not haveWeightingValues) Or (Not haveBaseDate And haveWeightingValues)) Then
            myErrorList.AddError(New EVEError("Weightings and dates must both be present or neither.", EVEError.ErrorLevel.FatalError, mySheet, row, 20))
            If myErrorList.HasErrors And Not options.continueOnError Then
                Return myErrorList
            End If
        End If
        ' HaveWeighting decides whether UpdateData writes the weighting block back or clears it.
        If haveBaseDate And haveWeightingValues Then
            Me.HaveWeighting = True
        Else
            Me.HaveWeighting = False
        End If
        'Column 20 sum of weightings
        If inputData(1, 20) Is Nothing Then
            mySheet.Cells(row, 20).Formula = "=SUM(" & Utils.col2Str(13) & row & ":" & Utils.col2Str(19) & row & ")"
        End If
        ' Read control4!obs for visibility of obs
        Dim myControllSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(CType(mySheet.Parent, Microsoft.Office.Interop.Excel.Workbook).Worksheets.Item("Control4"), Microsoft.Office.Interop.Excel.Worksheet)
        MyRange = myControllSheet.Cells(row, 27)
        If MyRange.Value Is Nothing Then
            ' A blank position cell gives -1.
            Me.position = -1
        Else
            Me.position = MyRange.Value
        End If
        MyRange = Nothing
        MyRange = myControllSheet.Cells(row, 28)
        ' Visibility defaults to checked: an empty cell, blank text or "true" in any case gives
        ' True, and any other text gives False.
        If MyRange.Value Is Nothing Then
            Me.checked = True
        ElseIf Trim(MyRange.Value) = "" Then
            Me.checked = True
        ElseIf LCase(MyRange.Value) = "true" Then
            Me.checked = True
        Else
            Me.checked = False
        End If
        MyRange = Nothing
        myControllSheet = Nothing
        Return myErrorList
    End Function
    ''' <summary>
    ''' Reads one weighting cell into weightings(WeightingIndex). An empty cell stores 0 and does
    ''' not count as data. Non-numeric text records an error, and when continuing it marks the set
    ''' invalid and stores 0. A numeric cell, even 0, sets haveWeightingData.
    ''' </summary>
    Public Sub ReadWeighting(ByVal WeightingIndex As CAInfo.Weighting, ByVal WeightingText As String, ByRef haveWeightingData As Boolean, ByRef InvalidWeightingData As Boolean, ByVal row As Integer, ByVal column As Integer, ByRef inputdata(,) As Object, ByRef mysheet As Microsoft.Office.Interop.Excel.Worksheet, ByRef options As CalculationOptions, ByRef myerrorlist As ErrorList)
        If inputdata(1, column) Is Nothing Then
            Me.weightings(WeightingIndex) = 0
        ElseIf Not IsNumeric(inputdata(1, column)) Then
            myerrorlist.AddError(New EVEError(WeightingText & " must be a valid number.", EVEError.ErrorLevel.FatalError, mysheet, row, column))
            ' When continueOnError is off this returns without touching the flag; the caller sees
            ' the error in myerrorlist and stops loading.
            If myerrorlist.HasErrors And Not options.continueOnError Then
                Exit Sub
            Else
                InvalidWeightingData = True
            End If
            Me.weightings(WeightingIndex) = 0
        Else
            haveWeightingData = True
            ' The value is stored before it is range-checked, so an out-of-range number stays in
            ' the array.
            Me.weightings(WeightingIndex) = CDbl(inputdata(1, column).ToString)
            ' Some weights have upper limits
            If Not Misc.isZero(weightings(WeightingIndex)) Then
                If weightings(WeightingIndex) < 0 Or weightings(WeightingIndex) > 1 Then
                    myerrorlist.AddError(New EVEError(WeightingText & " must be a between 0% and 100%.", EVEError.ErrorLevel.FatalError, mysheet, row, column))
                    If myerrorlist.HasErrors And Not options.continueOnError Then
                        Exit Sub
                    Else
                        InvalidWeightingData = True
                    End If
                End If
                haveWeightingData = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Default indexed property, so an instance can be queried as ca(someDate). It is True only
    ''' when a committed date was loaded and someDate is on or after it; with no committed date it
    ''' is always False.
    ''' </summary>
    Default Public ReadOnly Property comitted(ByVal checkdate As DateTime) As Boolean
        Get
            If haveComitted = False Then Return False
            ' Work out if CA is valid at a given time
            If checkdate < ComittedDate Then Return False
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Same rule as comitted, using the awarded date.
    ''' </summary>
    Public ReadOnly Property awarded(ByVal checkdate As DateTime) As Boolean
        Get
            If haveAwarded = False Then Return False
            ' Work out if CA is valid at a given time
            If checkdate < AwardedDate Then Return False
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Writes the fields back to row Myrow of CASheet after the base class has written its own
    ''' part. CAtype is written as its full text ("Contract" or "Purchase Order"), so a sheet entry
    ''' of "po" comes back as "Purchase Order".
    ''' </summary>
    Public Overrides Sub UpdateData()
        MyBase.UpdateData()
        Select Case CAtype
            Case CAtypeField.unspecified
                CASheet.Cells(Myrow, 4).value = ""
            Case CAtypeField.Contract
                CASheet.Cells(Myrow, 4).value = "Contract"
            Case CAtypeField.PO
                CASheet.Cells(Myrow, 4).value = "Purchase Order"
        End Select
        CASheet.Cells(Myrow, 5).value = CommitmetLead
        ' An absent date is written as an empty string, so the cell reads back as empty and
        ' haveComitted stays False on the next load.
        If haveComitted Then
            CASheet.Cells(Myrow, 6).value = ComittedDate
        Else
            CASheet.Cells(Myrow, 6).value = ""
        End If
        If haveAwarded Then
            CASheet.Cells(Myrow, 7).value = AwardedDate
        Else
            CASheet.Cells(Myrow, 7).value = ""
        End If
        CASheet.Cells(Myrow, 8).value = QtyUnits
        CASheet.Cells(Myrow, 9).value = bacterms
        CASheet.Cells(Myrow, 10).value = eacterms
        CASheet.Cells(Myrow, 11).value = spterms

        CASheet.Cells(Myrow, 5).value = CommitmetLead
        CASheet.Cells(Myrow, 21).value = avgCW
        CASheet.Cells(Myrow, 22).value = avgCQ
        CASheet.Cells(Myrow, 23).value = avgQW
        CASheet.Cells(Myrow, 24).value = Contractor
        CASheet.Cells(Myrow, 25).value = ContactName
        CASheet.Cells(Myrow, 26).value = Telephone
        CASheet.Cells(Myrow, 27).value = EMail
        CASheet.Cells(Myrow, 28).value = website
        CASheet.Cells(Myrow, 29).value = Address
        CASheet.Cells(Myrow, 30).value = notes
        ' Column 20 is not written here, so a SUM formula placed there by LoadData stays in the
        ' sheet.
        If HaveWeighting Then
            CASheet.Cells(Myrow, 12).value = BaseDate
            CASheet.Cells(Myrow, 13).value = weightings(Weighting.A)
            CASheet.Cells(Myrow, 14).value = weightings(Weighting.B)
            CASheet.Cells(Myrow, 15).value = weightings(Weighting.C)
            CASheet.Cells(Myrow, 16).value = weightings(Weighting.D)
            CASheet.Cells(Myrow, 17).value = weightings(Weighting.E)
            CASheet.Cells(Myrow, 18).value = weightings(Weighting.F)
            CASheet.Cells(Myrow, 19).value = weightings(Weighting.G)
        Else
            ' Range.Clear removes formatting as well as values, so a row without weighting loses
            ' any cell styling in columns 12 to 19.
            CASheet.Cells(Myrow, 12).clear()
            CASheet.Cells(Myrow, 13).clear()
            CASheet.Cells(Myrow, 14).clear()
            CASheet.Cells(Myrow, 15).clear()
            CASheet.Cells(Myrow, 16).clear()
            CASheet.Cells(Myrow, 17).clear()
            CASheet.Cells(Myrow, 18).clear()
            CASheet.Cells(Myrow, 19).clear()
        End If
        ' Every column of the sheet is autofitted after the write.
        CASheet.Columns.AutoFit()

    End Sub
    ''' <summary>
    ''' Points the write-back at row 2 without loading anything, so a following UpdateData writes to
    ''' that row of CASheet.
    ''' </summary>
    Public Sub SetByProject()
        Myrow = 2
    End Sub
    Public Sub New()
        CAtype = CAtypeField.unspecified
        haveComitted = False
        haveAwarded = False
        HaveWeighting = False
        ' ReDim to the upper bound 6 creates seven elements, indexes 0 to 6, one per weighting A
        ' to G.
        ReDim weightings(CInt(Weighting.Maximum))
    End Sub

    ''' <summary>
    ''' Maximum shares the value 6 with G and serves as the upper bound for sizing and summing the
    ''' weightings array.
    ''' </summary>
    Public Enum Weighting
        A = 0
        B = 1
        C = 2
        D = 3
        E = 4
        F = 5
        G = 6
        Maximum = 6
    End Enum
End Class
