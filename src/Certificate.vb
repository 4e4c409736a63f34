' Produces Excel certificate worksheets from a Calculation: a header block, an eighteen-line money
' block, a continuation table of per-task or per-grouping values for this and the previous
' certificate, and a summary sheet that gains a new column on each call. Callers run init,
' setupHeadings and setupCertBooks first, because later methods read calc, certificatesFrm and
' destbook/destsheet. LoadPreviousCert, if used, must come after init, since init clears
' HaveRealPrevData. CalculateCertificate sets datatype, the periods and the money fields;
' createcertificate, CreateSummarySheet and continuationsheet then print them, and
' continuationsheet throws unless datatype is one of the three handled values. PreviousTasks is
' filled from an older certificate's hidden GUID column and emptied as current rows match it; the
' entries left over become extra rows, and finaliseCertificate hides that GUID column last.
Imports Microsoft.Office.Interop

''' <summary>
''' Keeps state across a sequence of calls that build one certificate, so one instance should follow
''' a single init, calculate and print cycle before its fields are reused.
''' </summary>
Friend Class Certificate
    ''' <summary>
    ''' Row offsets of each money line, counted from the start row passed to printCertContents.
    ''' Offsets 5, 10, 14 and 19 are not used, so each group is followed by a blank row.
    ''' LoadPreviousCert reads back by these same positions (+1, +2, +3, +4, +18), so moving a line
    ''' changes what a later certificate loads.
    ''' </summary>
    Const CertTotalValueOffs As Integer = 0
    Const CertCumTotalEarnedOffs As Integer = 1
    Const CertRetainancePercentOffs As Integer = 2
    Const CertRetainanceOffs As Integer = 3
    Const CertTotalEarnedLessRetainanceOffs As Integer = 4
    Const CertCumTotalEarnedPrevOffs As Integer = 6
    Const CertRetainancePercentPrevOffs As Integer = 7
    Const CertRetainancePrevOffs As Integer = 8
    Const CertTotalEarnedLessRetainancePrevOffs As Integer = 9
    Const CertPaymentDueUnadjustedOffs As Integer = 11
    Const CertBalaceToFinishUnadjustedOffs As Integer = 12
    Const CertCertifiedUnadjustedOffs As Integer = 13
    Const CertAdjustmentsOffs As Integer = 15
    Const CertCarriedInOffs As Integer = 16
    Const CertTotalAdjustmentsOffs As Integer = 17
    Const CertAdjustmentsToBeCarriedOverOffs As Integer = 18
    Const CertPaymentDueOffs As Integer = 20
    Const CertCertifiedOffs As Integer = 21
    Const CertEndOffs As Integer = 21
    Const CertDescriptionCol As Integer = 1
    Const CertDataCol As Integer = 2
    ''' <summary>
    ''' Labels written in column A beside each money value. LoadPreviousCert finds the money block
    ''' by an exact match on CertTotalValueStr, so changing that text stops older certificates from
    ''' being read as previous data.
    ''' </summary>
    Const CertTotalValueStr As String = "1. CONTRACT SUM AS AT END OF THIS REPORTING PERIOD"
    Const CertCumTotalEarnedStr As String = "2. CUMULATIVE TOTAL EARNED VALUE AT END OF THIS REPORT PERIOD"
    Const CertRetainancePercentStr As String = "3. RETAINENCE AS % APPLIED TO EARNED VALUE AT END OF THIS REPORT PERIOD"
    Const CertRetainanceStr As String = "4. RETAINANCE FOR EARNED VALUE AT END OF THIS REPORT PERIOD"
    Const CertTotalEarnedLessRetainanceStr As String = "5. TOTAL EARNED VALUE LESS RETAINANCE AT END OF THIS PERIOD"
    Const CertCumTotalEarnedPrevStr As String = "6. CUMULATIVE TOTAL EARNED VALUE AT END OF LAST REPORT PERIOD"
    Const CertRetainancePercentPrevStr As String = "7. RETAINENCE AS % APPLIED TO EARNED VALUE AT END OF LAST REPORT PERIOD"
    Const CertRetainancePrevStr As String = "8. RETAINANCE FOR EARNED VALUE AT END OF LAST REPORT PERIOD"
    Const CertTotalEarnedLessRetainancePrevStr As String = "9. TOTAL EARNED VALUE LESS RETAINANCE AT END OF LAST PERIOD"
    Const CertPaymentDueUnadjustedStr As String = "10. CURRENT PAYMENT DUE WITHOUT ADJUSTMENTS"
    Const CertBalaceToFinishUnadjustedStr As String = "11. BALANCE TO FINISH PLUS RETAINANCE WITHOUT ADJUSTMENTS"
    Const CertCertifiedUnadjustedStr As String = "12. AMOUNT CERTIFIED  WITHOUT ADJUSTMENTS"
    Const CertAdjustmentsStr As String = "13. ADJUSTMENTS THIS PERIOD"
    Const CertCarriedInStr As String = "14. ADJUSTMENTS CARRIED FORWARD FROM  LAST PERIOD"
    Const CertTotalAdjustmentsStr As String = "15. TOTAL ADJUSTMENTS  THIS PERIOD"
    Const CertAdjustmentsToBeCarriedOverStr As String = "16. TOTAL ADJUSTMENTS CARRIED FORWARD TO NEXT PERIOD"
    Const CertPaymentDueStr As String = "17. CURRENT PAYMENT DUE"
    Const CertCertifiedStr As String = "18. AMOUNT CERTIFIED"
    ''' <summary>
    ''' Header prefixes and type codes. The BAC, EAC and SP codes are also written into the audit
    ''' sheet's Type and into row 14 of the summary sheet.
    ''' </summary>
    Public Const certificateType As String = "Certificate Type : "
    Public Const certificateBAC As String = "BAC"
    Public Const certificateEAC As String = "EAC"
    Public Const certificateEACActual As String = "EAC using Actual Data"
    Public Const certificateSP As String = "SP"
    Public Const certificateCAPrefix As String = "Certificate "
    Public Const certificateCASuffix As String = " : "
    Public Const certificateCAdesc As String = "CA Description : "
    Public Const certificateReportPerStart As String = "Report Period Start : "
    Public Const certificateReportPerFinish As String = "Report Period Finish : "
    Public Const certificateClaimTitle As String = "Certificate of Claim"
    Public Const certificatePaymentTitle As String = "Certificate of Payment"

    ''' <summary>
    ''' Continuation table column numbers, 4 to 18. Columns 10 to 13 hold this certificate, 14 to 17
    ''' the previous one in the same order, and 18 holds the row key that finaliseCertificate hides
    ''' and LoadPreviousCert reads back.
    ''' </summary>
    Public Const EVEContProjectCol As Integer = 4
    Public Const EVEContTaskCol As Integer = 5
    Const EVEContUIDCol As Integer = 6
    Const EVEContWBSCol As Integer = 7
    Const EVEContCACol As Integer = 8
    Const EVEContOBSCol As Integer = 9
    Const EVEContDoneCol As Integer = 10
    Const EVEContToCompleteCol As Integer = 11
    Const EVEContTotalCol As Integer = 12
    Const EVEContPercentcompleCol As Integer = 13
    Const EVEContDonePrevCol As Integer = 14
    Const EVEContToCompletePrevCol As Integer = 15
    Const EVEContTotalPrevCol As Integer = 16
    Const EVEContPercentcomplePrevCol As Integer = 17
    ''' <summary>
    ''' Column 18 is also the cell CertificateHeadings writes the calculation settings string to in
    ''' row 1, so it sits above the GUID table on the same hidden column.
    ''' </summary>
    Const EVEContHiddenGuid As Integer = 18
    ''' <summary>
    ''' Heading block start row; CertificateHeadings begins writing here whichever sheet or column
    ''' it is given.
    ''' </summary>
    Const EVEContStartRow As Integer = 1
    ''' <summary>
    ''' Header text of the key column; LoadPreviousCert compares it case-insensitively to find where
    ''' the task rows of an older certificate begin.
    ''' </summary>
    Const EVEContGUIDTitle As String = "GUID"

    Public Const EVEContByWBStitle As String = "Continuation Sheet"
    Public Const EVEContByCAtitle As String = "Continuation Sheet - By CA"
    Private evefl As EVEFile
    Private certificatesFrm As frmCertificate
    Private calc As Calculation
    Private destbook As Excel.Workbook
    Private destsheet As Excel.Worksheet
    Private PeriodStart As Integer
    Private periodend As Integer
    ''' <summary>
    ''' Set by CalculateCertificate and read by continuationsheet and doContinuattionsheetTask to
    ''' choose between the BAC, EAC and SP figures; any other value makes continuationsheet throw.
    ''' </summary>
    Private datatype As offsetConstantEnum
    ''' <summary>
    ''' True only after LoadPreviousCert found a money block. When False, CalculateCertificate takes
    ''' previous figures from its arguments and the continuation rows recompute previous columns at
    ''' PeriodStart - 1.
    ''' </summary>
    Private HaveRealPrevData As Boolean
    ''' <summary>
    ''' Money fields filled by CalculateCertificate (the Prev ones possibly by LoadPreviousCert) and
    ''' printed unchanged by printCertContents on both the certificate and the summary sheet.
    ''' </summary>
    Private TotalValue As Double
    Private CumTotalEarned As Double
    Private RetainancePercent As Double
    Private Retainance As Double
    Private TotalEarnedLessRetainance As Double
    Private CumTotalEarnedPrev As Double
    Private RetainancePercentPrev As Double
    Private RetainancePrev As Double
    Private TotalEarnedLessRetainancePrev As Double
    ''' <summary>
    ''' Derived as this period's net earned minus the previous net earned, before any adjustments.
    ''' </summary>
    Private PaymentDueUnadjusted As Double
    Private BalaceToFinishUnadjusted As Double
    Private Adjustments As Double
    Private CarriedIn As Double
    Private TotalAdjustments As Double
    Private AdjustmentsToBeCarriedOver As Double
    Private PaymentDue As Double
    ''' <summary>
    ''' Next free row of the continuation table; each written task row advances it by one.
    ''' </summary>
    Private continnuationRow As Integer
    ''' <summary>
    ''' Rows of the previous certificate keyed by lowercase GUID, or by CA text in CA mode. Entries
    ''' are removed as current tasks match, so what remains after the task pass are rows that no
    ''' longer appear. Stays Nothing if no previous money block was found.
    ''' </summary>
    Private PreviousTasks As Collection
    ''' <summary>
    ''' Row of the continuation group headings, used as the top edge of every continuation border.
    ''' </summary>
    Private continuationStartRow As Integer
    ''' <summary>
    ''' Totals row of the previous certificate, recognised by the key "~*~"; when Nothing, the
    ''' previous totals are recomputed instead.
    ''' </summary>
    Private continnuationTotal As ContinuationInfo
    ''' <summary>
    ''' Only changes the certificate type wording for EAC certificates ("EAC using Actual Data").
    ''' </summary>
    Private useActuals As Boolean
    ''' <summary>
    ''' Selects the grouping-per-row continuation table keyed by CA text instead of the task tree
    ''' keyed by GUID.
    ''' </summary>
    Private byCA As Boolean
    ''' <summary>
    ''' Collects header and money figures during heading and calculation, then gets written out by
    ''' createcertificate.
    ''' </summary>
    Private AuditSheet As New CertificateAuditSheet()

    ''' <summary>
    ''' Needs setupCertBooks to have run, since destsheet is only assigned there.
    ''' </summary>
    Public Sub activateCertificate()
        destsheet.Activate()
    End Sub
    ''' <summary>
    ''' The form stored here supplies every user choice read later (options, filter text,
    ''' certificate number, periods, type buttons), so this must run before any heading is written.
    ''' </summary>
    Public Sub setupHeadings(ByRef myEVEfl As EVEFile, ByRef MycertificatesFrm As frmCertificate)
        evefl = myEVEfl
        certificatesFrm = MycertificatesFrm
    End Sub
    ''' <summary>
    ''' Writes the heading block down column startcol from row 1 and returns the first row after it
    ''' plus one blank row, fills several AuditSheet fields as it goes. With no description,
    ''' authority, officer or date it writes rows 1 to 8 and returns 10; with all four present it
    ''' writes rows 1 to 12 and returns 14. A startcol above 1 marks the continuation table and
    ''' changes the title line.
    ''' </summary>
    Function CertificateHeadings(ByRef startcol As Integer, ByVal currentsheet As Excel.Worksheet) As Integer
        Dim myOBSCollection As OBSCollection
        Dim myOBSInfo As OBSInfo
        Dim suffix As String
        Dim termsOffset As Integer
        Dim row As Integer
        Dim columnData As Boolean

        ' Starts at row 1 on every call, so a second heading on the same sheet overwrites the
        ' first in that column.
        row = EVEContStartRow
        ' Only startcol decides the title: continuationsheet passes 4, createcertificate and
        ' CreateSummarySheet pass 1.
        If startcol > 1 Then columnData = True
        ' With no primary filter the heading describes the whole project; otherwise it looks up
        ' the grouping item named by the filter text, which must exist for the description read
        ' below.
        myOBSCollection = calc.GetCACollection
        If certificatesFrm.options.Filter.PrimaryFilterText = "" Then
            myOBSInfo = myOBSCollection.getByProjectDetails
        Else
            myOBSInfo = myOBSCollection.getCADetails(certificatesFrm.options.Filter.PrimaryFilterText)
        End If
        suffix = ""
        ' Records the calculation settings string in row 1 of column 18 on whichever sheet is
        ' headed.
        currentsheet.Cells(1, 18).value = calc.Options.calculationtype.readSettingsString

        currentsheet.Cells(row, startcol).value = "Project : " & calc.projectname
        row = row + 1
        ' Continuation title depends on the CA mode; the certificate title depends on the claim or
        ' payment option.
        If columnData Then
            If byCA = False Then
                currentsheet.Cells(row, startcol).value = EVEContByWBStitle
            Else
                currentsheet.Cells(row, startcol).value = EVEContByCAtitle
            End If
        Else
            If certificatesFrm.optcertOfClaim.Checked Then
                currentsheet.Cells(row, startcol).value = certificateClaimTitle
            Else
                currentsheet.Cells(row, startcol).value = certificatePaymentTitle
            End If
        End If
        row = row + 1
        ' Certificate number is copied as typed, with no check for blank or duplicate numbers.
        currentsheet.Cells(row, startcol).value = "Certificate Number : " + certificatesFrm.txtCertNumber.Text
        AuditSheet.CertificateNumber = certificatesFrm.txtCertNumber.Text
        row = row + 1

        ' Payment terms in days; stays 0 unless the selected item is a CAInfo, so project-level
        ' certificates fall due on the report date.
        termsOffset = 0
        ' Only a CAInfo carries a contract type, per-type terms and a contractor; other OBSInfo
        ' items leave suffix empty and SupplierContractor unset.
        If TypeOf myOBSInfo Is CAInfo Then
            Dim ca As CAInfo

            ca = myOBSInfo
            Select Case ca.CAtype
                Case CAtypeField.Contract
                    suffix = " - Contract"
                Case CAtypeField.PO
                    suffix = " - Purchase Order"
                Case Else
                    suffix = ""
            End Select
            ' Terms follow the same BAC/EAC/SP choice as the certificate type, so a CA with 30 EAC
            ' terms gives a cheque date 30 days after the period finish on an EAC certificate.
            If certificatesFrm.optBAC.Checked Then
                termsOffset = ca.bacterms
            ElseIf certificatesFrm.optEac.Checked Then
                termsOffset = ca.eacterms
            ElseIf certificatesFrm.optSP.Checked Then
                termsOffset = ca.spterms
            End If
            AuditSheet.SupplierContractor = ca.Contractor
        End If
        ' If none of the three type buttons is checked, no type line is written and
        ' AuditSheet.Type is left as it was.
        If certificatesFrm.optBAC.Checked Then
            currentsheet.Cells(row, startcol).value = "Certificate Type : BAC" + suffix
            AuditSheet.Type = certificateBAC + suffix
        ElseIf certificatesFrm.optEac.Checked Then
            ' useActuals only alters the wording here; the EAC figures themselves come from
            ' CalculateCertificate.
            If useActuals Then
                currentsheet.Cells(row, startcol).value = "Certificate Type : EAC using Actual Data" + suffix
                AuditSheet.Type = certificateEACActual + suffix
            Else
                currentsheet.Cells(row, startcol).value = "Certificate Type : EAC" + suffix
                AuditSheet.Type = certificateEAC + suffix
            End If

        ElseIf certificatesFrm.optSP.Checked Then
            currentsheet.Cells(row, startcol).value = "Certificate Type : SP" + suffix
            AuditSheet.Type = certificateSP + suffix
        End If

        row = row + 1

        ' The grouping field name comes from the reporting field setting, and "All" stands in for
        ' an empty filter, matching the CA value stored in the audit sheet and summary row 15.
        currentsheet.Cells(row, startcol).value = certificateCAPrefix & Constants_Renamed.GetGroupingfieldName(calc.Options.ReportingField) & certificateCASuffix & IIf(certificatesFrm.options.Filter.PrimaryFilterText = "", "All", certificatesFrm.options.Filter.PrimaryFilterText)
        AuditSheet.field = calc.Options.ReportingField
        AuditSheet.CA = IIf(certificatesFrm.options.Filter.PrimaryFilterText = "", "All", certificatesFrm.options.Filter.PrimaryFilterText)
        AuditSheet.description = myOBSInfo.description
        row = row + 1
        ' The description line is skipped when blank after trimming, which shifts every later
        ' heading row up by one.
        If Trim(myOBSInfo.description) <> "" Then
            currentsheet.Cells(row, startcol).value = certificateCAdesc & Trim(myOBSInfo.description)
            row = row + 1
        End If

        ' The period texts come straight from the combo boxes, so an empty selection fails here.
        currentsheet.Cells(row, startcol).value = certificateReportPerStart & certificatesFrm.cboStartPeriod.SelectedItem.ToString
        row = row + 1
        currentsheet.Cells(row, startcol).value = certificateReportPerFinish & certificatesFrm.cboEndPeriod.SelectedItem.ToString
        ' The finish period text is parsed with CDate, so the combo entries must be date strings
        ' in a format the current culture accepts.
        AuditSheet.ReportDate = CDate(certificatesFrm.cboEndPeriod.SelectedItem.ToString)
        ' Without an explicit certification date the report finish date is used for both dates.
        If certificatesFrm.chkIncldueDate.Checked Then
            AuditSheet.CertificationDate = certificatesFrm.certificationdate
        Else
            AuditSheet.CertificationDate = AuditSheet.ReportDate
        End If
        ' Cheque due date is the report date plus termsOffset days, e.g. 14 days of terms move it
        ' two weeks past the finish.
        AuditSheet.ChequeDueDate = DateAdd(DateInterval.Day, termsOffset, AuditSheet.ReportDate)

        row = row + 1
        currentsheet.Cells(row, startcol).value = "Authority Undertaking The Work : "


        row = row + 1

        ' Each optional line advances row only when written, so the returned row varies between 10
        ' and 14.
        If certificatesFrm.chkIncludeAuthority.Checked Then
            currentsheet.Cells(row, startcol).value = "Certification Authority : " & certificatesFrm.txtCertificationAuthority.Text
            row = row + 1
        End If

        If certificatesFrm.chkIncludeOfficer.Checked Then
            currentsheet.Cells(row, startcol).value = "Certification Office : " & certificatesFrm.txtCertificationOfficer.Text()
            row = row + 1
        End If

        If certificatesFrm.chkIncldueDate.Checked Then
            currentsheet.Cells(row, startcol).value = "Certification Date : " & FormatDate(certificatesFrm.certificationdate)
            row = row + 1
        End If
        ' Bolds from row 1 through the blank row after the last heading line in this column.
        currentsheet.Range(currentsheet.Cells(1, startcol), currentsheet.Cells(row, startcol)).Font.Bold = True

        ' Leaves one more blank row, so the caller's first data row is two below the last heading
        ' line.
        row = row + 1
        CertificateHeadings = row
        AuditSheet.project = calc.projectname
    End Function
    ''' <summary>
    ''' Resets HaveRealPrevData but not PreviousTasks or the money fields; calling it after
    ''' LoadPreviousCert makes CalculateCertificate overwrite the loaded previous figures.
    ''' </summary>
    Public Sub init(ByRef myCalculation As Calculation, ByVal UseActualData As Boolean, ByVal UseCA As Boolean)
        calc = myCalculation
        ' Cleared here so a previous certificate must be loaded again after each init.
        HaveRealPrevData = False
        useActuals = UseActualData
        byCA = UseCA
    End Sub
    ''' <summary>
    ''' An empty name opens a new workbook; any other name must already be open in ExcelApp, or the
    ''' lookup fails. A "Certificate" sheet is then added through addWorksheet.
    ''' </summary>
    Public Sub setupCertBooks(ByRef WorkbookName As String)
        If WorkbookName = "" Then
            destbook = ExcelApp.Workbooks.Add

        Else
            destbook = ExcelApp.Workbooks(WorkbookName)
        End If

        ' destsheet receives the certificate block, the continuation table and later the hidden
        ' GUID column.
        destsheet = addWorksheet(destbook, "Certificate")

    End Sub

    ''' <summary>
    ''' Reads an older certificate so its "this period" figures become this certificate's previous
    ''' figures and its continuation rows fill PreviousTasks. If the first money label is not in
    ''' column A rows 1 to 99, nothing changes and the caller's typed previous values are used.
    ''' </summary>
    Public Sub LoadPreviousCert(ByRef MyPrevCert As Excel.Worksheet)
        Dim row As Integer
        Dim mycontObj As ContinuationInfo

        row = 1
        While row < 100
            If Not MyPrevCert.Cells(row, 1).Value Is Nothing AndAlso MyPrevCert.Cells(row, 1).Value.ToString = CertTotalValueStr Then Exit While
            row = row + 1
        End While
        ' Leaves HaveRealPrevData False and PreviousTasks untouched, so CalculateCertificate falls
        ' back to its arguments.
        If row >= 100 Then Exit Sub   'not found
        ' Set before any value is read, so a partly empty block still counts as real previous data
        ' with zeros for blank cells.
        HaveRealPrevData = True
        If MyPrevCert.Cells(row + 1, 2).Value Is Nothing Then
            CumTotalEarnedPrev = 0
        Else
            CumTotalEarnedPrev = MyPrevCert.Cells(row + 1, 2).Value
        End If
        If MyPrevCert.Cells(row + 3, 2).Value Is Nothing Then
            RetainancePrev = 0
        Else
            RetainancePrev = MyPrevCert.Cells(row + 3, 2).Value
        End If
        ' Read as stored on the sheet, a fraction such as 0.05, so it is not divided by 100 as the
        ' typed value is.
        If MyPrevCert.Cells(row + 2, 2).Value Is Nothing Then
            RetainancePercentPrev = 0
        Else
            RetainancePercentPrev = MyPrevCert.Cells(row + 2, 2).Value
        End If
        If MyPrevCert.Cells(row + 4, 2).Value Is Nothing Then
            TotalEarnedLessRetainancePrev = 0
        Else
            TotalEarnedLessRetainancePrev = MyPrevCert.Cells(row + 4, 2).Value
        End If

        If MyPrevCert.Cells(row + 18, 2).Value Is Nothing Then
            CarriedIn = 0
        Else
            CarriedIn = MyPrevCert.Cells(row + 18, 2).Value
        End If
        ' Replaced on each successful load, so rows from an earlier load are dropped.
        PreviousTasks = New Collection
        ' Searches rows 1 to 119 for the GUID header in column 18; if none is found the scan ends
        ' at 120 and reading starts at row 121.
        row = 1
        While row < 120
            If Not MyPrevCert.Cells(row, EVEContHiddenGuid).Value Is Nothing AndAlso LCase(Trim(MyPrevCert.Cells(row, 18).Value.ToString)) = LCase(EVEContGUIDTitle) Then Exit While
            row = row + 1
        End While
        ' Task rows start on the row directly under the GUID header.
        row = row + 1
        ' Reads until the key column is empty: column 18 in task mode, the CA column in CA mode.
        ' The totals row has no CA value, so in CA mode the loop ends before it and
        ' continnuationTotal stays unset.
        While (Not byCA And Not MyPrevCert.Cells(row, EVEContHiddenGuid).Value Is Nothing) Or (byCA And Not MyPrevCert.Cells(row, EVEContCACol).value Is Nothing)
            mycontObj = New ContinuationInfo
            ' Text cells are trimmed and passed through stripApostrophy; numeric cells are
            ' assigned as read.
            If Not MyPrevCert.Cells(row, EVEContWBSCol).Value Is Nothing Then mycontObj.WBS = Trim(stripApostrophy(MyPrevCert.Cells(row, EVEContWBSCol).Value.ToString))
            If Not MyPrevCert.Cells(row, EVEContOBSCol).Value Is Nothing Then mycontObj.OBS = Trim(stripApostrophy(MyPrevCert.Cells(row, EVEContOBSCol).Value.ToString))
            If Not MyPrevCert.Cells(row, EVEContUIDCol).Value Is Nothing Then mycontObj.UID = MyPrevCert.Cells(row, EVEContUIDCol).Value
            If Not MyPrevCert.Cells(row, EVEContCACol).Value Is Nothing Then mycontObj.CA = Trim(stripApostrophy(MyPrevCert.Cells(row, EVEContCACol).Value.ToString))

            If Not MyPrevCert.Cells(row, EVEContTaskCol).Value Is Nothing Then mycontObj.task_Renamed = MyPrevCert.Cells(row, EVEContTaskCol).Value.ToString
            If Not MyPrevCert.Cells(row, EVEContDoneCol).Value Is Nothing Then mycontObj.Completed = MyPrevCert.Cells(row, EVEContDoneCol).Value
            If Not MyPrevCert.Cells(row, EVEContToCompleteCol).Value Is Nothing Then mycontObj.toComplete = MyPrevCert.Cells(row, EVEContToCompleteCol).Value
            If Not MyPrevCert.Cells(row, EVEContTotalCol).Value Is Nothing Then mycontObj.total = MyPrevCert.Cells(row, EVEContTotalCol).Value
            If Not MyPrevCert.Cells(row, EVEContPercentcompleCol).Value Is Nothing Then mycontObj.percentComplete = MyPrevCert.Cells(row, EVEContPercentcompleCol).Value
            If Not MyPrevCert.Cells(row, EVEContProjectCol).Value Is Nothing Then mycontObj.project = Trim(MyPrevCert.Cells(row, EVEContProjectCol).Value.ToString)
            ' GUIDs are lowercased so the lookup in doContinuattionsheetTask, which also
            ' lowercases, finds them regardless of case.
            If Not MyPrevCert.Cells(row, EVEContHiddenGuid).Value Is Nothing Then mycontObj.GUID = LCase(Trim(stripApostrophy(MyPrevCert.Cells(row, EVEContHiddenGuid).Value.ToString)))
            ' "~*~" is the marker continuationsheet writes on its totals row, so that row goes to
            ' continnuationTotal instead of the task collection.
            If mycontObj.GUID = "~*~" Then
                continnuationTotal = mycontObj
            Else
                ' A repeated GUID or CA text makes Collection.Add throw, which ends the load part
                ' way.
                If byCA = False Then
                    PreviousTasks.Add(mycontObj, mycontObj.GUID, , )
                Else
                    PreviousTasks.Add(mycontObj, mycontObj.CA, , )
                End If
            End If
            row = row + 1
        End While
    End Sub
    ''' <summary>
    ''' Computes every money line for the period ending at thisPeriodEnd and stores datatype and the
    ''' periods for the continuation table. Percent arguments are whole numbers, e.g. 5 for 5
    ''' percent. Example: total 1,000,000, earned 300,000, 5 percent gives retainance 15,000 and net
    ''' 285,000; with previous net 190,000 the unadjusted payment is 95,000 and the balance to
    ''' finish 715,000.
    ''' </summary>
    Public Sub CalculateCertificate(ByRef ThisPeriodStart As Integer, ByRef thisPeriodEnd As Integer, ByRef mydatatype As offsetConstantEnum, ByRef myRetainancePercent As Double, ByRef myOtherAdjustments As Double, ByRef myCumTotalEarnedPrev As Double, ByRef myRetainancePercentPrev As Double, ByRef myCarryIn As Double)

        datatype = mydatatype
        PeriodStart = ThisPeriodStart
        periodend = thisPeriodEnd
        ' Without a loaded certificate the previous figures come from the arguments: 200,000
        ' earned at 5 gives RetainancePrev 10,000 and net 190,000.
        If HaveRealPrevData = False Then
            RetainancePercentPrev = myRetainancePercentPrev / 100
            CumTotalEarnedPrev = myCumTotalEarnedPrev
            RetainancePrev = CumTotalEarnedPrev * RetainancePercentPrev
            TotalEarnedLessRetainancePrev = CumTotalEarnedPrev - RetainancePrev
            CarriedIn = myCarryIn
        End If
        ' Total value by type: BAC, EAC or SP at the period end. With another datatype it keeps
        ' its earlier value, initially 0.
        If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
            TotalValue = calc.BAC(thisPeriodEnd, valueType.typeCost)
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
            TotalValue = calc.EAC(thisPeriodEnd, valueType.typeCost)
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
            TotalValue = calc.SP(thisPeriodEnd)
        End If
        AuditSheet.CAamount = TotalValue
        ' Cumulative earned by type: EV for BAC, AC for EAC, ESP for SP, all to the period end.
        If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
            CumTotalEarned = calc.EVval(thisPeriodEnd, valueType.typeCost, True)
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
            CumTotalEarned = calc.ACval(thisPeriodEnd, valueType.typeCost, True)
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
            CumTotalEarned = calc.ESPval(thisPeriodEnd, True)
        End If
        AuditSheet.CAamountToDate = CumTotalEarned
        Dim remaining As Double
        If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
            remaining = calc.BTC(calc.lastperiod, valueType.typeCost, True)
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
            remaining = calc.ETC(calc.lastperiod, valueType.typeCost, True)
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
            remaining = calc.SPTC(calc.lastperiod, True)
        End If
        ' Retainance is applied to the whole cumulative earned value, not only to this period's
        ' earnings.
        RetainancePercent = myRetainancePercent / 100
        Retainance = CumTotalEarned * RetainancePercent
        TotalEarnedLessRetainance = CumTotalEarned - Retainance

        ' Payment before adjustments is the increase in net earned since the previous certificate,
        ' and goes negative if net earned fell.
        PaymentDueUnadjusted = TotalEarnedLessRetainance - TotalEarnedLessRetainancePrev
        ' Balance to finish is measured against net earned, so it includes the retained amount
        ' still unpaid.
        BalaceToFinishUnadjusted = TotalValue - TotalEarnedLessRetainance
        AuditSheet.CARemaining = BalaceToFinishUnadjusted
        Adjustments = myOtherAdjustments
        TotalAdjustments = Adjustments + CarriedIn
        AdjustmentsToBeCarriedOver = TotalAdjustments
        ' Only this period's Adjustments are added; the carried-in amount appears in the totals
        ' but not in the payment, so 95,000 plus 2,000 gives 97,000.
        PaymentDue = PaymentDueUnadjusted + Adjustments
        AuditSheet.paymentDue = PaymentDue
    End Sub
    ''' <summary>
    ''' Run last: it removes empty sheets, sets page headers and column widths on destsheet, then
    ''' hides column 18.
    ''' </summary>
    Public Sub finaliseCertificate()
        deleteEmptySheets(destbook)
        addPageHeaders(destsheet.PageSetup, calc.projectname, True, destsheet)
        destsheet.Columns.AutoFit()
        ' Hidden after AutoFit, so the GUID keys remain in the file for LoadPreviousCert to read
        ' next time without printing.
        destsheet.Columns(EVEContHiddenGuid).entirecolumn.hidden = True
    End Sub

    ''' <summary>
    ''' Writes the certificate in columns A and B of destsheet, borders four line groups and adds
    ''' the audit record, so CalculateCertificate must already have run.
    ''' </summary>
    Public Sub createcertificate()
        Dim mainrow As Integer

        ' The heading returns the first money row, which then becomes offset 0 for
        ' printCertContents.
        mainrow = CertificateHeadings(1, destsheet)
        printCertContents(destsheet, mainrow, 2)
        bordercells(destsheet.Range(destsheet.Cells(mainrow + 4, 1), destsheet.Cells(mainrow + 4 + 1, 2)), 81)
        bordercells(destsheet.Range(destsheet.Cells(mainrow + 9, 1), destsheet.Cells(mainrow + 9 + 1, 2)), 81)
        bordercells(destsheet.Range(destsheet.Cells(mainrow + 13, 1), destsheet.Cells(mainrow + 13 + 1, 2)), 81)
        bordercells(destsheet.Range(destsheet.Cells(mainrow + 18, 1), destsheet.Cells(mainrow + 18 + 1, 2)), 81)
        ' Adds the audit record after headings and calculation have filled all its fields.
        AuditSheet.addLineToAuditSheet(calc.dataFile)
        ' Resets the continuation start; continuationsheet replaces it with the row after its own
        ' heading.
        continuationStartRow = 1
    End Sub
    ''' <summary>
    ''' Adds the current certificate as a new column of a "Summary Sheet", first column 3, creating
    ''' that sheet with its row labels on first use. Column B then shows the newest cumulative
    ''' figures and sums the per-period lines across all certificate columns.
    ''' </summary>
    Public Sub CreateSummarySheet()
        Dim col As Integer
        Dim maxcol As Integer
        Dim refsheet As Excel.Worksheet
        'find last column
        If WorksheetExists("Summary Sheet", destbook) Then
            ' The next free column is the first from column 3 whose row 18, the total value line,
            ' is empty or not numeric; with certificates in C and D it is 5.
            refsheet = destbook.Worksheets.Item("Summary Sheet")

            ' Column 3 is the first certificate column; A holds labels and B holds totals.
            col = 3
            While IsNumeric(refsheet.Cells(18, col).value) And refsheet.Cells(18, col).value Is Nothing = False
                col = col + 1
            End While
            ' The column after the last filled one receives this certificate.
            maxcol = col
        Else
            'make new summary sheet
            destbook.Activate()
            ' Added before the first sheet, so the summary appears leftmost.
            refsheet = destbook.Worksheets.Add(destbook.Worksheets.Item(1))
            refsheet.Name = "Summary Sheet"

            ' A new summary sheet starts its certificate columns at C.
            maxcol = 3

            ' Rows 13 to 17 label the certificate identity values written below for each column.
            refsheet.Cells(13, 1).value = "Certificate Number"
            ' EVEContDonePrevCol equals 14, so this label lands in row 14 between rows 13 and 15.
            refsheet.Cells(EVEContDonePrevCol, 1).value = "Certificate Type"
            refsheet.Cells(15, 1).value = "Certificate CA"
            refsheet.Cells(16, 1).value = "Certificate Period Start"
            refsheet.Cells(17, 1).value = "Certificate Period End"
            refsheet.Cells(17, 2).value = "Total"

        End If
        'add heading
        col = CertificateHeadings(1, refsheet)
        ' Heading rows end one above the returned row; with a short heading returning 10 this
        ' gives 9.
        col = col - 1
        ' Rows up to 12 can hold longer heading lines from an earlier certificate on this sheet,
        ' so column A from here to row 12 is cleared when the new heading is shorter.
        If col < 13 Then
            refsheet.Range(refsheet.Cells(col, 1), refsheet.Cells(12, 1)).Clear()
        End If
        ' Overwrites the title line of the heading just written with a summary title.
        If certificatesFrm.optcertOfClaim.Checked Then
            refsheet.Cells(2, 1).value = "Certificate of Claim Summary"
        Else
            refsheet.Cells(2, 1).value = "Certificate of Payment Summary"
        End If
        'add data print routine
        printCertContents(refsheet, 18, maxcol)
        ' Rows 13 to 17 of the new column hold number, type, grouping, start and finish; the money
        ' block follows from row 18.
        refsheet.Cells(13, maxcol).value = certificatesFrm.txtCertNumber.Text
        ' Only the plain EAC code is stored here, even when actuals were used.
        If certificatesFrm.optBAC.Checked Then
            refsheet.Cells(EVEContDonePrevCol, maxcol).value = certificateBAC
        ElseIf certificatesFrm.optEac.Checked Then
            refsheet.Cells(EVEContDonePrevCol, maxcol).value = certificateEAC
        ElseIf certificatesFrm.optSP.Checked Then
            refsheet.Cells(EVEContDonePrevCol, maxcol).value = certificateSP
        End If
        ' An empty filter is shown as "All", as in the heading.
        refsheet.Cells(15, maxcol).value = IIf(certificatesFrm.options.Filter.PrimaryFilterText = "", "All", certificatesFrm.options.Filter.PrimaryFilterText)
        formatCells(refsheet.Cells(15, maxcol), 32)
        refsheet.Cells(16, maxcol).value = certificatesFrm.cboStartPeriod.SelectedItem.ToString
        refsheet.Cells(17, maxcol).value = certificatesFrm.cboEndPeriod.SelectedItem.ToString

        ' Rows 19 and 22 are offsets 1 and 4, cumulative earned and net earned; being cumulative,
        ' column B takes the newest column's value rather than a sum.
        refsheet.Cells(19, 2).formula = "=" & col2Str(maxcol) & 19
        refsheet.Cells(22, 2).formula = "=" & col2Str(maxcol) & 22

        ' Rows 29, 31, 33, 38 and 39 are offsets 11, 13, 15, 20 and 21, the per-period payment and
        ' adjustment lines; column B sums them from C to maxcol, e.g. with maxcol 5 over columns C
        ' to E.
        col = 29
        refsheet.Cells(col, 2).formula = "=SUM(" & col2Str(3) & col & ":" & col2Str(maxcol) & col & ")"
        col = 31
        refsheet.Cells(col, 2).formula = "=SUM(" & col2Str(3) & col & ":" & col2Str(maxcol) & col & ")"
        col = 33
        refsheet.Cells(col, 2).formula = "=SUM(" & col2Str(3) & col & ":" & col2Str(maxcol) & col & ")"
        col = 38
        refsheet.Cells(col, 2).formula = "=SUM(" & col2Str(3) & col & ":" & col2Str(maxcol) & col & ")"
        col = 39
        refsheet.Cells(col, 2).formula = "=SUM(" & col2Str(3) & col & ":" & col2Str(maxcol) & col & ")"
        ' Formats the whole area from A1 to row 39 of the newest column; older columns are
        ' reformatted each call as well.
        formatCells(refsheet.Range(refsheet.Cells(1, 1), refsheet.Cells(39, maxcol)), 1)
        ' Borders follow the block pattern in column A, in column B, and in the newest column
        ' only.
        With refsheet
            'first array of cell blocks
            bordercells(.Range(.Cells(13, 1), .Cells(17, 1)), 1)
            bordercells(.Range(.Cells(18, 1), .Cells(22, 1)), 1)
            bordercells(.Range(.Cells(23, 1), .Cells(27, 1)), 1)
            bordercells(.Range(.Cells(28, 1), .Cells(31, 1)), 1)
            bordercells(.Range(.Cells(32, 1), .Cells(36, 1)), 1)
            bordercells(.Range(.Cells(37, 1), .Cells(39, 1)), 1)

            bordercells(.Range(.Cells(13, 2), .Cells(17, 2)), 1)
            bordercells(.Range(.Cells(18, 2), .Cells(22, 2)), 1)
            bordercells(.Range(.Cells(23, 2), .Cells(27, 2)), 1)
            bordercells(.Range(.Cells(28, 2), .Cells(31, 2)), 1)
            bordercells(.Range(.Cells(32, 2), .Cells(36, 2)), 1)
            bordercells(.Range(.Cells(37, 2), .Cells(39, 2)), 1)

            bordercells(.Range(.Cells(13, maxcol), .Cells(17, maxcol)), 1)
            bordercells(.Range(.Cells(18, maxcol), .Cells(22, maxcol)), 1)
            bordercells(.Range(.Cells(23, maxcol), .Cells(27, maxcol)), 1)
            bordercells(.Range(.Cells(28, maxcol), .Cells(31, maxcol)), 1)
            bordercells(.Range(.Cells(32, maxcol), .Cells(36, maxcol)), 1)
            bordercells(.Range(.Cells(37, maxcol), .Cells(39, maxcol)), 1)
        End With
        addPageHeaders(refsheet.PageSetup, calc.projectname, True, destsheet)

        refsheet.Columns.AutoFit()

    End Sub
    ''' <summary>
    ''' Writes the eighteen labels in column A and their values in dataCol from startrow through
    ''' startrow + 21, so the same layout serves column B of the certificate and any summary column.
    ''' Labels always go to column 1, whatever dataCol is.
    ''' </summary>
    Private Sub printCertContents(ByRef myDestSheet As Excel.Worksheet, ByRef startrow As Integer, ByRef dataCol As Integer)

        ' Cost format covers the whole value range first; the two percent lines are then
        ' reformatted as percentages.
        formatcostrange(myDestSheet.Range(myDestSheet.Cells(startrow, dataCol), myDestSheet.Cells(startrow + CertCertifiedOffs, dataCol)))
        myDestSheet.Cells(startrow + CertTotalValueOffs, 1).value = CertTotalValueStr
        myDestSheet.Cells(startrow + CertTotalValueOffs, dataCol).value = TotalValue
        myDestSheet.Cells(startrow + CertCumTotalEarnedOffs, 1).value = CertCumTotalEarnedStr
        myDestSheet.Cells(startrow + CertCumTotalEarnedOffs, dataCol).value = CumTotalEarned
        myDestSheet.Cells(startrow + CertRetainancePercentOffs, 1).value = CertRetainancePercentStr
        myDestSheet.Cells(startrow + CertRetainancePercentOffs, dataCol).value = RetainancePercent
        ' RetainancePercent is a fraction such as 0.05, which a percent format shows as 5 percent.
        formatPercentRange(myDestSheet.Cells(startrow + CertRetainancePercentOffs, dataCol))
        myDestSheet.Cells(startrow + CertRetainanceOffs, 1).value = CertRetainanceStr
        myDestSheet.Cells(startrow + CertRetainanceOffs, dataCol).value = Retainance
        myDestSheet.Cells(startrow + CertTotalEarnedLessRetainanceOffs, 1).value = CertTotalEarnedLessRetainanceStr
        myDestSheet.Cells(startrow + CertTotalEarnedLessRetainanceOffs, dataCol).value = TotalEarnedLessRetainance
        myDestSheet.Cells(startrow + CertCumTotalEarnedPrevOffs, 1).value = CertCumTotalEarnedPrevStr
        myDestSheet.Cells(startrow + CertCumTotalEarnedPrevOffs, dataCol).value = CumTotalEarnedPrev
        myDestSheet.Cells(startrow + CertRetainancePercentPrevOffs, 1).value = CertRetainancePercentPrevStr
        myDestSheet.Cells(startrow + CertRetainancePercentPrevOffs, dataCol).value = RetainancePercentPrev
        formatPercentRange(myDestSheet.Cells(startrow + CertRetainancePercentPrevOffs, dataCol))
        myDestSheet.Cells(startrow + CertRetainancePrevOffs, 1).value = CertRetainancePrevStr
        myDestSheet.Cells(startrow + CertRetainancePrevOffs, dataCol).value = RetainancePrev
        myDestSheet.Cells(startrow + CertTotalEarnedLessRetainancePrevOffs, 1).value = CertTotalEarnedLessRetainancePrevStr
        myDestSheet.Cells(startrow + CertTotalEarnedLessRetainancePrevOffs, dataCol).value = TotalEarnedLessRetainancePrev
        myDestSheet.Cells(startrow + CertPaymentDueUnadjustedOffs, 1).value = CertPaymentDueUnadjustedStr
        myDestSheet.Cells(startrow + CertPaymentDueUnadjustedOffs, dataCol).value = PaymentDueUnadjusted
        myDestSheet.Cells(startrow + CertBalaceToFinishUnadjustedOffs, 1).value = CertBalaceToFinishUnadjustedStr
        myDestSheet.Cells(startrow + CertBalaceToFinishUnadjustedOffs, dataCol).value = BalaceToFinishUnadjusted
        myDestSheet.Cells(startrow + CertCertifiedUnadjustedOffs, 1).value = CertCertifiedUnadjustedStr
        myDestSheet.Cells(startrow + CertCertifiedUnadjustedOffs, dataCol).value = PaymentDueUnadjusted
        myDestSheet.Cells(startrow + CertAdjustmentsOffs, 1).value = CertAdjustmentsStr
        myDestSheet.Cells(startrow + CertAdjustmentsOffs, dataCol).value = Adjustments
        myDestSheet.Cells(startrow + CertCarriedInOffs, 1).value = CertCarriedInStr
        myDestSheet.Cells(startrow + CertCarriedInOffs, dataCol).value = CarriedIn
        myDestSheet.Cells(startrow + CertTotalAdjustmentsOffs, 1).value = CertTotalAdjustmentsStr
        myDestSheet.Cells(startrow + CertTotalAdjustmentsOffs, dataCol).value = TotalAdjustments
        myDestSheet.Cells(startrow + CertAdjustmentsToBeCarriedOverOffs, 1).value = CertAdjustmentsToBeCarriedOverStr
        myDestSheet.Cells(startrow + CertAdjustmentsToBeCarriedOverOffs, dataCol).value = AdjustmentsToBeCarriedOver
        myDestSheet.Cells(startrow + CertPaymentDueOffs, 1).value = CertPaymentDueStr
        myDestSheet.Cells(startrow + CertPaymentDueOffs, dataCol).value = PaymentDue
        myDestSheet.Cells(startrow + CertCertifiedOffs, 1).value = CertCertifiedStr
        myDestSheet.Cells(startrow + CertCertifiedOffs, dataCol).value = PaymentDue

        ' Applies the same formatting to the value column and to the label column over all 22
        ' rows.
        formatCells(myDestSheet.Range(myDestSheet.Cells(startrow, dataCol), myDestSheet.Cells(startrow + CertCertifiedOffs, dataCol)), 1)
        formatCells(myDestSheet.Range(myDestSheet.Cells(startrow, 1), myDestSheet.Cells(startrow + CertCertifiedOffs, 1)), 1)

    End Sub
    ''' <summary>
    ''' Builds the continuation table on destsheet from column 4: a heading block, group headings,
    ''' column captions, one row per current task or grouping, rows left over from the previous
    ''' certificate, and a totals row marked "~*~". Previous columns come from the loaded
    ''' certificate when present, otherwise from recomputation at PeriodStart - 1.
    ''' </summary>
    Public Sub continuationsheet()
        Dim row As Integer
        Dim prevobj As ContinuationInfo
        Dim DataTotal As String
        Dim startval As String
        Dim endval As String
        'write production details to output sheet
        continnuationRow = continuationStartRow

        ' Chooses the captions for the done, to-complete and total columns from datatype; an
        ' unhandled value throws before anything is written.
        Select Case datatype
            Case offsetConstantEnum.EVECalculatedRowOffBACEarly
                DataTotal = "EV"
                startval = "BTC"
                endval = certificateBAC
            Case offsetConstantEnum.EVECalculatedRowOffEACEarly
                DataTotal = "AC"
                startval = "ETC"
                endval = certificateEAC
            Case offsetConstantEnum.EVECalculatedRowOffSPEarly
                DataTotal = "ESP"
                startval = "SPTC"
                endval = certificateSP
            Case Else
                Throw New ApplicationException("Invalid data type in Certificate")

        End Select
        ' Heading at column 4 on the same sheet as the certificate, from row 1, so it sits beside
        ' the certificate block.
        continnuationRow = CertificateHeadings(4, destsheet)
        ' Kept as the top row for the borders and merges drawn at the end.
        continuationStartRow = continnuationRow

        'write heading
        row = continnuationRow
        ' Merged group heading over columns 10 to 13 for this certificate's values.
        destsheet.Cells(continnuationRow, EVEContDoneCol).value = "This Certificate"
        destsheet.Cells(continnuationRow, EVEContDoneCol).font.bold = True
        With destsheet.Range(destsheet.Cells(continnuationRow, EVEContDoneCol), destsheet.Cells(continnuationRow, 13))
            .Merge()
            .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        End With

        ' Matching merged group heading over columns 14 to 17 for the previous certificate's
        ' values.
        destsheet.Cells(continnuationRow, EVEContDonePrevCol).value = "Previous Certificate"
        destsheet.Cells(continnuationRow, EVEContDonePrevCol).font.bold = True
        With destsheet.Range(destsheet.Cells(continnuationRow, EVEContDonePrevCol), destsheet.Cells(continnuationRow, 17))
            .Merge()
            .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        End With

        ' Column captions go one row below the group headings.
        continnuationRow = continnuationRow + 1
        destsheet.Cells(continnuationRow, EVEContProjectCol).value = "Project ID"
        destsheet.Cells(continnuationRow, EVEContTaskCol).value = "Task"
        destsheet.Cells(continnuationRow, EVEContWBSCol).value = "WBS"
        destsheet.Cells(continnuationRow, EVEContCACol).value = GetGroupingfieldName(calc.Options.ReportingField)
        destsheet.Cells(continnuationRow, EVEContUIDCol).value = "Unique ID"
        destsheet.Cells(continnuationRow, EVEContOBSCol).value = "OBS"


        ' Previous columns repeat the current captions, and percent complete is given a narrow
        ' wrapped column.
        destsheet.Cells(continnuationRow, EVEContDonePrevCol).value = DataTotal
        destsheet.Cells(continnuationRow, EVEContToCompletePrevCol).value = startval
        destsheet.Cells(continnuationRow, EVEContTotalPrevCol).value = endval
        formatcostrange(destsheet.Cells(continnuationRow, EVEContDonePrevCol))
        destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol).Value = "Percent Complete"
        destsheet.Columns(EVEContPercentcomplePrevCol).ColumnWidth = 9
        destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol).WrapText = True


        ' Captions for this certificate's done, to-complete and percent columns, written in the
        ' same layout as the previous group.
        destsheet.Cells(continnuationRow, EVEContDoneCol).value = DataTotal
        destsheet.Cells(continnuationRow, EVEContToCompleteCol).value = startval
        destsheet.Cells(continnuationRow, EVEContPercentcompleCol).Value = "Percent Complete"
        destsheet.Columns(EVEContPercentcompleCol).ColumnWidth = 9
        destsheet.Cells(continnuationRow, EVEContPercentcompleCol).wraptext = True
        ' Writes the "GUID" header that LoadPreviousCert searches for in column 18 of a later
        ' certificate.
        destsheet.Cells(continnuationRow, EVEContHiddenGuid).value = EVEContGUIDTitle
        destsheet.Cells(continnuationRow, EVEContTotalCol).value = endval

        ' Bolds the caption row from the project column to the last previous column.
        destsheet.Range(destsheet.Cells(continnuationRow, EVEContProjectCol), destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol)).Font.Bold = True
        continnuationRow = continnuationRow + 1
        ' Fills one row per grouping item in CA mode, otherwise walks the task tree from
        ' calc.head; both paths remove matched entries from PreviousTasks.
        If byCA Then
            doContinnuationsheetCA(calc.filteredCACollection)
        Else
            Me.docontinnuationsheet(calc.head)
        End If

        ' Whatever is still in PreviousTasks had no matching current row, so it is written with
        ' previous values only and empty current columns. PreviousTasks stays Nothing when no
        ' previous certificate was loaded.
        If PreviousTasks Is Nothing = False Then
            For Each prevobj In PreviousTasks

                'write out tasks in this certificate
                'write previous certificate details
                destsheet.Cells(continnuationRow, EVEContTaskCol).Value = prevobj.task_Renamed
                ' Leftover rows get no project ID, since the project text read back is not written
                ' out again.
                destsheet.Cells(continnuationRow, EVEContCACol).Value = prevobj.CA
                formatCells(destsheet.Cells(continnuationRow, EVEContCACol), 32)

                destsheet.Cells(continnuationRow, EVEContOBSCol).Value = prevobj.OBS
                formatCells(destsheet.Cells(continnuationRow, EVEContOBSCol), 32)

                destsheet.Cells(continnuationRow, EVEContUIDCol).value = prevobj.UID
                destsheet.Cells(continnuationRow, EVEContWBSCol).value = prevobj.WBS
                formatCells(destsheet.Cells(continnuationRow, EVEContWBSCol), 32)
                destsheet.Cells(continnuationRow, EVEContHiddenGuid).value = prevobj.GUID
                formatCells(destsheet.Cells(continnuationRow, EVEContHiddenGuid), 32)


                ' Previous values are copied as loaded; the current columns 10 to 13 of these rows
                ' stay empty.
                destsheet.Cells(continnuationRow, EVEContDonePrevCol).value = prevobj.Completed
                formatcostrange(destsheet.Cells(continnuationRow, EVEContDonePrevCol))
                destsheet.Cells(continnuationRow, EVEContToCompletePrevCol).value = prevobj.toComplete
                formatcostrange(destsheet.Cells(continnuationRow, EVEContToCompletePrevCol))
                destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol).value = prevobj.percentComplete
                formatPercentRange(destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol))
                destsheet.Cells(continnuationRow, EVEContTotalPrevCol).value = prevobj.total
                formatcostrange(destsheet.Cells(continnuationRow, EVEContTotalPrevCol))
                continnuationRow = continnuationRow + 1


            Next
        End If

        ' The "~*~" key lets LoadPreviousCert store this row as the totals instead of a task.
        destsheet.Cells(continnuationRow, EVEContProjectCol).value = "Total"
        destsheet.Cells(continnuationRow, EVEContHiddenGuid).Value = "~*~"
        ' A loaded totals row supplies the previous totals directly; otherwise calc prints them
        ' for period PeriodStart - 1.
        If continnuationTotal Is Nothing = False Then
            prevobj = continnuationTotal
            destsheet.Cells(continnuationRow, EVEContDonePrevCol).value = prevobj.Completed
            formatcostrange(destsheet.Cells(continnuationRow, EVEContDonePrevCol))
            destsheet.Cells(continnuationRow, EVEContToCompletePrevCol).value = prevobj.toComplete
            formatcostrange(destsheet.Cells(continnuationRow, EVEContToCompletePrevCol))
            destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol).value = prevobj.percentComplete
            formatPercentRange(destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol))
            destsheet.Cells(continnuationRow, EVEContTotalPrevCol).value = prevobj.total
            formatcostrange(destsheet.Cells(continnuationRow, EVEContTotalPrevCol))
        Else

            ' Each print call writes into the given cell, with the same period used as both start
            ' and end of the range.
            If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                calc.PrintEV(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContDonePrevCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                calc.PrintAC(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContDonePrevCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                calc.PrintESP(True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContDonePrevCol))
            End If
            If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                calc.PrintBTC(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContToCompletePrevCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                calc.PrintETC(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContToCompletePrevCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                calc.PrintSPTC(True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContToCompletePrevCol))
            End If
            If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                calc.PrintEVpercent(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                calc.PrintACpercent(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                calc.PrintESPpercent(True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol))
            End If

            If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                calc.PrintBAC(valueType.typeCost, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContTotalPrevCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                calc.PrintEAC(valueType.typeCost, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContTotalPrevCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                calc.PrintSP(PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContTotalPrevCol))
            End If
        End If
        'end of tasks for  total
        If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
            ' Current totals are printed by calc at periodend for the same BAC, EAC or SP family.
            calc.PrintEV(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContDoneCol))
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
            calc.PrintAC(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContDoneCol))
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
            calc.PrintESP(True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContDoneCol))
        End If

        If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
            calc.PrintBTC(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContToCompleteCol))
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
            calc.PrintETC(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContToCompleteCol))
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
            calc.PrintSPTC(True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContToCompleteCol))
        End If

        If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
            calc.PrintEVpercent(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContPercentcompleCol))
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
            calc.PrintACpercent(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContPercentcompleCol))
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
            calc.PrintESPpercent(True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContPercentcompleCol))
        End If
        If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
            calc.PrintBAC(valueType.typeCost, periodend, periodend, destsheet.Cells(continnuationRow, EVEContTotalCol))
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
            calc.PrintEAC(valueType.typeCost, periodend, periodend, destsheet.Cells(continnuationRow, EVEContTotalCol))
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
            calc.PrintSP(periodend, periodend, destsheet.Cells(continnuationRow, EVEContTotalCol))
        End If

        ' After this step continnuationRow is one past the totals row, so continnuationRow - 1
        ' below is the totals row.
        continnuationRow = continnuationRow + 1
        With destsheet
            'first array of cell blocks
            bordercells(.Range(.Cells(continuationStartRow, EVEContProjectCol), .Cells(continnuationRow - 1, EVEContProjectCol)), 1)
            ' Outlines each column over the full table height, from the group heading row down to
            ' the totals row.
            bordercells(.Range(.Cells(continuationStartRow, EVEContTaskCol), .Cells(continnuationRow - 1, EVEContTaskCol)), 1)
            bordercells(.Range(.Cells(continuationStartRow, EVEContWBSCol), .Cells(continnuationRow - 1, EVEContWBSCol)), 1)
            bordercells(.Range(.Cells(continuationStartRow, EVEContCACol), .Cells(continnuationRow - 1, EVEContCACol)), 1)
            bordercells(.Range(.Cells(continuationStartRow, EVEContDoneCol), .Cells(continnuationRow - 1, EVEContPercentcompleCol)), 1)
            bordercells(.Range(.Cells(continuationStartRow, EVEContDonePrevCol), .Cells(continnuationRow - 1, EVEContPercentcomplePrevCol)), 1)
            bordercells(.Range(.Cells(continuationStartRow, EVEContOBSCol), .Cells(continnuationRow - 1, EVEContOBSCol)), 1)
            bordercells(.Range(.Cells(continuationStartRow, EVEContUIDCol), .Cells(continnuationRow - 1, EVEContUIDCol)), 1)
            ' Outlines each column again over the two heading rows only, setting the captions
            ' apart from the data.
            bordercells(.Range(.Cells(continuationStartRow, EVEContProjectCol), .Cells(continuationStartRow + 1, EVEContProjectCol)), 1)
            bordercells(.Range(.Cells(continuationStartRow, EVEContTaskCol), .Cells(continuationStartRow + 1, EVEContTaskCol)), 1)
            bordercells(.Range(.Cells(continuationStartRow, EVEContWBSCol), .Cells(continuationStartRow + 1, EVEContWBSCol)), 1)
            bordercells(.Range(.Cells(continuationStartRow, EVEContCACol), .Cells(continuationStartRow + 1, EVEContCACol)), 1)

            bordercells(.Range(.Cells(continuationStartRow, EVEContOBSCol), .Cells(continuationStartRow + 1, EVEContOBSCol)), 1)
            bordercells(.Range(.Cells(continuationStartRow, EVEContUIDCol), .Cells(continuationStartRow + 1, EVEContUIDCol)), 1)


            bordercells(.Range(.Cells(continuationStartRow, EVEContDoneCol), .Cells(continuationStartRow + 1, EVEContPercentcompleCol)), 1)
            bordercells(.Range(.Cells(continuationStartRow, EVEContDonePrevCol), .Cells(continuationStartRow + 1, EVEContPercentcomplePrevCol)), 1)

            ' Draws borders on the totals row across the identity columns and then around each
            ' cell and value group.
            bordercells(.Range(.Cells(continnuationRow - 1, EVEContProjectCol), .Cells(continnuationRow - 1, EVEContUIDCol)), 1)

            bordercells(.Range(.Cells(continnuationRow - 1, EVEContProjectCol), .Cells(continnuationRow - 1, EVEContProjectCol)), 1)
            bordercells(.Range(.Cells(continnuationRow - 1, EVEContTaskCol), .Cells(continnuationRow - 1, EVEContTaskCol)), 1)
            bordercells(.Range(.Cells(continnuationRow - 1, EVEContWBSCol), .Cells(continnuationRow - 1, EVEContWBSCol)), 1)
            bordercells(.Range(.Cells(continnuationRow - 1, EVEContCACol), .Cells(continnuationRow - 1, EVEContCACol)), 1)
            bordercells(.Range(.Cells(continnuationRow - 1, EVEContOBSCol), .Cells(continnuationRow - 1, EVEContOBSCol)), 1)
            bordercells(.Range(.Cells(continnuationRow - 1, EVEContUIDCol), .Cells(continnuationRow - 1, EVEContUIDCol)), 1)

            bordercells(.Range(.Cells(continnuationRow - 1, EVEContDoneCol), .Cells(continnuationRow - 1, EVEContPercentcompleCol)), 1)
            bordercells(.Range(.Cells(continnuationRow - 1, EVEContDonePrevCol), .Cells(continnuationRow - 1, EVEContPercentcomplePrevCol)), 1)

        End With
        With destsheet
            ' Merges the two group heading ranges again after all borders are drawn; row still
            ' holds the group heading row.
            .Range(.Cells(row, EVEContDoneCol), .Cells(row, EVEContPercentcompleCol)).merge()
            .Range(.Cells(row, EVEContDonePrevCol), .Cells(row, EVEContPercentcomplePrevCol)).merge()
        End With

    End Sub

    ''' <summary>
    ''' Writes one continuation row for each grouping item in the dictionary's key order, so CA rows
    ''' appear sorted by key.
    ''' </summary>
    Private Sub doContinnuationsheetCA(ByVal myCACollection As SortedDictionary(Of String, CATask))
        Dim current As CATask

        ' Each CATask goes through the same row writer as tasks, so the same UseTask and
        ' positive-total rules apply.
        For Each current In myCACollection.Values
            doContinuattionsheetTask(current)
        Next
    End Sub
    ''' <summary>
    ''' Walks the task tree depth first: the task itself, then its child subtree, then its chain of
    ''' siblings, so a parent's row precedes its children's and children precede later siblings.
    ''' </summary>
    Private Sub docontinnuationsheet(ByRef current As task)
        Dim next_Renamed As task

        ' The row writer itself skips tasks that are not used or have no positive total, but the
        ' walk still continues into their children.
        doContinuattionsheetTask(current)
        ' Recursing into the child also walks that child's siblings, covering every task under
        ' this one.
        If current.Child Is Nothing = False Then
            Me.docontinnuationsheet(current.Child)
        End If
        ' Only a task whose isSibling is False walks the getSibling chain, so each chain is
        ' started from its first member.
        If current.isSibling = False Then
            next_Renamed = current.getSibling
            While next_Renamed Is Nothing = False
                Dim sibling As task

                sibling = next_Renamed
                docontinnuationsheet(sibling)
                next_Renamed = sibling.getSibling
            End While
        End If
    End Sub
    ''' <summary>
    ''' Writes one continuation row for a task or grouping item and advances continnuationRow; tasks
    ''' with UseTask False or a total of zero or less get no row. Previous columns come from
    ''' PreviousTasks, which loses the matched entry, or are printed by the task itself for
    ''' PeriodStart - 1.
    ''' </summary>
    Private Sub doContinuattionsheetTask(ByVal current As task)
        Dim prevobj As ContinuationInfo
        Dim notfound As Boolean
        Dim totalbac As Double

        ' The inclusion test uses the total that matches the certificate type at periodend.
        If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
            totalbac = current.BAC(periodend, valueType.typeCost)
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
            totalbac = current.EAC(periodend, valueType.typeCost)
        ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
            totalbac = current.SP(periodend)
        End If
        ' Both conditions are evaluated, since And does not short-circuit; the row counter moves
        ' only inside this block.
        If current.UseTask And totalbac > 0.0# Then
            'write out tasks in this certificate
            'write previous certificate details

            destsheet.Cells(continnuationRow, EVEContProjectCol).Value = current.Project
            ' The CA column holds the reporting field value, which in CA mode is also the key into
            ' PreviousTasks.
            destsheet.Cells(continnuationRow, EVEContCACol).Value = current.ReportingField
            formatCells(destsheet.Cells(continnuationRow, EVEContCACol), 32)
            destsheet.Cells(continnuationRow, EVEContHiddenGuid).Value = current.Resource
            formatCells(destsheet.Cells(continnuationRow, EVEContHiddenGuid), 32)

            destsheet.Cells(continnuationRow, EVEContTaskCol).Value = current.task_Renamed
            formatCells(destsheet.Cells(continnuationRow, EVEContTaskCol), 32)

            destsheet.Cells(continnuationRow, EVEContWBSCol).Value = current.WBS
            formatCells(destsheet.Cells(continnuationRow, EVEContWBSCol), 32)

            destsheet.Cells(continnuationRow, EVEContOBSCol).Value = current.OBS
            formatCells(destsheet.Cells(continnuationRow, EVEContOBSCol), 32)
            destsheet.Cells(continnuationRow, EVEContUIDCol).value = current.UID
            ' The GUID is the last value written to column 18 and is the key a later
            ' LoadPreviousCert reads.
            destsheet.Cells(continnuationRow, EVEContHiddenGuid).Value = current.GUID
            ' With a loaded certificate, previous values are looked up rather than recomputed.
            If HaveRealPrevData Then


                notfound = False
                ' Collection.Item raises on a missing key, so errors are trapped for the lookup
                ' and any error counts as no match.
                On Error Resume Next
                ' Task keys are trimmed and lowercased to match how LoadPreviousCert stored them;
                ' CA keys are used as they are.
                If Not byCA Then
                    prevobj = PreviousTasks.Item(LCase(Trim(current.GUID)))
                Else
                    prevobj = PreviousTasks.Item(current.ReportingField)
                End If
                ' A missing key leaves the previous columns of this row empty.
                If Err.Number <> 0 Then
                    notfound = True
                End If
                On Error GoTo 0
                ' On a match the previous values are copied and the entry removed, so
                ' continuationsheet does not write it again as a leftover.
                If notfound = False Then
                    destsheet.Cells(continnuationRow, EVEContDonePrevCol).value = prevobj.Completed
                    formatcostrange(destsheet.Cells(continnuationRow, EVEContDonePrevCol))
                    destsheet.Cells(continnuationRow, EVEContToCompletePrevCol).value = prevobj.toComplete
                    formatcostrange(destsheet.Cells(continnuationRow, EVEContToCompletePrevCol))
                    destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol).value = prevobj.percentComplete
                    formatPercentRange(destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol))
                    destsheet.Cells(continnuationRow, EVEContTotalPrevCol).value = prevobj.total
                    formatcostrange(destsheet.Cells(continnuationRow, EVEContTotalPrevCol))
                    ' VB Collection keys compare without case, so the raw GUID removes the
                    ' lowercased key stored at load.
                    If Not byCA Then
                        PreviousTasks.Remove(current.GUID)
                    Else
                        PreviousTasks.Remove(current.ReportingField)
                    End If
                End If
                notfound = False
            Else
                'add stuff from previous print range
                If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                    ' With no previous certificate, the task prints its own figures for the period
                    ' before PeriodStart into the previous columns.
                    current.PrintEV(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContDonePrevCol))
                ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                    current.PrintAC(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContDonePrevCol))
                ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                    current.PrintESP(True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContDonePrevCol))
                End If
                If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                    current.PrintBTC(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContToCompletePrevCol))
                ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                    current.PrintETC(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContToCompletePrevCol))
                ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                    current.PrintSPTC(True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContToCompletePrevCol))
                End If
                If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                    current.PrintEVpercent(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol))
                ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                    current.PrintACpercent(valueType.typeCost, True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol))
                ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                    current.PrintESPpercent(True, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContPercentcomplePrevCol))
                End If
                If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                    current.PrintBAC(valueType.typeCost, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContTotalPrevCol))
                ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                    current.PrintEAC(valueType.typeCost, PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContTotalPrevCol))
                ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                    current.PrintSP(PeriodStart - 1, PeriodStart - 1, destsheet.Cells(continnuationRow, EVEContTotalPrevCol))
                End If
            End If
            ' Current columns are printed from the task at periodend using the family chosen by
            ' datatype.
            If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                current.PrintEV(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContDoneCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                current.PrintAC(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContDoneCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                current.PrintESP(True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContDoneCol))
            End If
            If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                current.PrintBTC(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContToCompleteCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                current.PrintETC(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContToCompleteCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                current.PrintSPTC(True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContToCompleteCol))
            End If
            If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                current.PrintEVpercent(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContPercentcompleCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                current.PrintACpercent(valueType.typeCost, True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContPercentcompleCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                current.PrintESPpercent(True, periodend, periodend, destsheet.Cells(continnuationRow, EVEContPercentcompleCol))
            End If
            If datatype = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                current.PrintBAC(valueType.typeCost, periodend, periodend, destsheet.Cells(continnuationRow, EVEContTotalCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                current.PrintEAC(valueType.typeCost, periodend, periodend, destsheet.Cells(continnuationRow, EVEContTotalCol))
            ElseIf datatype = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                current.PrintSP(periodend, periodend, destsheet.Cells(continnuationRow, EVEContTotalCol))
            End If
            ' The row advances only when a row was written, so skipped tasks leave no blank rows.
            continnuationRow = continnuationRow + 1

        End If
    End Sub
End Class
