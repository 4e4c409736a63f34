Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Certificates of Payment: the form's answers run through MenuActions.RunCertificate on a
''' calculation that starts behind the licence check, and the button as the host program runs it.
''' </summary>
Public Class CertificateTests

    ' Sample book: Design 1-Jan..29-Feb-2024, BAC 1000, 75% done, CA1; Build 1-Feb..30-Apr-2024,
    ' BAC 3000, 25% done, CA2; status date 15-Mar-2024, so the status period ends 29-Feb-2024.
    ' Monthly periods: 0 = Jan, 1 = Feb. With percent complete, EV is spread over the days a task
    ' has run: at the end of Jan Design has run 31 of its 60 days, Build has not started.
    Const EVJan As Double = 750 * 31 / 60
    Const EVFeb As Double = 0.75 * 1000 + 0.25 * 3000

    ''' <summary>
    ''' A certificate form for the whole project and BAC, left as its OK button leaves it, with the
    ''' period lists filled from calc. The form's own loading (Load and the file, CA and import
    ''' handlers) calculates the project and so stops at the licence check; here the calculation is
    ''' made behind it on the form's options, as DoCertificates makes it.
    ''' </summary>
    Private Shared Function CertForm(ByVal file As evefile, ByVal byCA As Boolean, ByVal firstPeriod As Integer, ByVal lastPeriod As Integer,
                                     ByVal retention As String, ByVal adjustment As String, ByVal number As String, ByRef calc As Calculation) As frmCertificate
        Dim frm As New frmCertificate
        frm.options.Actuals = False
        frm.byCA = byCA
        frm.datatype = 0
        calc = Harness.Calculate(file, frm.options)
        Dim starts As New Collection, ends As New Collection
        starts.Add(frm.cboStartPeriod)
        ends.Add(frm.cboEndPeriod)
        frm.fillDates2(starts, ends, calc)
        frm.cboEndPeriod.SelectedIndex = lastPeriod
        frm.cboStartPeriod.SelectedIndex = firstPeriod
        frm.txtRetentionPercent.Text = retention
        frm.txtOtherAdjustment.Text = adjustment
        frm.txtCertNumber.Text = number
        Return frm
    End Function

    ''' <summary>
    ''' Picks book as the previous certificate's workbook and ticks the import box, as the user does
    ''' after the form has listed the open books (as its Load lists them). The form's handlers list
    ''' the book's certificate sheets and make the book the destination; the reading of the sheet
    ''' into the form's controls is held off as the form holds it off while it fills itself (its
    ''' adjusting flag), because it reloads the project, which stops at the licence check.
    ''' </summary>
    Private Shared Sub TickImport(ByVal frm As frmCertificate, ByVal book As Excel.Workbook)
        frm.cboDestFile.Items.Add("[New workbook]")
        For Each wb As Excel.Workbook In ExcelApp.Workbooks
            frm.cboDestFile.Items.Add(wb.Name)
        Next
        frm.cboDestFile.SelectedIndex = 0
        frm.cboPrevBook.Items.Add(book.Name)
        frm.cboPrevBook.SelectedIndex = 0
        GetType(frmCertificate).GetField("adjusting", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, True)
        frm.chkImport.Checked = True
        ' As OK leaves the previous figures when importing.
        frm.txtRetentionPrev.Text = "0"
        frm.txtCumTotalEarnedPrev.Text = "0"
        frm.txtCarry.Text = "0"
    End Sub

    ''' <summary>
    ''' The value in column col of the certificate figure whose label (column 1) starts with label,
    ''' e.g. "2. " for the cumulative earned value.
    ''' </summary>
    Private Shared Function Figure(ByVal ws As Excel.Worksheet, ByVal label As String, Optional ByVal col As Integer = 2) As Double
        For r = 1 To 60
            If Convert.ToString(ws.Cells(r, 1).Value).StartsWith(label) Then Return CDbl(ws.Cells(r, col).Value)
        Next
        Throw New Xunit.Sdk.XunitException("No figure " & label)
    End Function

    ''' <summary>
    ''' The continuation rows (columns 4 to 18) keyed by their text in column col, each with the EV
    ''' of this certificate (column 10) and of the previous one (column 14); heading rows have no
    ''' number in column 10.
    ''' </summary>
    Private Shared Function ContinuationRows(ByVal ws As Excel.Worksheet, ByVal col As Integer) As Dictionary(Of String, Double())
        Dim rows As New Dictionary(Of String, Double())
        For r = 1 To 60
            Dim key = CStr(ws.Cells(r, col).Value)
            If key <> "" AndAlso IsNumeric(ws.Cells(r, 10).Value) Then rows(key) = {CDbl(ws.Cells(r, 10).Value), CDbl(ws.Cells(r, 14).Value)}
        Next
        Return rows
    End Function

    <Fact>
    Public Sub CertificateForAPeriodRangeMatchesTheCalculation()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim calc As Calculation = Nothing
                        Dim frm = CertForm(file, False, 0, 1, "5", "100", "1", calc)
                        MenuActions.RunCertificate(frm, calc)

                        Dim ws As Excel.Worksheet = ExcelApp.ActiveSheet
                        Assert.Equal("Certificate", ws.Name)
                        Assert.Equal("Certificate of Payment", ws.Cells(2, 1).Value)
                        Assert.Equal("Report Period Start : 1-Jan-2024", ws.Cells(6, 1).Value)
                        Assert.Equal("Report Period Finish : 29-Feb-2024", ws.Cells(7, 1).Value)
                        Assert.Equal(1000.0 + 3000.0, Figure(ws, "1. "))
                        Assert.Equal(EVFeb, Figure(ws, "2. "))
                        Assert.Equal(calc.EVval(1, valueType.typeCost, True), Figure(ws, "2. "), 6)
                        Assert.Equal(0.05, Figure(ws, "3. "), 9)
                        Assert.Equal(EVFeb * 0.05, Figure(ws, "4. "), 6)
                        Assert.Equal(EVFeb * 0.95, Figure(ws, "5. "), 6)
                        Assert.Equal(0.0, Figure(ws, "9. "))
                        Assert.Equal(4000 - EVFeb * 0.95, Figure(ws, "11. "), 6)
                        Assert.Equal(EVFeb * 0.95 + 100, Figure(ws, "17. "), 6)
                        Assert.Equal(100.0, Figure(ws, "16. "))

                        ' Continuation sheet by task, with its total row.
                        Dim tasks = ContinuationRows(ws, 5)
                        Assert.Equal(750.0, tasks("Design")(0), 6)
                        Assert.Equal(750.0, tasks("Build")(0), 6)
                        Assert.Equal(EVFeb, ContinuationRows(ws, 4)("Total")(0), 6)

                        ' The summary sheet of the certificate book holds it in column 3.
                        Dim summary As Excel.Worksheet = ws.Parent.Worksheets("Summary Sheet")
                        Assert.Equal("1", CStr(summary.Cells(13, 3).Value))
                        Assert.Equal(EVFeb, CDbl(summary.Cells(19, 3).Value), 6)
                        Assert.Equal(EVFeb * 0.95 + 100, CDbl(summary.Cells(38, 3).Value), 6)

                        ' The ledger is kept in the project book.
                        Dim ledger As Excel.Worksheet = file.Workbook.Worksheets("Payment Ledger")
                        Assert.Equal("1", CStr(ledger.Cells(2, 5).Value))
                        Assert.Equal(#2/29/2024#, ledger.Cells(2, 6).Value)
                        Assert.Equal(EVFeb * 0.95 + 100, CDbl(ledger.Cells(2, 8).Value), 6)
                        Assert.Equal(EVFeb, CDbl(ledger.Cells(2, 10).Value), 6)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SecondCertificateImportsTheFirstByCA()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim calc As Calculation = Nothing
                        MenuActions.RunCertificate(CertForm(file, True, 0, 0, "5", "100", "1", calc), calc)
                        Dim first As Excel.Worksheet = ExcelApp.ActiveSheet
                        Dim book As Excel.Workbook = first.Parent
                        Dim cas = ContinuationRows(first, 8)
                        Assert.Equal(New String() {"CA1", "CA2"}, cas.Keys.ToArray())
                        Assert.Equal(EVJan, cas("CA1")(0), 6)
                        Assert.Equal(0.0, cas("CA2")(0), 6)

                        ' The next period, into the first certificate's book, importing it.
                        Dim frm = CertForm(file, True, 1, 1, "5", "0", "2", calc)
                        TickImport(frm, book)
                        Assert.Equal("Certificate", frm.cboPrevSheet.SelectedItem)
                        Assert.Equal(book.Name, frm.destBookName)
                        MenuActions.RunCertificate(frm, calc)

                        Dim ws As Excel.Worksheet = ExcelApp.ActiveSheet
                        Assert.Equal("Certificate2", ws.Name)
                        Assert.Equal(EVJan, Figure(ws, "6. "), 6)
                        Assert.Equal(0.05, Figure(ws, "7. "), 9)
                        Assert.Equal(EVJan * 0.05, Figure(ws, "8. "), 6)
                        Assert.Equal(EVJan * 0.95, Figure(ws, "9. "), 6)
                        Assert.Equal(EVFeb, Figure(ws, "2. "), 6)
                        Assert.Equal(EVFeb * 0.95 - EVJan * 0.95, Figure(ws, "17. "), 6)
                        Assert.Equal(100.0, Figure(ws, "14. "))
                        Assert.Equal(100.0, Figure(ws, "16. "))

                        ' Each CA again, with the first certificate's figures as the previous ones.
                        cas = ContinuationRows(ws, 8)
                        Assert.Equal(New String() {"CA1", "CA2"}, cas.Keys.ToArray())
                        Assert.Equal(750.0, cas("CA1")(0), 6)
                        Assert.Equal(EVJan, cas("CA1")(1), 6)
                        Assert.Equal(750.0, cas("CA2")(0), 6)
                        Assert.Equal(0.0, cas("CA2")(1), 6)

                        ' One summary column and one ledger row per certificate.
                        Dim summary As Excel.Worksheet = book.Worksheets("Summary Sheet")
                        Assert.Equal("1", CStr(summary.Cells(13, 3).Value))
                        Assert.Equal("2", CStr(summary.Cells(13, 4).Value))
                        Dim ledger As Excel.Worksheet = file.Workbook.Worksheets("Payment Ledger")
                        Assert.Equal("1", CStr(ledger.Cells(2, 5).Value))
                        Assert.Equal("2", CStr(ledger.Cells(3, 5).Value))
                        Assert.Equal(EVFeb * 0.95 - EVJan * 0.95, CDbl(ledger.Cells(3, 8).Value), 6)
                        Assert.Null(ledger.Cells(4, 6).Value)
                    End Sub)
    End Sub

    ''' <summary>
    ''' With no key the form's own load of the project meets the licence check; cancelled, no
    ''' certificate book and no ledger are written.
    ''' </summary>
    <Fact>
    Public Sub ButtonOpensTheFormAndStopsAtTheLicenceCheck()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim fromForm = False
                        Answer("frmValidationCode", Sub(f)
                                                        ' Shown from the form's own load of the project, not before the form.
                                                        fromForm = Environment.StackTrace.Contains("frmCertificate.CboFiles_SelectedIndexChanged")
                                                        PressCancel(f)
                                                    End Sub)
                        Click("Certificates of Payment")
                        Assert.True(fromForm)
                        Assert.Equal(1, ExcelApp.Workbooks.Count)
                        Assert.False(WorksheetExists("Payment Ledger", file.Workbook))
                    End Sub)
    End Sub
End Class
