' Reads budget, estimate and percent-complete values per GUID from the "Project Controls"
' worksheet into dictionaries. It then walks the workbook's data sheet, writing those values into
' each matching row and rolling them up into every ancestor row. Ancestry is tracked with a stack
' of row numbers driven by the level number in column 3, so rows must appear in tree order with
' each child below its parent. The check functions guard readdata: the sheet must exist and carry
' the current header layout before anything is read. Afterwards the controls sheet is renamed so
' it is kept as an archive.
Imports Microsoft.Office.Interop

Friend Class ReadControlsSheet
    Public Function hasControlSheet(ByVal file As evefile) As Boolean
        Return Utils.WorksheetExists("Project Controls", file.Workbook)
    End Function
    Public Function IsUpToDate(ByVal currentsheet As Excel.Worksheet) As Boolean
        ' Both header cells must match exactly, so a sheet built with an older column layout fails
        ' and is rejected by readdata.
        Return (CStr(currentsheet.Cells(1, common.Control1Cols.ETCnew).Value) = "ETC'") And (CStr(currentsheet.Cells(1, common.Control1Cols.User2).Value) = "Userdefined 2")
    End Function
    Public Function hasScheduleOfRates(ByVal currentsheet As Excel.Worksheet) As Boolean
        ' Only tests whether the rate header cell in row 1 holds anything.
        Return Not ((currentsheet.Cells(1, common.Control2Cols.BACRate).Value) Is Nothing)
    End Function
    Public Sub readdata(ByVal file As evefile)

        Dim etsheet As Excel.Worksheet
        ' Every dictionary is keyed by the same normalized GUID, so one row's values can be looked
        ' up across all of them.
        Dim BAC, BAC2, BACW, BACQ As New Dictionary(Of String, Double)    'first string is the guid, the next is the value.
        Dim EACwbs, EACWwbs, EAC_Q, PercentComplete, CAMpercentComplete, CAMpercentCompleteW, CAMpercentCompleteQ As New Dictionary(Of String, Double)
        Dim PercentCompleteQ, PercentCompleteW As New Dictionary(Of String, Double)
        Dim guid As String
        Dim stincam, camindent As Integer
        Dim independent As Boolean
        Dim independentText As String
        Dim row, R2 As Integer
        Dim parents As Stack
        Dim wbsPc, camPC, camPCQ As Double
        Dim hasRates As Boolean

        'reads the wbs
        If hasControlSheet(file) = False Then
            MsgBox("Cound not find Project Controls sheet")
            Exit Sub
        End If
        etsheet = file.Workbook.Worksheets("Project Controls")
        If Not IsUpToDate(etsheet) Then
            MsgBox("This Project Controls Sheet was created by a previous version of EVE. Please delete the sheet and re-create it.")
            Exit Sub
        End If
        If hasScheduleOfRates(etsheet) Then
            hasRates = True
        End If

        ' Row 1 holds the headers tested by IsUpToDate, so data starts at row 2.
        row = 2
        ''First, I import all the data on the "Project Controls" sheet (etsheet) into the dictionaries
        While Not etsheet.Cells(row, 1).value Is Nothing    'loop exits on the first blank row
            If Not etsheet.Cells(row, common.Control1Cols.guid).value Is Nothing Then
                ' Lowercasing, trimming and apostrophe stripping match the normalization applied
                ' to the data sheet GUIDs, so lookups there succeed.
                guid = LCase(Trim(Utils.stripApostrophy(etsheet.Cells(row, common.Control1Cols.guid).value.ToString)))
            Else
                ' A row without a GUID gets an empty key, so a second such row is reported as a
                ' duplicate.
                guid = ""
            End If
            ' All dictionaries gain the key together, so checking EACwbs alone detects a duplicate
            ' for all of them.
            If EACwbs.ContainsKey(guid) Then
                Throw New Exception("There are duplicated GUIDs in the report")
            Else
                BAC.Add(guid, etsheet.Cells(row, common.Control1Cols.BAC).value)
                BACW.Add(guid, etsheet.Cells(row, common.Control1Cols.BACW).value)
                BACQ.Add(guid, etsheet.Cells(row, common.Control1Cols.BACQ).value)
                BAC2.Add(guid, etsheet.Cells(row, common.Control1Cols.BAC2).value)
                ' The new EAC column is preferred, and the plain EAC column is the fallback.
                If (Not etsheet.Cells(row, common.Control1Cols.EACnew).value Is Nothing) Then
                    EACwbs.Add(guid, CType(etsheet.Cells(row, common.Control1Cols.EACnew).value, Double))
                Else
                    EACwbs.Add(guid, CType(etsheet.Cells(row, common.Control1Cols.EAC).value, Double))
                End If

                ' A missing estimate becomes 0, which later stops this row's percent complete from
                ' being written to the data sheet.
                If (Not etsheet.Cells(row, common.Control1Cols.EACWnew).value Is Nothing) Then
                    EACWwbs.Add(guid, CType(etsheet.Cells(row, common.Control1Cols.EACWnew).value, Double))
                Else
                    EACWwbs.Add(guid, 0.0)
                End If

                If (Not etsheet.Cells(row, common.Control1Cols.EACQnew).value Is Nothing) Then
                    EAC_Q.Add(guid, CType(etsheet.Cells(row, common.Control1Cols.EACQnew).value, Double))
                Else
                    EAC_Q.Add(guid, 0.0)
                End If

                PercentComplete.Add(guid, CType(etsheet.Cells(row, common.Control1Cols.ACPercentComp).value, Double))
                ' Stores progress weighted by budget, for example BAC 200 at 0.25 complete gives
                ' 50. Ancestors use this to form budget-weighted averages.
                PercentCompleteW.Add(guid, BAC(guid) * PercentComplete(guid))
                CAMpercentComplete.Add(guid, CType(etsheet.Cells(row, common.Control1Cols.ACWPercentComp).value, Double))
                CAMpercentCompleteW.Add(guid, BACW(guid) * CAMpercentComplete(guid))
                PercentCompleteQ.Add(guid, CType(etsheet.Cells(row, common.Control1Cols.ACQPercentComp).value, Double))
                CAMpercentCompleteQ.Add(guid, BACQ(guid) * PercentCompleteQ(guid))
            End If
            row = row + 1
        End While

        ''Now I navigate the WBS tree and establish parent-child relationships.

        etsheet = file.datasheet
        ' A date in row 1, column 6 means the data sheet has no header row.
        If IsDate(etsheet.Cells(1, 6).Value) Then  ' first data row in datasheet.
            row = 1
        Else
            row = 2
        End If
        camindent = 0
        ' Holds the row numbers of the current row and its ancestors, with the current row on top.
        parents = New Stack
        ' make sure that the value entered on the PC tab are in the 
        '  EVM tab
        While Not etsheet.Cells(row, 43).value Is Nothing
            If Not etsheet.Cells(row, 43).value Is Nothing Then
                guid = LCase(Trim(Utils.stripApostrophy(etsheet.Cells(row, 43).value.ToString)))
            Else
                guid = ""
            End If

            stincam = CType(etsheet.Cells(row, 3).value, Integer)
            If etsheet.Cells(row, 4).value Is Nothing Then
                independentText = ""
            Else
                independentText = UCase(Trim(etsheet.Cells(row, 4).value.ToString))
            End If
            If independentText = "YES" Then
                independent = True
            Else
                independent = False
            End If
            ' A deeper level pushes. The same level replaces the sibling. A shallower level pops
            ' camindent-stincam+1 rows, for example 3 to 1 pops three, which assumes levels step
            ' down by one per generation.
            If camindent < stincam Then
                parents.Push(row)
            ElseIf camindent = stincam Then
                If parents.Count > 0 Then parents.Pop()
                parents.Push(row)
            Else
                For R2 = stincam To camindent
                    parents.Pop()
                Next
                parents.Push(row)
            End If
            camindent = stincam
            ' Only rows whose GUID was found on the controls sheet receive values and feed their
            ' ancestors.
            If EACwbs.ContainsKey(guid) Then
                etsheet.Cells(row, 15).value = BAC(guid)
                etsheet.Cells(row, 16).value = BAC2(guid)
                etsheet.Cells(row, 17).value = EACwbs(guid)
                ' With a zero estimate the percent cell is left as it was rather than overwritten.
                If Not Misc.isZero(EACwbs(guid)) Then
                    etsheet.Cells(row, 14).value = PercentComplete(guid)
                End If

                etsheet.Cells(row, 24).value = EACWwbs(guid)
                If Not Misc.isZero(EACWwbs(guid)) Then
                    etsheet.Cells(row, 21).value = CAMpercentComplete(guid)
                End If

                etsheet.Cells(row, 29).value = EAC_Q(guid)
                If Not Misc.isZero(EAC_Q(guid)) Then
                    etsheet.Cells(row, 26).value = PercentCompleteQ(guid)
                End If

                ' Enumerates the stack from the top. The current row itself is skipped because its
                ' own values were just written.
                For Each R2 In parents
                    If Not R2 = row Then
                        ' The ancestor's old weighted progress is captured before its totals grow.
                        ' For example, parent BAC 100 at 0.5 (50) plus child BAC 200 at 0.25 (50)
                        ' gives (50+50)/300 ≈ 0.333.
                        wbsPc = CType(etsheet.Cells(R2, 15).value, Double) * CType(etsheet.Cells(R2, 14).value, Double)
                        ' Columns 22 and 27 act as the weights for the other two percentages. They
                        ' are read here but never updated by this loop.
                        camPC = CType(etsheet.Cells(R2, 22).value, Double) * CType(etsheet.Cells(R2, 21).value, Double)
                        camPCQ = CType(etsheet.Cells(R2, 27).value, Double) * CType(etsheet.Cells(R2, 26).value, Double)

                        etsheet.Cells(R2, 15).value = CType(etsheet.Cells(R2, 15).value, Double) + BAC(guid)
                        etsheet.Cells(R2, 16).value = CType(etsheet.Cells(R2, 16).value, Double) + BAC2(guid)
                        etsheet.Cells(R2, 17).value = CType(etsheet.Cells(R2, 17).value, Double) + EACwbs(guid)
                        etsheet.Cells(R2, 24).value = CType(etsheet.Cells(R2, 24).value, Double) + EACWwbs(guid)
                        etsheet.Cells(R2, 29).value = CType(etsheet.Cells(R2, 29).value, Double) + EAC_Q(guid)

                        ' Now I need to recalculate percent complete for EVM and cam
                        If Misc.isZero(CType(etsheet.Cells(R2, 15).value, Double)) Then
                            etsheet.Cells(R2, 14).value = 0
                        Else
                            etsheet.Cells(R2, 14).value = (wbsPc + PercentCompleteW(guid)) / CType(etsheet.Cells(R2, 15).value, Double)
                        End If

                        If Misc.isZero(CType(etsheet.Cells(R2, 22).value, Double)) Then
                            etsheet.Cells(R2, 21).value = 0
                        Else
                            etsheet.Cells(R2, 21).value = (camPC + CAMpercentCompleteW(guid)) / CType(etsheet.Cells(R2, 22).value, Double)
                        End If

                        If Misc.isZero(CType(etsheet.Cells(R2, 27).value, Double)) Then
                            etsheet.Cells(R2, 26).value = 0
                        Else
                            etsheet.Cells(R2, 26).value = (camPCQ + CAMpercentCompleteQ(guid)) / CType(etsheet.Cells(R2, 27).value, Double)
                        End If

                    End If

                Next

            Else
                ' Rows marked "YES" in column 4 are expected to be absent, so they get no warning
                ' but are still zeroed.
                If Not independent Then
                    MsgBox("Cound not find GUID of """ & guid & """ in the Project Controls sheet")
                End If

                ' Unmatched rows are reset to zero and contribute nothing to their ancestors.
                etsheet.Cells(row, 14).value = 0
                etsheet.Cells(row, 21).value = 0
                etsheet.Cells(row, 26).value = 0
                etsheet.Cells(row, 15).value = 0
                etsheet.Cells(row, 16).value = 0
                etsheet.Cells(row, 17).value = 0
                etsheet.Cells(row, 24).value = 0
                etsheet.Cells(row, 29).value = 0
            End If
            row = row + 1

        End While

        ' After the rename, hasControlSheet no longer finds this sheet, so a fresh controls sheet
        ' is needed before the next import.
        etsheet = file.Workbook.Worksheets("Project Controls")
        etsheet.Name = Utils.getBestName(file.Workbook, "Archived Project Controls")

    End Sub
End Class
