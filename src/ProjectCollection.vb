''' <summary>
''' Contains the collection of project objects
''' </summary>
''' <remarks></remarks>
Friend Class ProjectCollection

    Inherits OBSCollection

    ''' <summary>
    ''' Sheet layout: row 2 is the whole-project entry, row 3 the unspecified entry, and rows 4
    ''' onward the projects up to the first blank cell in column 1. On return LastCARow is the last
    ''' filled row, so createNewCA appends directly below it.
    ''' </summary>
    Protected Overrides Function loadCACollection(ByRef efile As evefile, ByVal options As CalculationOptions) As ErrorList
        Dim result As New ErrorList         ' Variable to contain the result


        ' Kept so that createNewCA can load new rows with the same options.
        myOptions = options

        ' If there's no CA data existing already in the worksheet, insert it.
        If efile.ProjectDataSheet Is Nothing Then
            efile.CreateProjectSheet()
        End If

        CASheet = efile.ProjectDataSheet


        ' First handle the "global" project
        ByProjectCA = New OBSInfo

        ' Make it easy for the user to know that the first CA is the "special" one that applies to the whole project
        If CASheet.Cells(2, 1).Value() Is Nothing Then
            ' A label is only written when the cell is empty, so a user's own text is kept.
            CASheet.Cells(2, 1).Value() = "All Projects"
            CASheet.Columns.AutoFit()
        End If
        result.AddErrorList(ByProjectCA.LoadData(CASheet, 2, options))

        If result.HasErrors() And Not options.continueOnError Then
            Return result
        End If
        CAs.Add(ByProjectCA.CA, ByProjectCA)

        ' Next load unspecified.
        If CASheet.Cells(3, 1).Value() Is Nothing Then
            CASheet.Cells(3, 1).Value() = "Unspecified"
            CASheet.Columns.AutoFit()
        End If

        Dim unspecCA As New OBSInfo
        result.AddErrorList(unspecCA.LoadData(CASheet, 3, options))

        If result.HasErrors() And Not options.continueOnError Then
            Return result
        End If
        ' The unspecified entry is always keyed "~*~", whatever text row 3 holds, so it cannot
        ' clash with a real project name.
        unspecCA.CA = "~*~"
        CAs.Add(unspecCA.CA, unspecCA)

        ' Set the row that we just loaded
        LastCARow = 4

        ' Loading stops at the first empty cell in column 1, so rows below a gap are not loaded.
        Do While Not CASheet.Cells(LastCARow, 1).Value Is Nothing
            Dim thisCA As New OBSInfo
            result.AddErrorList(thisCA.LoadData(CASheet, LastCARow, options))

            If result.HasErrors() And Not options.continueOnError Then
                Return result
            End If

            ' The first row with a given name is kept. With continueOnError the later duplicate is
            ' reported and left out of CAs.
            If CAs.ContainsKey(thisCA.CA) Then
                result.AddError(New EVEError("There are duplicate entries on the Project Name sheet", EVEError.ErrorLevel.FatalError, CASheet, LastCARow, 1))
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

    Public Overrides Function createNewCA(ByRef CA As String) As OBSInfo
        ' An empty name is rejected here; callers use "~*~" for the unspecified entry.
        If CA = "" Then
            Throw New System.ApplicationException("Attempt to create an unspecified Project in CACollection.createNewCA")
        Else
            LastCARow = LastCARow + 1
            ' The name is trimmed before it is written into the next free row.
            CASheet.Cells(LastCARow, 1).Value() = Utils.addApostrophe(Trim(CA))
            Dim result As New OBSInfo
            ' Any errors from LoadData on the new row are not returned to the caller.
            result.LoadData(CASheet, LastCARow, myOptions)
            CAs.Add(result.CA, result)
            Return result
        End If
    End Function

    Public Overrides Function GetTwoItemList() As TwoItemList()

        Dim item As Integer = 0
        Dim currentCA As OBSInfo

        ' Sized for every entry, then shrunk once the skipped ones are known.
        Dim result(CAs.Count - 1) As TwoItemList

        'Hack to provide a users description for the UnspecifiedCA
        Dim unspecDescription = CAs("~*~").description
        If unspecDescription = "" Then
            unspecDescription = "Unspecified"
        End If

        ' The unspecified entry always comes first and carries an empty code.
        Dim UnspecCAItemList As New CAtwoItemList(unspecDescription, "")
        UnspecCAItemList.UnspecifiedAsBlank = True
        result(item) = UnspecCAItemList
        item = item + 1

        For Each currentCA In CAs.Values
            ' Entries with these codes are left out; the unspecified one has already been added.
            If currentCA.CA = "" Or currentCA.CA = "~*~" Or currentCA.CA = "All Projects" Or currentCA Is ByProjectCA Then
            Else
                Dim ThisCAItemList As New CAtwoItemList(currentCA.description, currentCA.CA)
                ThisCAItemList.UnspecifiedAsBlank = True
                result(item) = ThisCAItemList
                item = item + 1
            End If
        Next

        ' Never shrinks below one item, because the unspecified entry is always present.
        ReDim Preserve result(item - 1)

        Return result

    End Function

End Class
