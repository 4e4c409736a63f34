Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Base of every report and graph that ReportDriver runs. A report sets its names in its
''' constructor, makes its sheet in Setup, takes tasks, and writes the rest in Finish.
''' </summary>
Friend MustInherit Class ReportBase

    Protected Calc As Calculation
    Protected DestBook As Excel.Workbook
    Protected DestSheet As Excel.Worksheet
    ''' <summary>
    ''' May be Nothing for reports that are not run from a report form.
    ''' </summary>
    Protected GlobalReportOpts As GlobalReportOptions
    Protected CurrentRow As Integer
    Protected ReportName As String = ""
    Protected DestSheetName As String = ""
    ''' <summary>
    ''' Read by CreateWorkSheets, so a report that wants gridlines clears it before then.
    ''' </summary>
    Protected HideGridlines As Boolean = True
    Protected supressHeadings As Boolean = False
    ''' <summary>
    ''' When set, ReportDriver also hands over the non-summary tasks that have no UseTask.
    ''' </summary>
    Protected ZeroTasks As Boolean = False
    Protected BaseSheetIsServerViewable As Boolean = True

    Public Sub New()
    End Sub

    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, ByVal DestBook As Excel.Workbook)
        GlobalReportOpts = GlobalOptions
        Me.Calc = Calc
        Me.DestBook = DestBook
    End Sub

    Public ReadOnly Property includeZeroTasks() As Boolean
        Get
            Return ZeroTasks
        End Get
    End Property

    Public Overridable Sub Setup()
    End Sub

    Public Overridable Sub Finish()
    End Sub

    ''' <summary>
    ''' Adds DestSheet in front of the other sheets of DestBook. A name already taken gets a number,
    ''' so "PSR" becomes "PSR2".
    ''' </summary>
    Protected Overridable Sub CreateWorkSheets()
        DestSheet = Utils.addWorksheet(DestBook, DestSheetName)
        If BaseSheetIsServerViewable And EVEglobals.hasSharepoint Then DestBook.ServerViewableItems.Add(DestSheet)
        If HideGridlines Then
            ' Gridlines belong to the window, which shows the sheet once it is active.
            Utils.ActivateWorksheet(DestSheet)
            DestBook.Windows(1).DisplayGridlines = False
        End If
    End Sub

    ''' <summary>
    ''' Gives the sheet name the mode prefix and the value-type suffix, so the cost, work and
    ''' quantity reports of one kind get different sheets. For example, "PSR" for work in cash
    ''' position mode becomes "CP-PSR - Wrk". typeAll adds no suffix.
    ''' </summary>
    Protected Overridable Sub AppendDataTypeSuffix(ByVal dataType As valueType)
        If GlobalReportOpts.InvestmentAnalysis Then
            DestSheetName = "IA-" & DestSheetName
        ElseIf GlobalReportOpts.CashPosition Then
            DestSheetName = "CP-" & DestSheetName
        End If
        Select Case dataType
            Case valueType.typeCost
                DestSheetName &= " - Cst"
            Case valueType.typeWork
                DestSheetName &= " - Wrk"
            Case valueType.typeQty
                DestSheetName &= " - Qty"
            Case valueType.typeSP
                DestSheetName &= " - Profit"
        End Select
    End Sub

    ''' <summary>
    ''' Adds the period type and the status date to the name, as the report headings show it. Call
    ''' it once, after the rest of the name is built.
    ''' </summary>
    Protected Sub FinaliseReportName()
        ReportName = ReportName & " - " & Calc.CalculationType.printCalculationType & " As at " & FormatDate(Calc.statusdate)
    End Sub

    ''' <summary>
    ''' Writes the title block in rows 1 to 4: the name, the settings notes, the project and the
    ''' filter.
    ''' </summary>
    Protected Sub CreateHeadings()
        If supressHeadings Then Exit Sub
        Misc.generateReportHeading(ReportName, DestSheet, Calc)
        ' generateReportHeading adds the period type and status date to row 1, which ReportName
        ' already holds.
        DestSheet.Cells(1, 1).Value = ReportName
    End Sub

    ''' <summary>
    ''' Writes one period end date per column, from col onwards, for startPeriod to endPeriod.
    ''' Period -1 is the period before the first. Quarterly periods are written as "Q3 2024".
    ''' </summary>
    Protected Sub CreateDates(ByVal row As Integer, ByVal col As Integer, ByVal startPeriod As Integer, ByVal endPeriod As Integer)
        Dim periodDate As Date
        For period As Integer = startPeriod To endPeriod
            periodDate = Calc.CalculationType.getLastDateForPeriod(Calc.firstdate, period)
            If Calc.CalculationType.getcalculation() = periodCalculations.CalculationType.Quarterly Then
                DestSheet.Cells(row, col + period - startPeriod).Value = "Q" & CStr(CInt(Math.Floor((Month(periodDate) - 1) / 3)) + 1) & " " & CStr(Year(periodDate))
            Else
                DestSheet.Cells(row, col + period - startPeriod).Value = periodDate
            End If
        Next
        Dim dateRange As Excel.Range = DestSheet.Range(DestSheet.Cells(row, col), DestSheet.Cells(row, col + endPeriod - startPeriod))
        formatdaterange(dateRange)
        formatCells(dateRange, bold)
    End Sub

    ''' <summary>
    ''' Run once every row is written: puts the headings in with the final name, fits the columns
    ''' and sets the page headers. Reports that set column widths do so afterwards.
    ''' </summary>
    Protected Sub FinishReport()
        CreateHeadings()
        DestSheet.Columns.AutoFit()
        addPageHeaders(DestSheet.PageSetup, Calc.projectname, True, DestSheet)
    End Sub

