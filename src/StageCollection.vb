' Builds the stage/facility lookup from the stage sheet, creating the sheet when it is missing.
' Row 2 holds a project-wide entry kept apart from the lookup. Row 3 holds a catch-all entry
' stored under the key "~*~". Rows from 4 down to the first blank name are keyed by name.
' createNewCA appends below LastCARow and reuses the options saved during loading, so loading must
' come first.
Imports Excel = Microsoft.Office.Interop.Excel

Friend Class StageCollection
    Inherits OBSCollection


    Protected Overrides Function loadCACollection(ByRef efile As evefile, ByVal options As EVEngine.CalculationOptions) As EVEngine.ErrorList
        Dim myErrors As New ErrorList
        Dim myStage As OBSInfo


        myOptions = options

        If efile.StageDataSheet Is Nothing Then
            efile.CreateStageSheet()
        End If

        CASheet = efile.StageDataSheet


        ByProjectCA = New OBSInfo

        If CType(CASheet.Cells(2, 1), excel.Range).Value Is Nothing Then
            ' Empty label cells are filled in so that LoadData finds a name and raises no
            ' missing-name error.
            CASheet.Cells(2, 1).value = "Project Wide"
            CASheet.Columns.AutoFit()
        End If
        myErrors.AddErrorList(ByProjectCA.LoadData(CASheet, 2, options))

        If myErrors.HasErrors And Not options.continueOnError Then
            Return myErrors
        End If

        If CType(CASheet.Cells(3, 1), excel.Range).Value Is Nothing Then
            CASheet.Cells(3, 1).value = "Unspecified"
            CASheet.Columns.AutoFit()
        End If

        myStage = New OBSInfo
        myErrors.AddErrorList(myStage.LoadData(CASheet, 3, options))

        If myErrors.HasErrors And Not options.continueOnError Then
            Return myErrors
        End If
        ' Rekeying after LoadData keeps the catch-all from clashing with a user entry named
        ' "Unspecified".
        myStage.CA = "~*~"
        Me.CAs.Add(myStage.CA, myStage)


        LastCARow = 4

        While Not CType(CASheet.Cells(LastCARow, 1), Excel.Range).Value Is Nothing
            myStage = New OBSInfo
            myErrors.AddErrorList(myStage.LoadData(CASheet, LastCARow, options))
            If myErrors.HasErrors And (Not options.continueOnError) Then
                Return myErrors
            End If

            ' On a duplicate name the first row wins and the later row is only reported.
            If Me.CAs.ContainsKey(myStage.CA) Then
                myErrors.AddError(New EVEError("There are duplicate entries on the Stage/Facility sheet", _
                                               EVEError.ErrorLevel.FatalError, CASheet, LastCARow, 1))
                If myErrors.HasErrors And (Not options.continueOnError) Then
                    Return myErrors
                End If
            Else
                Me.CAs.Add(myStage.CA, myStage)
            End If
            LastCARow += 1

        End While

        ' The loop stops on the first empty row. If rows 4 to 6 are filled, it exits at 7 and
        ' LastCARow ends at 6, the last used row.
        LastCARow -= 1

        Return myErrors

    End Function

    Public Overrides Function createNewCA(ByRef CA As String) As OBSInfo
        If CA = "" Then Throw New System.ApplicationException("Attempt to create an unspecified CA in CACollection.createNewCA")
        LastCARow += 1
        CType(CASheet.Cells(LastCARow, 1), excel.Range).Value = addApostrophe(Trim(CA))
        Dim CAToAdd As New OBSInfo

        ' Reloading the row makes the stored name go through the same trimming and apostrophe
        ' stripping as loaded rows. Any errors from this LoadData are ignored.
        CAToAdd.LoadData(CASheet, LastCARow, myOptions)
        Me.CAs.Add(CAToAdd.CA, CAToAdd)
        Return CAToAdd

    End Function
End Class
