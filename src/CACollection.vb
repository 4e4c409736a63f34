''' <summary>
''' Loads the CA worksheet into the inherited collection as CAInfo entries and creates missing ones
''' on demand. loadCACollection reads the same layout as the area sheet: the project-wide row 2 into
''' ByProjectCA, row 3 under "~*~", then named rows from 4 up to the first blank cell, recording
''' LastCARow. The lookup methods map an empty name to "~*~". getCADetails and getRealCADetails fall
''' back to createNewCA, which writes a new sheet row, while getRealCADetailsNoNew returns Nothing
''' instead. createNewCA relies on the CASheet, myOptions and LastCARow values that loading sets.
''' </summary>
Class CACollection
    Inherits OBSCollection


    Protected Overrides Function loadCACollection(ByRef efile As evefile, ByVal options As CalculationOptions) As ErrorList
        Dim errors As New ErrorList()
        Dim CA As CAInfo

        myOptions = options
        'See if the CA sheet exists, else, create it
        If efile.CADataSheet Is Nothing Then efile.CreateCASheet()

        'Now populate the hash table
        CASheet = efile.CADataSheet

        'Read the control accounts (start by reading the project wide entry)
        ByProjectCA = New CAInfo
        If CASheet.Cells(2, 1).Value Is Nothing Then
            CASheet.Cells(2, 1).Value = "Project Wide"
            CASheet.Columns.AutoFit()
        End If
        errors.AddErrorList(ByProjectCA.LoadData(CASheet, 2, options))
        ' When errors exist and continueOnError is off, the partly filled list is returned at once
        ' and LastCARow is not updated.
        If errors.HasErrors And Not options.continueOnError Then Return errors


        'Now read the CA for unspecified responsiblity

        If CASheet.Cells(3, 1).Value Is Nothing Then
            CASheet.Cells(3, 1).Value = "Unspecified"
            CASheet.Columns.AutoFit()
        End If

        CA = New CAInfo
        errors.AddErrorList(CA.LoadData(CASheet, 3, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        CA.CA = "~*~"
        CAs.Add(CA.CA, CA)

        Dim currentRow As Integer = 4
        While (CASheet.Cells(currentRow, 1).Value IsNot Nothing)
            CA = New CAInfo
            errors.AddErrorList(CA.LoadData(CASheet, currentRow, options))
            If errors.HasErrors And Not options.continueOnError Then Return errors
            ' A repeated name is reported as a fatal error and the later row is skipped, so the
            ' first occurrence stays in the collection. With continueOnError set, reading carries
            ' on with the next row.
            If CAs.ContainsKey(CA.CA) Then
                errors.AddError(New EVEError("There are duplicate entries on the CA sheet", EVEError.ErrorLevel.FatalError, CASheet, currentRow, 1))
                If errors.HasErrors And Not options.continueOnError Then Return errors
            Else
                CAs.Add(CA.CA, CA)
            End If
            currentRow += 1
        End While
        LastCARow = currentRow - 1
        Return errors


    End Function

    Public Overrides Function getCADetails(ByVal CA As String) As OBSInfo
        If CA = "" Then CA = "~*~"
        'If the CA does not exist on the training sheet, then add it
        On Error Resume Next
        ' Under On Error Resume Next, a failed lookup or cast leaves Err set, and that triggers
        ' creation of the entry on the sheet.
        Dim lacaInfo As OBSInfo = CType(CAs(CA), CAInfo)
        If Err.Number <> 0 Then
            ' Error handling is restored before createNewCA, so that errors raised while creating
            ' the entry reach the caller.
            On Error GoTo 0
            lacaInfo = createNewCA(CA)
        End If
        On Error GoTo 0
        Return lacaInfo
    End Function
    Public Function getRealCADetails(ByVal CA As String) As CAInfo
        If CA = "" Then CA = "~*~"
        'If the CA does not exist on the training sheet, then add it
        On Error Resume Next
        Dim lacaInfo As CAInfo = CType(CAs(CA), CAInfo)
        If Err.Number <> 0 Then
            On Error GoTo 0
            lacaInfo = CType(createNewCA(CA), CAInfo)
        End If
        On Error GoTo 0
        Return lacaInfo
    End Function

    ''' <summary>
    ''' Unlike the two methods above, this one never writes to the sheet, so a missing name simply
    ''' yields Nothing.
    ''' </summary>
    Public Function getRealCADetailsNoNew(ByVal CA As String) As CAInfo
        If CA = "" Then CA = "~*~"
        If CAs.ContainsKey(CA) Then
            Return CType(CAs(CA), CAInfo)
        Else
            Return Nothing
        End If
    End Function


    Public Overrides Function createNewCA(ByRef CA As String) As OBSInfo
        If (CA = "") Then Throw New ApplicationException("Attempt to create an unspecified CA in CACollection.createNewCA")
        ' A trimmed name that is already present is returned as it is, so asking for it again does
        ' not add a second sheet row.
        If CAs.ContainsKey(Trim(CA)) Then
            Return getCADetails(Trim(CA))
        End If
        LastCARow += 1
        CASheet.Cells(LastCARow, 1).Value = Utils.addApostrophe(Trim(CA))


        Dim newCA As New CAInfo

        newCA.LoadData(CASheet, LastCARow, myOptions)

        CAs.Add(newCA.CA, newCA)

        Return newCA

    End Function

End Class
