''' <summary>
''' Loads the milestone list from the milestone sheet, which is created if missing, in the same row
''' layout as its OBSCollection base. Row 2 is the all-projects entry, row 3 is the unspecified
''' entry stored under "~*~", and each later row up to the first blank one is a milestone. Unlike
''' the base, the row 2 entry is also placed in CAs under its own name, so GetTwoItemList has to
''' leave it out by identity. createNewCA appends a row after the last loaded one and throws if that
''' row fails to load.
''' </summary>
Friend Class MilestoneCollection
    Inherits OBSCollection


    Protected Overrides Function loadCACollection(ByRef efile As evefile, ByVal options As CalculationOptions) As ErrorList
        Dim kk As OBSInfo
        Dim errors As New ErrorList
        myOptions = options

        If efile.MilestoneDataSheet Is Nothing Then
            efile.CreateMilestoneSheet()
        End If

        CASheet = efile.MilestoneDataSheet

        ByProjectCA = New OBSInfo
        ' An empty row 2 is given the default name on the sheet itself before it is loaded.
        If CASheet.Cells(2, 1).Value Is Nothing Then
            CASheet.Cells(2, 1).Value = "All Projects"
            CASheet.Columns.AutoFit()
        End If
        errors.AddErrorList(ByProjectCA.LoadData(CASheet, 2, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors

        ' Because this entry sits in CAs, GetTwoItemList has to skip ByProjectCA.
        CAs.Add(ByProjectCA.CA, ByProjectCA)

        If CASheet.Cells(3, 1).Value Is Nothing Then
            CASheet.Cells(3, 1).Value = "Unspecified"
            CASheet.Columns.AutoFit()
        End If

        kk = New OBSInfo
        errors.AddErrorList(kk.LoadData(CASheet, 3, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        ' The row 3 entry is re-keyed as "~*~" whatever name the sheet shows; that is the key
        ' getCADetails uses for a blank name.
        kk.CA = "~*~"
        CAs.Add(kk.CA, kk)

        LastCARow = 4
        Do While CASheet.Cells(LastCARow, 1).Value IsNot Nothing
            kk = New OBSInfo
            errors.AddErrorList(kk.LoadData(CASheet, LastCARow, options))
            If errors.HasErrors And Not options.continueOnError Then Return errors
            If CAs.ContainsKey(kk.CA) Then
                errors.AddError(New EVEError("There are duplicate entries on the Milestone sheet", EVEError.ErrorLevel.FatalError, CASheet, LastCARow, 1))
                If errors.HasErrors And Not options.continueOnError Then Return errors
            Else
                CAs.Add(kk.CA, kk)
            End If
            LastCARow += 1
        Loop
        ' The loop stops one past the last filled row; stepping back leaves LastCARow on that row
        ' so createNewCA appends after it.
        LastCARow -= 1
        Return errors
    End Function

    ''' <summary>
    ''' Unlike the base, this does not look for an existing key first; a call through getCADetails
    ''' reaches it only after a failed lookup.
    ''' </summary>
    Public Overrides Function createNewCA(ByRef CA As String) As OBSInfo
        If CA = "" Then
            Throw New ApplicationException("Attempt to create an unspecified Project in CACollection.createNewCA")
        End If

        LastCARow += 1


        CASheet.Cells(LastCARow, 1).Value = addApostrophe(Trim$(CA))

        Dim ki As New OBSInfo
        Dim loadErrors As ErrorList = ki.LoadData(CASheet, LastCARow, myOptions)
        If loadErrors.HasErrors And Not myOptions.continueOnError Then
            Throw New ApplicationException("The new Project row could not be loaded in MilestoneCollection.createNewCA")
        End If
        CAs.Add(ki.CA, ki)

        Return ki
    End Function
    Public Overrides Function GetTwoItemList() As TwoItemList()
        Dim i As Integer = 0
        Dim vals As TwoItemList()
        Dim caAi As OBSInfo

        ' Sized for every entry and cut after the loop: with entries All Projects, "~*~", M1 and
        ' M2 the result is Unspecified, M1, M2.
        ReDim vals(CAs.Count - 1)
        Dim text As String = CAs.Item("~*~").description
        If text = "" Then
            text = "Unspecified"
        End If
        Dim siU As New CAtwoItemList(text, "")
        siU.UnspecifiedAsBlank = True
        vals(i) = siU
        i = i + 1
        For Each caAi In CAs.Values
            ' Blank, "~*~" and the row 2 all-projects entry are left out. "~*~" is already first in the list,
            ' with a blank value.
            If caAi.CA = "" Or caAi.CA = "~*~" Or caAi Is ByProjectCA Then

            Else
                siU = New CAtwoItemList(caAi.description, caAi.CA)
                siU.UnspecifiedAsBlank = True
                vals(i) = siU
                i = i + 1
            End If
        Next
        ReDim Preserve vals(i - 1)
        Return vals

    End Function

End Class
