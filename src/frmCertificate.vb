' Collects the settings for a Certificate of Claim or Certificate of Payment built from a project
' workbook open in Excel. It lists the open project books, loads the selected one through
' Calculation.LoadData and fills the CA list and the start and end period lists from the loaded
' data. When importing, it reads fixed cells of an earlier certificate sheet to preset the data
' type, CA, start period, certificate kind and continuation sheet choice, and it locks the
' matching controls. CboFiles_SelectedIndexChanged is the shared reload path that the CA,
' reporting field, period and import handlers all call. The adjusting flag and a static
' RecurseCheck stop these handlers from re-entering each other. cmdOK checks the numeric text
' boxes and then writes the public fields, which the caller reads after DialogResult OK.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop

Friend Class frmCertificate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True by the Cancel button and when no usable project workbook remains, alongside
    ''' DialogResult.Cancel.
    ''' </summary>
    Public Cancel As Boolean

    ''' <summary>
    ''' True while cboPrevSheet_SelectedIndexChanged or cboPrevBook_SelectedIndexChanged is running,
    ''' so chkImport_CheckStateChanged does not call back into the sheet import.
    ''' </summary>
    Private adjusting As Boolean

    ''' <summary>
    ''' Set by cmdOK: 0 when BAC is chosen, 3 for EAC, 5 otherwise.
    ''' </summary>
    Public datatype As Integer
    ''' <summary>
    ''' An empty string stands for the "[New workbook]" entry at index 0 of cboDestFile.
    ''' </summary>
    Public destBookName As String
    Public CAColl As OBSCollection
    Public byCA As Boolean
    ''' <summary>
    ''' Filled in by cmdOK. CboFiles_SelectedIndexChanged loads its previews from a Clone of it,
    ''' with rollups silenced.
    ''' </summary>
    Public options As New CalculationOptions
    ''' <summary>
    ''' Overwritten only when chkIncldueDate is checked at OK; otherwise it keeps the default Date
    ''' value.
    ''' </summary>
    Public certificationdate As Date = New Date()
    ''' <summary>
    ''' Refreshed from mycalc.HaveActuals after each successful load; adjustCheckboxEnabled uses it
    ''' to decide whether chkUseActual may be ticked.
    ''' </summary>
    Protected ProjectHasActuals As Boolean
    ''' <summary>
    ''' True when the imported sheet's row 4 matched no known data type, so adjustCheckboxEnabled
    ''' leaves the data type choices open even though importing is on.
    ''' </summary>
    Protected CertTypeUndetermined As Boolean
    ''' <summary>
    ''' Period settings shared by the file's stored report period, the imported sheet's settings
    ''' cell, the PeriodSelector dialog and, at OK, options.calculationtype.
    ''' </summary>
    Protected Period As New periodCalculations

    Function GetFile() As evefile
        Dim ToReturn As New evefile
        ' Builds a new evefile for the workbook named in CboFiles on every call; the reload
        ' handler calls this twice per load.
        ToReturn.SetupBook(ExcelApp.Workbooks.Item(CboFiles.SelectedItem))
        Return ToReturn
    End Function

    ''' <summary>
    ''' Same mapping as cboDestFile_SelectedIndexChanged: index 0 means a new workbook.
    ''' </summary>
    Private Sub cboDestFile_SelectedValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDestFile.SelectedValueChanged
        If cboDestFile.SelectedIndex = 0 Then
            destBookName = ""
        Else
            destBookName = cboDestFile.SelectedItem
        End If
    End Sub

    Private Sub cboEndPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEndPeriod.SelectedIndexChanged
        If cboStartPeriod.Items.Count = 0 Or cboEndPeriod.Items.Count = 0 Then
            Exit Sub
        End If
        ' The two lists are filled by fillDates2 from the same period range, so equal indexes
        ' refer to the same period and an index comparison is enough.
        If cboStartPeriod.SelectedIndex > cboEndPeriod.SelectedIndex Then
            ' Every message box in this form is wrapped in preForm and postForm.
            preForm()
            MsgBox("You cannot have an end period before a start period")
            postForm()
            cboEndPeriod.SelectedIndex = cboStartPeriod.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' When importing, points the destination at the book that holds the previous certificate; if
    ''' that name is not listed, index 0 ("[New workbook]") stays selected. The loop does not stop
    ''' early, so the last matching entry wins.
    ''' </summary>
    Private Sub adjustDestbook(ByRef destBookName As String)
        Dim i As Integer
        If chkImport.Checked Then
            cboDestFile.SelectedIndex = 0
            For i = 0 To cboDestFile.Items.Count - 1
                If DirectCast(cboDestFile.Items.Item(i), String) = destBookName Then
                    cboDestFile.SelectedIndex = i
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' True only when InStr finds search at position 1. For example, ("CA : X", "CA") gives 1 and
    ''' returns True, while ("OBS CA", "CA") gives 5 and returns False.
    ''' </summary>
    Function DoesStringBeginWith(ByVal Source As String, ByVal search As String) As Boolean
        Dim sourceLenght As Integer = InStr(Source, search)
        If sourceLenght = 1 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Presets the form from a previous certificate sheet with a fixed layout: A2 holds the
    ''' certificate kind, A4 the data type, A5 the field and CA, A6 or A7 the report period finish,
    ''' column D the continuation sheet marker and R1 the period settings.
    ''' </summary>
    Private Sub cboPrevSheet_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPrevSheet.SelectedIndexChanged
        Dim ReportFields As Integer
        Dim j As Integer
        Dim i As Integer
        Dim CAName As String
        Dim DateString As String

        Dim adate As Date
        Dim found As Boolean, ok As Boolean
        adjusting = True

        ' And (not AndAlso) evaluates both sides; the body runs only with import on and a sheet
        ' selected.
        If chkImport.Checked And Not (cboPrevSheet.SelectedItem = "") Then
            ' Re-applies the import lock state and blanks the previous-amount boxes first; because
            ' adjusting is True, that handler does not call back into this one.
            Call chkImport_CheckStateChanged(chkImport, New System.EventArgs())
            found = False
            CertTypeUndetermined = False
            Dim sheet As Worksheet = ExcelApp.Workbooks.Item(cboPrevBook.SelectedItem).Worksheets(cboPrevSheet.SelectedItem)
            ' set datatype
            CAName = CStr(sheet.Cells(4, 1).value)
            ' The order matters: "EAC using Actual Data" must be tested before the plain "EAC"
            ' test, which would also match it and leave chkUseActual unticked. A label containing
            ' both "BAC" and "EAC" is treated as BAC.
            If CAName.Contains("BAC") Then
                optBAC.Checked = True
            ElseIf CAName.Contains("EAC using Actual Data") Then
                optEac.Checked = True
                chkUseActual.Checked = True
            ElseIf CAName.Contains("EAC") Then
                optEac.Checked = True
                chkUseActual.Checked = False
            ElseIf CAName.Contains("SP") Then
                optSP.Checked = True
            Else
                ' An unrecognised type unlocks the three option buttons and marks the type as
                ' undetermined so the checkbox rules treat it as a manual choice.
                preForm()
                MsgBox("Unable to determine certificate type. Please set this value manually.")
                postForm()
                optBAC.Enabled = True
                optEac.Enabled = True
                optSP.Enabled = True
                CertTypeUndetermined = True
                adjustCheckboxEnabled()
            End If

            ' set CA
            CAName = CStr(sheet.Cells(5, 1).value)
            ok = True
            ' Row 5 must start with "Certificate "; anything else sends both the field and the CA
            ' back to the user.
            If Not InStr(CAName, "Certificate ") = 1 Then
                preForm()
                MsgBox("Unable to determine CA from previous certificate. Please set manually.")
                postForm()
                cboReportingField.Enabled = True
                cboReportingField.SelectedIndex = 0
                cboCA.Enabled = True
            Else
                ' Strips the prefix and then the field label. For example, "Certificate OBS :
                ' Civil" becomes "OBS : Civil", then " : Civil", and after the separator is
                ' removed further down, "Civil".
                CAName = Microsoft.VisualBasic.Right(CAName, Len(CAName) - Len("Certificate "))
                If DoesStringBeginWith(CAName, "CA") Then
                    ' Changing cboReportingField's index fires its handler, which reloads with
                    ' that combo as sender and rebuilds cboCA for the new field before the CA
                    ' search below.
                    SetFeildCombo(CAfieldType.CA)
                    CAName = Microsoft.VisualBasic.Right(CAName, Len(CAName) - Len("CA"))
                ElseIf DoesStringBeginWith(CAName, "OBS") Then
                    SetFeildCombo(CAfieldType.OBS)
                    CAName = Microsoft.VisualBasic.Right(CAName, Len(CAName) - Len("OBS"))
                ElseIf DoesStringBeginWith(CAName, "Resource") Then
                    SetFeildCombo(CAfieldType.Resource)
                    CAName = Microsoft.VisualBasic.Right(CAName, Len(CAName) - Len("Resource"))
                ElseIf DoesStringBeginWith(CAName, "Stage/Phase") Then
                    SetFeildCombo(CAfieldType.Stage)
                    CAName = Microsoft.VisualBasic.Right(CAName, Len(CAName) - Len("Stage/Phase"))
                ElseIf DoesStringBeginWith(CAName, "Area/Facility") Then
                    SetFeildCombo(CAfieldType.Area)
                    CAName = Microsoft.VisualBasic.Right(CAName, Len(CAName) - Len("Area/Facility"))
                ElseIf DoesStringBeginWith(CAName, "User Defined 1") Then
                    SetFeildCombo(CAfieldType.User1)
                    CAName = Microsoft.VisualBasic.Right(CAName, Len(CAName) - Len("User Defined 1"))
                ElseIf DoesStringBeginWith(CAName, "User Defined 2") Then
                    SetFeildCombo(CAfieldType.User2)
                    CAName = Microsoft.VisualBasic.Right(CAName, Len(CAName) - Len("User Defined 2"))
                Else
                    ' An unknown field label falls back to the CA field; if a " : " separator is
                    ' present, the field and CA are handed to the user and the CA search is
                    ' skipped.
                    SetFeildCombo(CAfieldType.CA)
                    If InStr(CAName, " : ") Then
                        CAName = Microsoft.VisualBasic.Right(CAName, Len(CAName) - InStr(CAName, " : ") - Len(" : "))
                        cboReportingField.Enabled = True
                        cboReportingField.SelectedIndex = 0
                        cboCA.Enabled = True
                        ok = False
                    End If

                End If
                If ok Then
                    ' Removes the " : " separator assumed to follow the field label, then matches
                    ' "all" case-insensitively to the "All ..." entry at index 0.
                    CAName = Microsoft.VisualBasic.Right(CAName, Len(CAName) - Len(" : "))
                    ok = False
                    If LCase(CAName) = "all" Then
                        ok = True
                        cboCA.SelectedIndex = 0
                    Else
                        ' Starts at 1 because index 0 is the "All ..." entry added by populateCAs;
                        ' the last item whose Value equals the name is selected.
                        For i = 1 To cboCA.Items.Count - 1
                            If CType(cboCA.Items(i), CAtwoItemList).Value = CAName Then
                                ok = True
                                cboCA.SelectedIndex = i
                            End If
                        Next
                    End If
                End If
                If Not ok Then
                    preForm()
                    MsgBox("Unable to determine CA from previous certificate. Please set manually.")
                    postForm()
                    cboCA.Enabled = True
                End If
            End If

            'set start date
            ' When the previous certificate has a "CA Description" row, the "Report Period Finish : " row
            ' and the rows after it are one row further down.
            CAName = CStr(sheet.Cells(6, 1).value)
            If Microsoft.VisualBasic.Left(CAName, Len("CA Description : ")) = "CA Description : " Then
                ReportFields = ReportFields + 1
            End If

            DateString = CType(sheet.Cells(7 + ReportFields, 1).value, String)
            ' R1 holds the period settings string written with the previous certificate; without
            ' it, the monthly default is used.
            If (sheet.Cells(1, 18).value Is Nothing) Then
                Period.reset()
                Period.setCalculation(periodCalculations.CalculationType.Monthly)
            Else
                Period.writeSettignsString(CType(sheet.Cells(1, 18).value, String))
            End If
            ' Reloads with a Nothing sender, so the period lists are rebuilt from the imported
            ' Period settings rather than the file's own report period, and cboCA is not
            ' repopulated. This reload resets both period selections to index 0, so it must come
            ' before the start period is set below.
            Call CboFiles_SelectedIndexChanged(Nothing, Nothing)
            If Microsoft.VisualBasic.Left(DateString, Len("Report Period Finish : ")) <> "Report Period Finish : " Then
                preForm()
                MsgBox("Unable to determine start date form previous certificate. Please set manually.")
                postForm()
                cboStartPeriod.Enabled = True
            Else
                DateString = Microsoft.VisualBasic.Right(DateString, Len(DateString) - Len("Report Period Finish : "))
                If Not (IsDate(DateString)) Then
                    preForm()
                    MsgBox("Unable to determine start date form previous certificate. Please set manually.")
                    postForm()
                    cboStartPeriod.Enabled = True
                Else
                    adate = CDate(DateString)
                    found = False
                    ' The previous finish date is matched against end-of-period dates, and the
                    ' start is set to the next period, clamped to the last one. For example, a
                    ' match at index 4 selects start index 5; if 4 is the last index, the start
                    ' stays at 4.
                    For i = 0 To cboEndPeriod.Items.Count - 1
                        If (CType(cboEndPeriod.Items.Item(i), PeriodDate).DateValue = adate) Then
                            found = True
                            cboStartPeriod.SelectedIndex = Math.Min(i + 1, cboStartPeriod.Items.Count - 1)
                        End If
                    Next
                    If Not found Then
                        preForm()
                        MsgBox("Unable to determine start date form previous certificate. Please set manually.")
                        postForm()
                        cboStartPeriod.Enabled = True
                    End If
                End If
            End If
            'sets type of certificate
            If (CType(sheet.Cells(2, 1).value, String) = "Certificate of Claim") Then
                optcertOfClaim.Checked = True
            ElseIf (CType(sheet.Cells(2, 1).value, String) = "Certificate of Payment") Then
                optCertOfPayment.Checked = True
            Else
                preForm()
                MsgBox("Unable to determine if the previous certificate is a certificate of claim or a certificate of payment. Please set manually")
                postForm()
                optcertOfClaim.Enabled = True
                optCertOfPayment.Enabled = True
            End If

            found = False
            For j = 1 To 100 '  had to put something.  Could go longer than 100 if there's a long
                ' list of calculation errors reported in the previous certificate.

                If Not (sheet.Cells(j, 4).value Is Nothing) Then
                    ' Only the first marker found in column D, within rows 1 to 100, sets the
                    ' continuation sheet options.
                    If Not found Then
                        If CType(sheet.Cells(j, 4).value, String) = "Continuation Sheet" Then
                            chkContSheet.Checked = True
                            chkByCA.Checked = False
                            ' not byca
                            found = True
                        ElseIf CType(sheet.Cells(j, 4).value, String) = "Continuation Sheet - By CA" Then
                            chkContSheet.Checked = True
                            chkByCA.Checked = True
                            found = True
                        End If
                    End If
                End If
            Next

            ' No marker means the previous certificate had no continuation sheet.
            If Not found Then
                chkContSheet.Checked = False
                chkByCA.Checked = False
            End If

        End If
        adjusting = False

    End Sub

    ''' <summary>
    ''' Sets the enabled and checked state of chkUseActual and chkByCA. With a determined import,
    ''' both are locked at their imported values. For EAC entered by hand, actuals may be used only
    ''' if the project has them. For BAC and SP, actuals are turned off. By CA can be chosen only
    ''' when a continuation sheet is requested without importing.
    ''' </summary>
    Private Sub adjustCheckboxEnabled()
        If chkImport.Checked And Not CertTypeUndetermined Then
            chkByCA.Enabled = False
            chkUseActual.Enabled = False
        ElseIf (Not chkImport.Checked Or (chkImport.Checked And CertTypeUndetermined)) And optEac.Checked Then
            ' While actuals are in use, by CA is not a free choice: it follows chkContSheet, in
            ' line with cmdOK forcing byCA on for EAC with actuals.
            If chkUseActual.Checked And ProjectHasActuals Then
                chkUseActual.Enabled = True
                chkByCA.Enabled = False
                If chkContSheet.Checked Then
                    chkByCA.Checked = True
                Else
                    chkByCA.Checked = False
                End If
            Else
                chkUseActual.Enabled = ProjectHasActuals
                If Not ProjectHasActuals Then chkUseActual.Checked = False
                If chkContSheet.Checked And Not chkImport.Checked Then
                    chkByCA.Enabled = True
                Else
                    chkByCA.Enabled = False
                    If Not chkImport.Checked Then
                        chkByCA.Checked = False
                    End If
                End If
            End If
        Else
            ' BAC and SP never use actual data.
            chkUseActual.Enabled = False
            chkUseActual.Checked = False
            If chkContSheet.Checked And Not chkImport.Checked Then
                chkByCA.Enabled = True
            Else
                chkByCA.Enabled = False
                If Not chkImport.Checked Then
                    chkByCA.Checked = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Import on locks every choice that the previous sheet will supply and unlocks the
    ''' previous-book and sheet lists. The previous-amount boxes are blanked when importing and
    ''' reset to "0" when typing by hand.
    ''' </summary>
    Private Sub chkImport_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkImport.CheckedChanged
        txtRetentionPrev.Enabled = Not chkImport.Checked
        txtCumTotalEarnedPrev.Enabled = Not chkImport.Checked
        txtCarry.Enabled = Not chkImport.Checked
        If chkImport.Checked Then
            txtRetentionPrev.Text = ""
            txtCumTotalEarnedPrev.Text = ""
            txtCarry.Text = ""
        Else
            txtRetentionPrev.Text = "0"
            txtCumTotalEarnedPrev.Text = "0"
            txtCarry.Text = "0"
        End If
        cboStartPeriod.Enabled = Not chkImport.Checked
        optBAC.Enabled = Not chkImport.Checked
        optEac.Enabled = Not chkImport.Checked
        optSP.Enabled = Not chkImport.Checked

        chkContSheet.Enabled = Not chkImport.Checked
        cboCA.Enabled = Not chkImport.Checked
        cboReportingField.Enabled = Not chkImport.Checked
        optcertOfClaim.Enabled = Not chkImport.Checked
        optCertOfPayment.Enabled = Not chkImport.Checked
        cboPrevBook.Enabled = chkImport.Checked
        cboPrevSheet.Enabled = chkImport.Checked
        adjustCheckboxEnabled()

        ' Also called from the sheet import, so the destination is re-pointed at the previous book
        ' on every import.
        Call adjustDestbook(cboPrevBook.SelectedItem.ToString)
        ' Guarded by adjusting so that the call from cboPrevSheet_SelectedIndexChanged does not
        ' recurse.
        If chkImport.Checked And Not adjusting Then
            Call cboPrevSheet_SelectedIndexChanged(cboPrevSheet, New System.EventArgs())
        End If

    End Sub
    ''' <summary>
    ''' The button being unchecked also raises CheckedChanged; only the newly checked one re-applies
    ''' the checkbox rules.
    ''' </summary>
    Private Sub optBAC_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBAC.CheckedChanged
        If optBAC.Checked Then
            adjustCheckboxEnabled()
        End If
    End Sub

    Private Sub optSP_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSP.CheckedChanged
        If optSP.Checked Then
            adjustCheckboxEnabled()
        End If
    End Sub
    Private Sub optEac_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEac.CheckedChanged
        If optEac.Checked Then
            adjustCheckboxEnabled()
        End If
    End Sub


    ''' <summary>
    ''' Only sets the result; the caller is expected to close the dialog.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Cancel = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' SetFeildCombo and GetReportingField are inverse mappings between CAfieldType and
    ''' cboReportingField indexes 0 to 6, so the order of that list must match both. Values not
    ''' listed leave the selection unchanged, and an index such as -1 maps to None.
    ''' </summary>
    Private Sub SetFeildCombo(ByVal value As CAfieldType)
        Select Case value
            Case CAfieldType.CA
                cboReportingField.SelectedIndex = 0
            Case CAfieldType.OBS
                cboReportingField.SelectedIndex = 1
            Case CAfieldType.Resource
                cboReportingField.SelectedIndex = 2
            Case CAfieldType.Stage
                cboReportingField.SelectedIndex = 3
            Case CAfieldType.Area
                cboReportingField.SelectedIndex = 4
            Case CAfieldType.User1
                cboReportingField.SelectedIndex = 5
            Case CAfieldType.User2
                cboReportingField.SelectedIndex = 6
        End Select
    End Sub

    Private Function GetReportingField() As CAfieldType
        Select Case (cboReportingField.SelectedIndex)
            Case 0
                Return CAfieldType.CA
            Case 1
                Return CAfieldType.OBS
            Case 2
                Return CAfieldType.Resource
            Case 3
                Return CAfieldType.Stage
            Case 4
                Return CAfieldType.Area
            Case 5
                Return CAfieldType.User1
            Case 6
                Return CAfieldType.User2
            Case Else
                Return CAfieldType.None
        End Select
    End Function

    ''' <summary>
    ''' Each failed check shows a message and returns without setting DialogResult, so the dialog
    ''' stays open for correction.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click


        If Not IsNumeric(txtOtherAdjustment.Text) Then
            MsgBox("Other adjsutment is not a valid value")
            Exit Sub
        End If
        If Not IsNumeric(txtRetentionPercent.Text) Then
            MsgBox("Retention Percent is not a valid value")
            Exit Sub
        End If
        ' When importing, the previous-amount boxes are blank and disabled, so they are not
        ' checked here; they are reset to "0" further down so that the caller reads numbers.
        If Not chkImport.Checked Then
            If Not IsNumeric(txtCarry.Text) Then
                MsgBox("Deductions carried over is not a valid value")
                Exit Sub
            End If
            If Not IsNumeric(txtRetentionPrev.Text) Then
                MsgBox("Previous Retention is not a valid value")
                Exit Sub
            End If
            If Not IsNumeric(txtCumTotalEarnedPrev.Text) Then
                MsgBox("Previous Cumulative Total Earned is not a valid value")
                Exit Sub
            End If

        End If

        byCA = False
        options.Actuals = False
        If chkByCA.Checked Then
            byCA = True
        End If
        If chkIncldueDate.Checked Then
            certificationdate = txtCertificateDate.Value
        End If
        ' EAC with actual data always forces by-CA output, whatever chkByCA shows.
        If optEac.Checked AndAlso chkUseActual.Checked Then
            byCA = True
            options.Actuals = True
        End If
        options.ReportingField = GetReportingField()
        options.Filter.PrimaryFilterField = GetReportingField()
        options.Filter.PrimaryFilterType = CAFilter.Equal
        ' Index 0 is the "All ..." entry, so an empty filter text applies no CA restriction.
        If cboCA.SelectedIndex = 0 Then
            options.Filter.PrimaryFilterText = ""
        Else
            options.Filter.PrimaryFilterText = CType(cboCA.SelectedItem, CAtwoItemList).Value.ToString
        End If

        options.ReportingField = GetReportingField()

        If optBAC.Checked Then
            datatype = 0
        ElseIf optEac.Checked Then
            datatype = 3
        Else
            datatype = 5
        End If

        options.calculationtype = Period
        options.PercentComplete = PercentComplete.Checked
        If chkImport.Checked Then
            txtRetentionPrev.Text = "0"
            txtCumTotalEarnedPrev.Text = "0"
            txtCarry.Text = "0"
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Fills the project, destination and previous-book lists. Setting CboFiles.SelectedIndex
    ''' triggers the first data load, which may itself cancel the dialog.
    ''' </summary>
    Private Sub frmCertificate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim found As Boolean
        Dim i As Integer, s As String
        Dim book As evefile = New evefile
        adjusting = False

        ' getEVEBooks returns names separated by colons. For example, "A.xlsx:B.xlsx" adds
        ' "A.xlsx" in the loop and then "B.xlsx" after it; a trailing colon leaves an empty
        ' remainder, which is not added.
        s = book.getEVEBooks()
        i = InStr(1, s, ":")
        Do While i > 0
            Me.CboFiles.Items.Add(Microsoft.VisualBasic.Left(s, i - 1))
            s = Microsoft.VisualBasic.Right(s, Len(s) - i)
            i = InStr(1, s, ":")
        Loop
        If Len(s) > 0 Then
            Me.CboFiles.Items.Add(s)
        End If


        If CboFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            Cancel = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

            Exit Sub
        End If

        ' Preselects the active workbook. Selecting it runs the reload handler, which can cancel
        ' the dialog or remove the entry, so the result is checked right away.
        i = 0
        Do While i < CboFiles.Items.Count
            If ExcelApp.ActiveWorkbook.Name = CboFiles.Items(i).ToString Then
                CboFiles.SelectedIndex = i
                If Me.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End If
            i += 1
        Loop

        If CboFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
        ' With no active match, the first book is selected, which also triggers a load.
        If CboFiles.SelectedIndex = -1 Then CboFiles.SelectedIndex = 0
        ' Index 0 is the new-workbook choice that maps to an empty destBookName.
        cboDestFile.Items.Add("[New workbook]")
        ' Every open book is offered as a destination, but a book is added to cboPrevBook once
        ' only, and only if one of its sheets has a certificate title in A2.
        For Each s2book As Workbook In ExcelApp.Workbooks
            cboDestFile.Items.Add(s2book.Name)
            found = False
            For Each ns As Worksheet In s2book.Worksheets
                If Not found Then
                    If Not ns.Cells(2, 1).value Is Nothing Then
                        If CType(ns.Cells(2, 1).value, String) = "Certificate of Claim" Or CType(ns.Cells(2, 1).value, String) = "Certificate of Payment" Then
                            cboPrevBook.Items.Add(s2book.Name)
                            found = True
                        End If
                    End If
                End If
            Next
        Next
        cboDestFile.SelectedIndex = 0
        ' With no earlier certificate open, import is switched off and locked; otherwise,
        ' selecting the first book fills the sheet list through its handler.
        If cboPrevBook.Items.Count = 0 Then
            chkImport.Checked = False
            chkImport.Enabled = False
        Else
            cboPrevBook.SelectedIndex = 0
        End If

    End Sub

    Private Sub cboDestFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDestFile.SelectedIndexChanged
        If cboDestFile.SelectedIndex = 0 Then
            destBookName = ""
        Else
            destBookName = cboDestFile.SelectedItem
        End If
    End Sub

    Private Sub cboStartPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStartPeriod.SelectedIndexChanged
        If cboStartPeriod.Items.Count = 0 Or cboEndPeriod.Items.Count = 0 Then
            Exit Sub
        End If
        ' Compares the displayed texts as dates and pulls the end period forward so it is never
        ' before the start period.
        If CDate(cboEndPeriod.Text) < CDate(cboStartPeriod.Text) Then
            cboEndPeriod.SelectedIndex = cboStartPeriod.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Central reload. The sender decides how much is refreshed: the file's stored report period is
    ''' re-read only when the sender is CboFiles, and the CA list is rebuilt only for CboFiles or
    ''' cboReportingField. Called with cboCA, Nothing or the field combo from the other handlers.
    ''' </summary>
    Private Sub CboFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboFiles.SelectedIndexChanged
        Dim value As String
        Dim EndColl As Microsoft.VisualBasic.Collection, StartColl As Microsoft.VisualBasic.Collection
        Dim i As Integer
        ' Static, so it is shared across calls. It blocks the nested calls raised when this method
        ' sets SelectedIndex values, for example populateCAs setting cboCA, which would otherwise
        ' call back in. It has to be cleared on every exit path.
        Static RecurseCheck As Boolean = False

        Dim CAFilter As New Filters
        Dim mycalc As New Calculation
        Dim limitedOptions As CalculationOptions
        Dim errorMessages As ErrorList

        If RecurseCheck Then Exit Sub
        RecurseCheck = True

        ' Makes sure GetReportingField returns a real field before the first load.
        If cboReportingField.SelectedIndex = -1 Then
            cboReportingField.SelectedIndex = 0
        End If

        limitedOptions = options.Clone
        limitedOptions.silenceRollups = True
        If sender Is CboFiles Then
            Period.writeSettignsString(Me.GetFile.getReportPeriod)
        End If
        limitedOptions.calculationtype = Period

        PeriodReport.Text = "Certificate Period ends on " & limitedOptions.calculationtype.printCalculationType

        limitedOptions.ReportingField = GetReportingField()
        If cboCA.SelectedIndex <= 0 Then
            value = ""
        Else
            value = CType(cboCA.SelectedItem, CAtwoItemList).Value.ToString
        End If
        CAFilter.PrimaryFilterField = GetReportingField()
        CAFilter.PrimaryFilterText = value
        limitedOptions.Filter = CAFilter

        ' Loads the selected project with the current field and CA filter; errors in the project
        ' stop the refresh here.
        errorMessages = mycalc.LoadData(Me.GetFile(), limitedOptions, Nothing, False)
        If errorMessages.HasErrors Then
            ' If this is the only project, the dialog is cancelled. Otherwise the bad entry is
            ' removed and a neighbour is selected, which re-enters this handler (RecurseCheck is
            ' already cleared) to load it. For example, removing index 2 of 3 leaves a top index
            ' of 1, so index 1 is selected.
            If Me.CboFiles.Items.Count = 1 Then
                preForm()
                MsgBox("The project in """ + Me.CboFiles.SelectedItem.ToString + """ has errors. Run ""Validate Project Data"" to identify the problem." + vbCrLf + "There are no valid project files open")
                postForm()

                Me.Cancel = True
                RecurseCheck = False
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Else
                RecurseCheck = False
                preForm()
                MsgBox("The project in """ + Me.CboFiles.SelectedItem.ToString + """ has errors. Run ""Validate Project Data"" to identify the problem." + vbCrLf + "Removing this project form the list of active projects")
                postForm()
                i = CboFiles.SelectedIndex
                CboFiles.Items.RemoveAt(i)
                If CboFiles.Items.Count - 1 < i Then
                    CboFiles.SelectedIndex = CboFiles.Items.Count - 1
                Else
                    CboFiles.SelectedIndex = i
                End If
            End If
            Exit Sub
        End If

        cboEndPeriod.Items.Clear()
        cboStartPeriod.Items.Clear()
        If sender Is CboFiles Or sender Is cboReportingField Then
            populateCAs(mycalc)
        End If
        StartColl = New Microsoft.VisualBasic.Collection
        EndColl = New Microsoft.VisualBasic.Collection
        StartColl.Add(cboStartPeriod)
        EndColl.Add(cboEndPeriod)
        fillDates2(StartColl, EndColl, mycalc)
        ' Resets both period selections to the first period, so callers that preset a start period
        ' must do so after this reload.
        cboEndPeriod.SelectedIndex = 0
        cboStartPeriod.SelectedIndex = 0
        ProjectHasActuals = mycalc.HaveActuals
        adjustCheckboxEnabled()

        RecurseCheck = False
    End Sub


    ''' <summary>
    ''' Stores the CA collection and refills cboCA with an "All &lt;field&gt;" entry first, followed
    ''' by the codes from fillCACodes. Selecting index 0 raises cboCA's handler, which RecurseCheck
    ''' blocks when called from the reload.
    ''' </summary>
    Sub populateCAs(ByVal mycalc As Calculation)
        Dim ddd As Microsoft.VisualBasic.Collection
        Dim Desc As String


        CAColl = mycalc.GetCACollection
        ddd = New Microsoft.VisualBasic.Collection
        ddd.Add(cboCA)
        Desc = "All " + GetGroupingfieldName(GetReportingField())
        Call fillCACodes(ddd, mycalc, Desc, False)
        cboCA.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds lastperiod + 1 entries, numbered 0 to lastperiod. The start lists get the first day
    ''' of each period and the end lists get the last day, with equal indexes, so the index
    ''' comparisons elsewhere line up.
    ''' </summary>
    Sub fillDates2(ByRef ComboStartColl As Microsoft.VisualBasic.Collection, ByRef comboEndColl As Microsoft.VisualBasic.Collection, ByRef myCalc As Calculation)
        Dim periods() As PeriodDate
        Dim periodsE() As Object
        Dim indctr As Integer
        Dim d1 As Date
        Dim d1Temp As Date
        Dim sCombo As System.Windows.Forms.ComboBox
        Dim d2 As Date

        Dim num As Integer
        num = myCalc.lastperiod
        ReDim periods(num)
        ReDim periodsE(num)
        For indctr = 0 To num
            d1 = myCalc.CalculationType.getLastDateForPeriod(myCalc.firstdate, indctr)
            d1Temp = myCalc.CalculationType.getFirstPeriodDay(d1)
            d2 = myCalc.CalculationType.getLastPeriodDay(d1)
            periods(indctr) = New PeriodDate(d1Temp, indctr)
            periodsE(indctr) = New PeriodDate(d2, indctr)
        Next
        For Each sCombo In ComboStartColl
            sCombo.Items.Clear()
            sCombo.Items.AddRange(periods)
        Next
        For Each sCombo In comboEndColl
            sCombo.Items.Clear()
            sCombo.Items.AddRange(periodsE)
        Next
    End Sub

    ''' <summary>
    ''' Lists the sheets of the chosen book whose A2 holds a certificate title; a book is only
    ''' listed if it has one. Selecting index 0 then runs the sheet import.
    ''' </summary>
    Private Sub cboPrevBook_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrevBook.SelectedIndexChanged
        adjusting = True
        cboPrevSheet.Items.Clear()
        For Each sheet2 As Worksheet In ExcelApp.Workbooks.Item(cboPrevBook.SelectedItem).Worksheets
            If Not sheet2.Cells(2, 1).value Is Nothing Then
                If CType(sheet2.Cells(2, 1).value, String) = "Certificate of Claim" Or CType(sheet2.Cells(2, 1).value, String) = "Certificate of Payment" Then
                    cboPrevSheet.Items.Add(sheet2.Name)
                End If
            End If
        Next
        adjusting = False
        cboPrevSheet.SelectedIndex = 0
        Call adjustDestbook(cboPrevBook.SelectedItem.ToString)
    End Sub

    Private Sub chkUseActual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseActual.CheckedChanged
        adjustCheckboxEnabled()
    End Sub

    Private Sub chkContSheet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContSheet.CheckedChanged
        adjustCheckboxEnabled()
    End Sub

    ''' <summary>
    ''' A CA change reloads the dates and the actuals flag for the new filter, without re-reading
    ''' the file's period or rebuilding the CA list.
    ''' </summary>
    Private Sub cboCA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCA.SelectedIndexChanged
        CboFiles_SelectedIndexChanged(cboCA, Nothing)
    End Sub

    ''' <summary>
    ''' The date picker is read at OK only when this box is ticked.
    ''' </summary>
    Private Sub chkIncldueDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncldueDate.CheckedChanged
        txtCertificateDate.Enabled = chkIncldueDate.Checked
    End Sub

    Private Sub chkIncludeOfficer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeOfficer.CheckedChanged
        txtCertificationOfficer.Enabled = chkIncludeOfficer.Checked
    End Sub

    Private Sub chkIncludeAuthority_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeAuthority.CheckedChanged
        txtCertificationAuthority.Enabled = chkIncludeAuthority.Checked
    End Sub

    ''' <summary>
    ''' Passes its own sender on, so the reload rebuilds cboCA for the new field.
    ''' </summary>
    Private Sub cboReportingField_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboReportingField.SelectedIndexChanged
        CboFiles_SelectedIndexChanged(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Lets PeriodSelector edit Period; on cancel nothing changes. Otherwise the reload runs with a
    ''' Nothing sender so that the new settings are not replaced by the file's stored report period.
    ''' </summary>
    Private Sub ChangePeriod_Click(sender As System.Object, e As System.EventArgs) Handles ChangePeriod.Click
        Dim dialogBox As New PeriodSelector
        dialogBox.Calc = Period
        If dialogBox.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            dialogBox.Dispose()
            Exit Sub
        End If
        Me.Period = dialogBox.Calc
        dialogBox.Dispose()
        CboFiles_SelectedIndexChanged(Nothing, e)
    End Sub
End Class
