''' <summary>
''' Contains the collection of resource objects
''' </summary>
''' <remarks></remarks>
Friend Class ResourceCollection

    Inherits OBSCollection

    ''' <summary>
    ''' Same row layout as the project sheet: row 2 "Project Wide", row 3 unspecified, rows 4 onward
    ''' the resources up to the first blank cell in column 1.
    ''' </summary>
    Protected Overrides Function loadCACollection(ByRef efile As evefile, ByVal options As CalculationOptions) As ErrorList
        Dim result As New ErrorList         ' Variable to contain the result

        myOptions = options


        ' If there's no CA data existing already in the worksheet, insert it.
        If efile.ResourceDataSheet Is Nothing Then
            efile.CreateResourceSheet()
        End If

        CASheet = efile.ResourceDataSheet

        ' First handle the "global" resource
        ByProjectCA = New OBSInfo

        ' Make it easy for the user to know that the first CA is the "special" one that applies to the whole project
        If CASheet.Cells(2, 1).Value() Is Nothing Then
            CASheet.Cells(2, 1).Value() = "Project Wide"
            CASheet.Columns.AutoFit()
        End If
        ' Row 2 is loaded into ByProjectCA but, unlike on the project sheet, is not added to CAs.
        result.AddErrorList(ByProjectCA.LoadData(CASheet, 2, options))

        If result.HasErrors() And Not options.continueOnError Then
            Return result
        End If


        ' Next load unspecified.
        If CASheet.Cells(3, 1).Value() Is Nothing Then
            CASheet.Cells(3, 1).Value() = "Unspecified"
            CASheet.Columns.AutoFit()
        End If

        ' Entries are ResourceInfo so that getCADetails can cast them back.
        Dim unspecCA As New ResourceInfo
        result.AddErrorList(unspecCA.LoadData(CASheet, 3, options))

        If result.HasErrors() And Not options.continueOnError Then
            Return result
        End If
        ' Keyed "~*~" whatever the cell says, matching the key used by getCADetails for a blank
        ' name.
        unspecCA.CA = "~*~"
        CAs.Add(unspecCA.CA, unspecCA)

        ' Set the row that we just loaded
        LastCARow = 4

        Do While Not CASheet.Cells(LastCARow, 1).Value Is Nothing
            Dim thisCA As New ResourceInfo
            result.AddErrorList(thisCA.LoadData(CASheet, LastCARow, options))

            If result.HasErrors() And Not options.continueOnError Then
                Return result
            End If

            ' The first row with a given name is kept; a later duplicate is reported and skipped.
            If CAs.ContainsKey(thisCA.CA) Then
                result.AddError(New EVEError("There are duplicate entries on the Resource sheet", EVEError.ErrorLevel.FatalError, CASheet, LastCARow, 1))
                If result.HasErrors() And Not options.continueOnError Then
                    Return result
                End If
            Else
                CAs.Add(thisCA.CA, thisCA)
            End If

            'Set the row of the CASheet that we've loaded
            LastCARow = LastCARow + 1
        Loop

        'Set the last real row
        LastCARow = LastCARow - 1

        Return result
    End Function

    ''' <summary>
    ''' Gets the OBSInfo object of the specified OBS, creating one if necessary
    ''' </summary>
    ''' <param name="CA">The CA locator code</param>
    ''' <returns>OBSInfo object with the database CA details</returns>
    ''' <remarks></remarks>
    Public Overrides Function getCADetails(ByVal CA As String) As OBSInfo
        ' A blank name is looked up as the unspecified entry.
        If CA = "" Then
            ' Create an "Unspecified" costaccount.
            CA = "~*~"
        End If

        ' Any failure in the lookup or the cast, such as a name not yet in CAs, leads to a new row
        ' being written and returned.
        On Error Resume Next
        getCADetails = CType(CAs(CA), ResourceInfo)
        If Err.Number <> 0 Then
            On Error GoTo 0
            getCADetails = createNewCA(CA)
        End If
        On Error GoTo 0

    End Function

    Public Function getRealResourceDetails(ByVal CA As String) As ResourceInfo
        If CA = "" Then
            ' Create an "Unspecified" costaccount.
            CA = "~*~"
        End If

        On Error Resume Next
        ' Same lookup as getCADetails, but returns the ResourceInfo type.
        getRealResourceDetails = CAs(CA)
        If Err.Number <> 0 Then
            On Error GoTo 0
            getRealResourceDetails = createNewCA(CA)
        End If
        On Error GoTo 0

    End Function

    Public Overrides Function createNewCA(ByRef CA As String) As OBSInfo
        If CA = "" Then
            ' Blank names are mapped to "~*~" by the callers, so they never reach here.
            Throw New System.ApplicationException("Attempt to create an unspecified CA in CACollection.createNewCA")
        Else
            If CAs.ContainsKey(Trim(CA)) Then
                Return CAs(Trim(CA))
            End If
            LastCARow = LastCARow + 1
            CASheet.Cells(LastCARow, 1).Value() = Utils.addApostrophe(Trim(CA))
            ' ResourceInfo rather than OBSInfo, so that the lookups above can cast the entry back.
            Dim result As New ResourceInfo
            result.LoadData(CASheet, LastCARow, myOptions)
            CAs.Add(result.CA, result)
            Return result
        End If

    End Function

End Class
