' Builds an Excel worksheet of accrued actuals per control account, in three stacked sections for
' cost, work and quantity. Each section has one column per period, from 0 to calc.lastperiod. The
' shared initialise adds a report only when its options exist and are enabled. Setup must run
' before Finish: it creates the sheet, opens the progress window, loads the account collection
' used for descriptions and sets the first row to 7. Finish writes the three sections in order,
' with each one moving the shared CurrentRow so the next starts below it, then splits the window
' and closes the progress window.
Imports Microsoft.Office.Interop.Excel

Friend Class AccruedActualsReport
    Inherits ReportBase

    Private lastrow As Integer
    Public heading As String
    ''' <summary>
    ''' Account lookup filled in Setup from calc. Every detail row reads its description from here,
    ''' so the finish methods need Setup to have run first.
    ''' </summary>
    Private CAGroup As OBSCollection
    ''' <summary>
    ''' Opened in Setup and closed at the end of Finish, so Finish relies on Setup having run.
    ''' </summary>
    Private progressform As frmProgress

    ''' <summary>
    ''' Returns without adding anything when the options are missing or disabled, so reports gains
    ''' an entry only for an enabled report.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal reportOptions As AccruedActualsReportOptions, ByVal calc As Calculation, ByVal reports As List(Of ReportBase), ByVal newBook As  _
        Microsoft.Office.Interop.Excel.Workbook)

        If reportOptions Is Nothing Then
            Return
        End If

        If Not reportOptions.enabled Then
            Return
        End If

        Dim report As New AccruedActualsReport(GlobalOptions, calc, newBook)

        reports.Add(report)
    End Sub

    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, ByVal DestBook As Microsoft.Office.Interop.Excel.Workbook)
        MyBase.New(GlobalOptions, Calc, DestBook)
        Me.HideGridlines = False
        Me.DestSheetName = "AccrAct"

        Me.ReportName = "Accrued Actuals Report"
        FinaliseReportName()

    End Sub

    ''' <summary>
    ''' Writes the cost section starting at CurrentRow and leaves CurrentRow on the first row after
    ''' it. Each account with cost gets one row: its code and description in column 1, its total in
    ''' column 2 and one value per period from column 3 on. For example, with startRow 8 and three
    ''' qualifying accounts, the detail rows are 8 to 10 and row 11 holds totals such as
    ''' =SUM(B8:B10).
    ''' </summary>
    Private Sub finishCost()
        doHeadings()

        DestSheet.Cells(CurrentRow, 1).Value = "Accrued Actuals Report - " + strlDataType(valueType.typeCost, calc.GetScaling(valueType.typeCost), calc)
        CurrentRow += 1
        Dim allactuals As ActualsContainer
        Dim allactual As Actual
        Dim ActualsWritten As Boolean
        Dim CAcount As Integer
        Dim startRow As Integer
        Dim period As Integer
        allactuals = calc.actuals
        ' startRow marks the first detail row; the SUM formulas and the borders below are measured
        ' from it.
        startRow = CurrentRow
        For Each allactual In calc.actuals.ActualsByCA.Values
            If allactual.hasCost Then
                ActualsWritten = True
                CAcount += 1
                DestSheet.Cells(CurrentRow, 1).Value = allactual.CA + " " + CAGroup.getCADetails(allactual.CA).description
                Me.doDetail(allactual, valueType.typeCost)
                CurrentRow += 1
            End If
        Next

        ' The totals row is written only when at least one account had cost. With none, no SUM
        ' formulas are added and CurrentRow stays on startRow.
        If ActualsWritten Then
            DestSheet.Cells(CurrentRow, 2).Formula = "=SUM(B" & startRow & ":B" & CurrentRow - 1 & ")"
            For period = 0 To calc.lastperiod
                ' Each period column sums its own detail rows. Period 0 lands in column 3, so with
                ' lastperiod 11 the formulas fill columns 3 to 14.
                DestSheet.Cells(CurrentRow, 3 + period).Formula = "=SUM(" & col2Str(3 + period) & startRow & ":" & col2Str(3 + period) & CurrentRow - 1 & ")"
            Next
            CurrentRow += 1
        End If
        ' BORDER SECTION
        With DestSheet
            ' The boxes span startRow to startRow + CAcount, which covers the detail rows plus the
            ' totals row below them. With no qualifying accounts CAcount is 0, and the boxes frame
            ' just the single row at startRow.
            .Range(.Cells(startRow, 1), .Cells(startRow + CAcount, 1)).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
            .Range(.Cells(startRow, 2), .Cells(startRow + CAcount, 2)).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

            .Range(.Cells(startRow, 3), .Cells(startRow + CAcount, 3 + calc.lastperiod)).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

            ' A thin top edge on the last boxed row, the totals row, separates it from the detail
            ' rows above.
            .Range(.Cells(startRow + CAcount, 1), .Cells(startRow + CAcount, 3 + calc.lastperiod)).Borders(XlBordersIndex.xlEdgeTop).Weight = XlBorderWeight.xlThin
            .Range(.Cells(startRow + CAcount, 1), .Cells(startRow + CAcount, 3 + calc.lastperiod)).Borders(XlBordersIndex.xlEdgeTop).Color = RGB(0, 0, 0)
        End With
    End Sub
    ''' <summary>
    ''' Same layout as finishCost, but for accounts whose actuals include work, with values scaled
    ''' and formatted as work.
    ''' </summary>
    Private Sub finishWork()
        doHeadings()

        DestSheet.Cells(CurrentRow, 1).Value = "Accrued Actuals Report - " + strlDataType(valueType.typeWork, calc.GetScaling(valueType.typeWork), calc)
        CurrentRow += 1
        Dim allactuals As ActualsContainer
        Dim allactual As Actual
        Dim ActualsWritten As Boolean
        Dim CAcount As Integer
        Dim startRow As Integer
        Dim period As Integer
        allactuals = calc.actuals
        startRow = CurrentRow
        For Each allactual In calc.actuals.ActualsByCA.Values
            If allactual.hasWork Then
                ActualsWritten = True
                CAcount += 1
                DestSheet.Cells(CurrentRow, 1).Value = allactual.CA + " " + CAGroup.getCADetails(allactual.CA).description
                Me.doDetail(allactual, valueType.typeWork)
                CurrentRow += 1
            End If
        Next

        If ActualsWritten Then
            DestSheet.Cells(CurrentRow, 2).Formula = "=SUM(B" & startRow & ":B" & CurrentRow - 1 & ")"
            For period = 0 To calc.lastperiod
                DestSheet.Cells(CurrentRow, 3 + period).Formula = "=SUM(" & col2Str(3 + period) & startRow & ":" & col2Str(3 + period) & CurrentRow - 1 & ")"
            Next
            CurrentRow += 1
        End If
        ' BORDER SECTION
        With DestSheet
            .Range(.Cells(startRow, 1), .Cells(startRow + CAcount, 1)).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
            .Range(.Cells(startRow, 2), .Cells(startRow + CAcount, 2)).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

            .Range(.Cells(startRow, 3), .Cells(startRow + CAcount, 3 + calc.lastperiod)).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

            .Range(.Cells(startRow + CAcount, 1), .Cells(startRow + CAcount, 3 + calc.lastperiod)).Borders(XlBordersIndex.xlEdgeTop).Weight = XlBorderWeight.xlThin
            .Range(.Cells(startRow + CAcount, 1), .Cells(startRow + CAcount, 3 + calc.lastperiod)).Borders(XlBordersIndex.xlEdgeTop).Color = RGB(0, 0, 0)
        End With
    End Sub

    ''' <summary>
    ''' Same layout as finishCost, for accounts with quantity actuals. Finish calls it last, so this
    ''' section sits below the work section.
    ''' </summary>
    Private Sub finishQuantity()
        doHeadings()

        DestSheet.Cells(CurrentRow, 1).Value = "Accrued Actuals Report - " + strlDataType(valueType.typeQty, calc.GetScaling(valueType.typeQty), calc)
        CurrentRow += 1
        Dim allactuals As ActualsContainer
        Dim allactual As Actual
        Dim ActualsWritten As Boolean
        Dim CAcount As Integer
        Dim startRow As Integer
        Dim period As Integer
        allactuals = calc.actuals
        startRow = CurrentRow
        For Each allactual In calc.actuals.ActualsByCA.Values
            If allactual.hasQty Then
                ActualsWritten = True
                CAcount += 1
                DestSheet.Cells(CurrentRow, 1).Value = allactual.CA + " " + CAGroup.getCADetails(allactual.CA).description
                Me.doDetail(allactual, valueType.typeQty)
                CurrentRow += 1
            End If
        Next

        If ActualsWritten Then
            DestSheet.Cells(CurrentRow, 2).Formula = "=SUM(B" & startRow & ":B" & CurrentRow - 1 & ")"
            For period = 0 To calc.lastperiod
                DestSheet.Cells(CurrentRow, 3 + period).Formula = "=SUM(" & col2Str(3 + period) & startRow & ":" & col2Str(3 + period) & CurrentRow - 1 & ")"
            Next
            CurrentRow += 1
        End If

        With DestSheet
            .Range(.Cells(startRow, 1), .Cells(startRow + CAcount, 1)).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
            .Range(.Cells(startRow, 2), .Cells(startRow + CAcount, 2)).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

            .Range(.Cells(startRow, 3), .Cells(startRow + CAcount, 3 + calc.lastperiod)).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

            .Range(.Cells(startRow + CAcount, 1), .Cells(startRow + CAcount, 3 + calc.lastperiod)).Borders(XlBordersIndex.xlEdgeTop).Weight = XlBorderWeight.xlThin
            .Range(.Cells(startRow + CAcount, 1), .Cells(startRow + CAcount, 3 + calc.lastperiod)).Borders(XlBordersIndex.xlEdgeTop).Color = RGB(0, 0, 0)
        End With
    End Sub
    ''' <summary>
    ''' Writes the header row at CurrentRow: the CA and Total labels, then period dates from column
    ''' 3 for periods 0 to calc.lastperiod. Each part is boxed and the whole row is bold. CurrentRow
    ''' is left unchanged.
    ''' </summary>
    Private Sub doHeadings()
        DestSheet.Cells(CurrentRow, 1).Value = "CA"
        DestSheet.Cells(CurrentRow, 1).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        DestSheet.Cells(CurrentRow, 2).Value = "Total"
        DestSheet.Cells(CurrentRow, 2).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        createDates(CurrentRow, 3, 0, calc.lastperiod)
        With DestSheet
            .Range(.Cells(CurrentRow, 3), .Cells(CurrentRow, 3 + calc.lastperiod)).BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
            .Range(.Cells(CurrentRow, 1), .Cells(CurrentRow, 3 + calc.lastperiod)).Font.Bold = True
        End With
    End Sub

    ''' <summary>
    ''' Picks the period value for the requested type. Any type other than cost, work or quantity
    ''' throws, so callers may pass only those three.
    ''' </summary>
    Private Function actualvalue(ByRef act As Actual, ByRef Period As Integer, ByRef formatType As valueType) As Double
        If formatType = valueType.typeCost Then
            Return act.ActualCost(Period)
        ElseIf formatType = valueType.typeWork Then
            Return act.ActualWork(Period)
        ElseIf formatType = valueType.typeQty Then
            Return act.ActualQty(Period)
        Else
            Throw New Exception("Invalid Format Type")
        End If
    End Function

    ''' <summary>
    ''' Fills the current row with one value per period from column 3 and writes their running sum
    ''' into column 2 as a fixed value, not a formula. For example, values 5, 0 and 7 over periods 0
    ''' to 2 give 12 in column 2. Columns 2 through 3 + lastperiod are then formatted to match the
    ''' type.
    ''' </summary>
    Private Sub doDetail(ByRef detailActual As Actual, ByRef formattype As valueType)
        Dim period As Integer
        Dim total As Double
        For period = 0 To calc.lastperiod
            total += actualvalue(detailActual, period, formattype)
            DestSheet.Cells(CurrentRow, 3 + period).Value = actualvalue(detailActual, period, formattype)
        Next
        DestSheet.Cells(CurrentRow, 2).Value = total

        With DestSheet
            If formattype = valueType.typeCost Then
                formatcostrange(.Range(.Cells(CurrentRow, 2), .Cells(CurrentRow, 3 + calc.lastperiod)))
            ElseIf formattype = valueType.typeWork Then
                FormatWorkRange(.Range(.Cells(CurrentRow, 2), .Cells(CurrentRow, 3 + calc.lastperiod)))
            ElseIf formattype = valueType.typeQty Then
                FormatQtyRange(.Range(.Cells(CurrentRow, 2), .Cells(CurrentRow, 3 + calc.lastperiod)))
            End If
        End With
    End Sub


    ''' <summary>
    ''' Order matters: each finish method starts at the CurrentRow the previous one left behind.
    ''' </summary>
    Public Overrides Sub Finish()
        Me.finishCost()
        Me.finishWork()
        Me.finishQuantity()

        splitWindow(DestSheet, 8, 2)
        FinishReport()

        ' The bar is set straight to its maximum before the window closes, since nothing else in
        ' this class advances it.
        progressform.ProgressBar1.Value = progressform.ProgressBar1.Maximum
        progressWindowLocation.GetSharedInstance.CloseForm(progressform)
    End Sub

    Public Overrides Sub Setup()
        CreateWorkSheets()
        progressform = progressWindowLocation.GetSharedInstance.NewWindow(Me.ReportName)
        progressform.Show()
        Me.CAGroup = Calc.GetCACollection

        progressform.ProgressBar1.Maximum = 4
        ' The first section's header row is row 7.
        Me.CurrentRow = 7
    End Sub

End Class


''' <summary>
''' Options for this report: a single enabled flag, False by default, which initialise checks and
''' which OptionsExist and ReportOptions both return.
''' </summary>
Friend Class AccruedActualsReportOptions
    Inherits ReportOptionsBase
    Public enabled As Boolean = False


    Public Overrides Function OptionsExist() As Boolean
        Return enabled
    End Function

    Public Overrides Sub FinaliseOptions()

    End Sub

    Public ReadOnly Property ReportOptions() As Boolean
        Get
            Return Me.enabled
        End Get
    End Property

End Class
