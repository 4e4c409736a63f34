' Loads the Area/Facility worksheet into the inherited collection and appends new entries to it.
' loadCACollection must run first, because it sets myOptions, CASheet and LastCARow, which
' createNewCA uses to write and read the next free row. Row 2 holds the project-wide entry, which
' is kept apart in ByProjectCA. Row 3 holds the entry for unspecified responsibility, filed under
' the key "~*~". Rows from 4 hold the named entries, keyed by their CA value.
Option Strict On

Class AreaCollection
    Inherits OBSCollection


    Protected Overrides Function loadCACollection(ByRef efile As evefile, ByVal options As CalculationOptions) As ErrorList
        Dim errors As New ErrorList()
        Dim area As OBSInfo

        myOptions = options
        'See if the area sheet exists, else, create it
        If efile.AreaDataSheet Is Nothing Then efile.CreateAreaSheet()

        'Now populate the hash table
        CASheet = efile.AreaDataSheet

        'Read the control accounts (start by reading the project wide entry)
        ByProjectCA = New OBSInfo
        ' An empty cell gets a default label so that LoadData finds a name for the row, and
        ' AutoFit widens the columns to show it.
        If CASheet.Cells(2, 1).Value Is Nothing Then
            CASheet.Cells(2, 1).Value = "Project Wide"
            CASheet.Columns.AutoFit()
        End If
        errors.AddErrorList(ByProjectCA.LoadData(CASheet, 2, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors


        'Now read the CA for unspecified responsiblity

        If CASheet.Cells(3, 1).Value Is Nothing Then
            CASheet.Cells(3, 1).Value = "Unspecified"
            CASheet.Columns.AutoFit()
        End If

        area = New OBSInfo
        errors.AddErrorList(area.LoadData(CASheet, 3, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        ' The name read from row 3 is replaced so that lookups for an empty name, which are mapped
        ' to "~*~", find this entry.
        area.CA = "~*~"
        CAs.Add(area.CA, area)

        Dim currentRow As Integer = 4
        ' Reading stops at the first row whose column 1 is empty, so any rows below a blank row
        ' are not loaded.
        While (CASheet.Cells(currentRow, 1).Value IsNot Nothing)
            area = New OBSInfo
            errors.AddErrorList(area.LoadData(CASheet, currentRow, options))
            If errors.HasErrors And Not options.continueOnError Then Return errors
            If CAs.ContainsKey(area.CA) Then
                errors.AddError(New EVEError("There are duplicate entries on the Area/Facility sheet", EVEError.ErrorLevel.FatalError, CASheet, currentRow, 1))
                If errors.HasErrors And Not options.continueOnError Then Return errors
            Else
                CAs.Add(area.CA, area)
            End If
            currentRow += 1
        End While
        ' With rows 4 to 6 filled, the loop ends with currentRow at 7, so LastCARow is 6.
        LastCARow = currentRow - 1
        Return errors


    End Function

    Public Overrides Function createNewCA(ByRef CA As String) As OBSInfo
        If (CA = "") Then Throw New ApplicationException("Attempt to create an unspecified CA in CACollection.createNewCA")

        ' The new name goes into the row just after the last one loaded; with LastCARow at 6 it is
        ' written to row 7.
        LastCARow += 1
        CASheet.Cells(LastCARow, 1).Value = Utils.addApostrophe(Trim(CA))


        Dim newCA As New OBSInfo

        newCA.LoadData(CASheet, LastCARow, myOptions)

        CAs.Add(newCA.CA, newCA)

        Return newCA

    End Function

End Class
