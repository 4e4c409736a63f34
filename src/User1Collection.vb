''' <summary>
''' Builds the collection of entries from the first user-defined data sheet, creating that sheet if
''' the file has none. Row 2 is loaded as the project-wide entry, row 3 as the unspecified entry
''' under the key "~*~", and each later row is loaded in turn until column 1 is empty.
''' loadCACollection must run before createNewCA, because it sets the sheet, the stored options and
''' LastCARow that createNewCA appends after. Errors gathered in the returned list end loading early
''' unless continueOnError is set.
''' </summary>
Friend Class User1Collection
    Inherits OBSCollection
    'Loads contents of the DataSheet
    Public Sub New()
        MyBase.new()
    End Sub
    Protected Overrides Function loadCACollection(ByRef efile As evefile, ByVal options As CalculationOptions) As ErrorList
        Dim ce As New ErrorList
        Dim currentOBS As OBSInfo
        ' Kept so that rows added later by createNewCA load with the same options.
        myOptions = options
        'First create the user 1 sheet if it doesn't exist.
        If efile.User1DataSheet Is Nothing Then
            efile.CreateUser1Sheet()
        End If

        CASheet = efile.User1DataSheet
        ByProjectCA = New OBSInfo
        'Initialize the by Project Information
        If CASheet.Cells(2, 1).Value Is Nothing Then
            CASheet.Cells(2, 1).Value = "Project Wide"
            CASheet.Columns.AutoFit()
        End If
        ce.AddErrorList(ByProjectCA.LoadData(CASheet, 2, options))
        If ce.HasErrors And Not options.continueOnError Then Return ce
        If CASheet.Cells(3, 1).Value Is Nothing Then
            CASheet.Cells(3, 1).Value = "Unspecified"
            CASheet.Columns.AutoFit()
        End If
        currentOBS = New OBSInfo
        ce.AddErrorList(currentOBS.LoadData(CASheet, 3, options))
        If ce.HasErrors And Not options.continueOnError Then Return ce
        ' The fixed key is set after LoadData, so it replaces whatever name row 3 produced.
        currentOBS.CA = "~*~"
        CAs.Add(currentOBS.CA, currentOBS)
        LastCARow = 4
        Do While CASheet.Cells(LastCARow, 1).Value IsNot Nothing
            currentOBS = New OBSInfo
            ce.AddErrorList(currentOBS.LoadData(CASheet, LastCARow, options))
            If ce.HasErrors And Not options.continueOnError Then Return ce
            If CAs.ContainsKey(currentOBS.CA) Then
                'The option's repair in effect does not cover this fatal error.
                ce.AddError(New EVEError("There are duplicate entries on the User Defined1 sheet", EVEError.ErrorLevel.FatalError, CASheet, LastCARow, 1))
                ' When continueOnError is set, the duplicate row is skipped rather than added, and
                ' reading goes on with the next row.
                If ce.HasErrors And Not options.continueOnError Then Return ce
            Else
                CAs.Add(currentOBS.CA, currentOBS)
            End If
            LastCARow += 1
        Loop
        ' The loop stops one past the last filled row: with rows 4 to 6 filled it exits at 7, and
        ' this leaves 6.
        LastCARow -= 1
        Return ce
    End Function
    Public Overrides Function createNewCA(ByRef CA As String) As OBSInfo
        If CA = "" Then Throw New ApplicationException("Attempt to create an unspecified CA in CACollection.createNewCA")
        ' The new entry goes directly below the last row read or added, so LastCARow stays on the
        ' last filled row.
        LastCARow += 1
        CASheet.Cells(LastCARow, 1).Value = Utils.addApostrophe(Trim(CA))
        createNewCA = New OBSInfo
        createNewCA.LoadData(CASheet, LastCARow, myOptions)
        CAs.Add(createNewCA.CA, createNewCA)
    End Function
End Class