#Region "Investment analysis terms"

    ''' <summary>
    ''' For example "Discount Rate 5.00%, Finance Interest 3.00%". A rate whose Use flag is cleared
    ''' is left out.
    ''' </summary>
    Protected Function InvestmentAnalysisRates() As String
        Dim rates As String = ""
        If GlobalReportOpts.UseDiscountrate Then
            rates = Term("I", GlobalReportOpts.DiscountSubst) & " " & Format(GlobalReportOpts.DiscountRate, "0.00%")
        End If
        If GlobalReportOpts.UseInterestRate Then
            If rates <> "" Then rates &= ", "
            rates &= Term("FI", GlobalReportOpts.InterestSubst) & " " & Format(GlobalReportOpts.InterestRate, "0.00%")
        End If
        Return rates
    End Function

    ''' <summary>
    ''' The term the user gave on the investment analysis form in place of termName, or termName
    ''' itself when none was given.
    ''' </summary>
    Private Function Term(ByVal termName As String, ByVal userTerm As String) As String
        If userTerm = "" Then Return termName
        Return userTerm
    End Function

    ''' <summary>
    ''' In investment analysis the label s is replaced by the user's term; late labels keep "(L)".
    ''' Otherwise s comes back unchanged.
    ''' </summary>
    Private Function Substitute(ByVal s As String, ByVal userTerm As String, ByVal late As Boolean) As String
        If Not GlobalReportOpts.InvestmentAnalysis OrElse userTerm = "" Then Return s
        If late Then Return userTerm & "(L)"
        Return userTerm
    End Function

    Protected Function SubstituteAC_E(ByVal s As String) As String
        Return Substitute(s, GlobalReportOpts.ACSubst, False)
    End Function

    Protected Function SubstituteAC_L(ByVal s As String) As String
        Return Substitute(s, GlobalReportOpts.ACSubst, True)
    End Function

    ''' <summary>
    ''' ETC is the estimated part of AC, so it takes the AC term.
    ''' </summary>
    Protected Function SubstituteETC_E(ByVal s As String) As String
        Return Substitute(s, GlobalReportOpts.ACSubst, False)
    End Function

    Protected Function SubstituteETC_L(ByVal s As String) As String
        Return Substitute(s, GlobalReportOpts.ACSubst, True)
    End Function

    Protected Function SubstituteESP_E(ByVal s As String) As String
        Return Substitute(s, GlobalReportOpts.ESPSubst, False)
    End Function

    Protected Function SubstituteESP_L(ByVal s As String) As String
        Return Substitute(s, GlobalReportOpts.ESPSubst, True)
    End Function

    ''' <summary>
    ''' P, printed as its net present value.
    ''' </summary>
    Protected Function SubstituteNPV_E(ByVal s As String) As String
        Return Substitute(s, GlobalReportOpts.PSubst, False)
    End Function

    Protected Function SubstituteNPV_L(ByVal s As String) As String
        Return Substitute(s, GlobalReportOpts.PSubst, True)
    End Function

    ''' <summary>
    ''' IRR has no term of its own on the form. Both labels are passed in as "IRR".
    ''' </summary>
    Protected Function SubstituteIRR_E(ByVal s As String) As String
        Return s
    End Function

    Protected Function SubstituteIRR_L(ByVal s As String) As String
        Return s & "(L)"
    End Function

#End Region

End Class
