' Builds one Excel worksheet of project control measures (EV, PV, AC, CPI, SPI and many more) for
' a single value type: cost, work or quantity. The shared initialise method creates up to three
' reports, one for each value type that has an item selection, and adds them to the caller's list.
' The constructor fixes the sheet name and the range of periods. Setup lays out the headings, the
' date row and the Total header, and puts CurrentRow just below the header row. Finish then
' appends one labelled row per selected measure in a fixed order, borders each group and calls
' FinishReport. Every value cell is filled by a Print method of the Calculation object, which is
' handed the destination cell.
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Each instance writes to the destination sheet inherited from ReportBase. It also reads the
''' inherited Calc, GlobalReportOpts and CurrentRow members, so they must be ready before Setup and
''' Finish run.
''' </summary>
Friend Class CustomDataReport

    Inherits ReportBase

    ''' <summary>
    ''' myItems is the selection for this instance's dataType only, taken from myReportOptions in
    ''' the constructor. Each of its Boolean members gates one block in Finish, and the block writes
    ''' nothing when the member is False.
    ''' </summary>
    Protected myReportOptions As CustomDataReportOptions, myItems As CustomDataReportItems
    ''' <summary>
    ''' Sheet layout: row 8 holds the dates and the "Total" header, column 1 the row labels, column
    ''' 2 the total value and column 3 the first period. Createborders uses the literal columns 1
    ''' and 2 rather than titleCol and totalCol, so moving those two constants alone would leave the
    ''' borders on the old columns.
    ''' </summary>
    Protected Const FirstRow = 8, titleCol = 1, totalCol = 2, dataCol = 3

    ''' <summary>
    ''' Passed to most Print calls in Finish and used to pick value-type-specific labels such as
    ''' strAC_E(dataType). It is fixed per instance, so cost, work and quantity each get their own
    ''' sheet.
    ''' </summary>
    Protected dataType As valueType
    ''' <summary>
    ''' Inclusive range of periods shown in the data columns. Finish passes it to every Print call
    ''' that fills dataCol, and Createborders sizes the bordered data block from it. This is
    ''' separate from Calc.lastperiod, which Finish always uses for the Total column.
    ''' </summary>
    Protected startPeriod As Integer, lastperiod As Integer

    ''' <summary>
    ''' Adds zero to three CustomDataReport instances to reports, in the order cost, work, quantity,
    ''' which sets the order of the reports in the list. A value type gets a report only when
    ''' reportoptions.Item returns an item selection for it.
    ''' </summary>
    Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, _
       ByVal reportoptions As CustomDataReportOptions, ByVal calc As Calculation, _
       ByVal reports As List(Of ReportBase), ByVal wb As Excel.Workbook)
        ' A missing options object leaves the reports list untouched rather than failing later
        ' when the constructor reads reportoptions.
        If reportoptions Is Nothing Then Exit Sub
        Dim custReportCost As CustomDataReport, custReportWork As CustomDataReport
        Dim custReportQty As CustomDataReport
        Dim thisItems As CustomDataReportItems
        ' Item returning Nothing means no selection exists for this value type. Checking here
        ' matters because the constructor repeats the same lookup into myItems, and Finish reads
        ' myItems without a null check.
        thisItems = reportoptions.Item(valueType.typeCost)
        If thisItems IsNot Nothing Then
            custReportCost = New CustomDataReport(GlobalOptions, calc, wb, reportoptions, valueType.typeCost)
            reports.Add(custReportCost)
        End If
        ' Same check as for cost, so a work report exists only when work items are selected.
        thisItems = reportoptions.Item(valueType.typeWork)
        If thisItems IsNot Nothing Then
            custReportWork = New CustomDataReport(GlobalOptions, calc, wb, reportoptions, valueType.typeWork)
            reports.Add(custReportWork)
        End If
        ' Same check for quantity. If all three lookups return Nothing, reports gains no entries.
        thisItems = reportoptions.Item(valueType.typeQty)
        If thisItems IsNot Nothing Then
            custReportQty = New CustomDataReport(GlobalOptions, calc, wb, reportoptions, valueType.typeQty)
            reports.Add(custReportQty)
        End If
    End Sub
    ''' <summary>
    ''' Appends every selected measure below CurrentRow, one block per measure. A block can hold a
    ''' period row (label suffix "(RP)") and a cumulative row for the E variant and for the L
    ''' variant. For two-flag measures the E variant passes True to its Print method and the L
    ''' variant passes False. CurrentRow advances by exactly one for each row written, so later
    ''' blocks never overwrite earlier ones. Example: with Period and Cumulative on and both EV
    ''' flags set, starting at row 9, the EV rows go to 9–12 and CurrentRow ends at 13.
    ''' </summary>
    Public Overrides Sub Finish()

        ' Reset at the start of each block to the block's first row, so Createborders(startRow,
        ' CurrentRow - 1) covers exactly the rows that block wrote.
        Dim startRow As Integer

        ' EV block. Period rows fill the data columns with PrintEVrp, cumulative rows with
        ' PrintEV. Borders are drawn only inside the Cumulative branch, so a period-only report
        ' leaves these rows without borders.
        If myItems.EV_E Or myItems.EV_L Then 'write EV
            ' Captured before either branch so the border range starts at the first EV row, even
            ' when the period rows come first.
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.EV_E Then 'write EV
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV(RP)"
                    ' The Total cell always asks for Calc.lastperiod to Calc.lastperiod, not this
                    ' report's own range. In a status report the total therefore reflects the
                    ' calculation's last period while the data column shows statusPeriod0.
                    Me.Calc.PrintEV(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' The per-period variant writes from startPeriod to lastperiod, starting at
                    ' dataCol, which fills the period columns Setup dated in row 8.
                    Me.Calc.PrintEVrp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    ' Advancing after both cells are written keeps the label, total and data for
                    ' one measure on the same row.
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.EV_L Then 'write EV
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV(L)(RP)"
                    Me.Calc.PrintEV(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintEVrp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative rows reuse the same Total call as the period rows, so both rows of a
            ' measure show the same total. Only the data columns differ.
            If Me.myReportOptions.Cumulative Then
                If myItems.EV_E Then 'write EV
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV"
                    Me.Calc.PrintEV(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintEV(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.EV_L Then 'write EV
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV(L)"
                    Me.Calc.PrintEV(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintEV(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                ' Covers both the period and cumulative EV rows, because startRow was taken before
                ' the Period branch.
                Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' EV2 block, with the same structure as EV: PrintEV2rp for period data, PrintEV2 for
        ' totals and cumulative data. Borders are drawn only when Cumulative is set.
        If myItems.EV2_E Or myItems.EV2_L Then 'write EV2
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.EV2_E Then 'write EV2
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV2(RP)"
                    ' Total for the E variant (True), computed at Calc.lastperiod only.
                    Me.Calc.PrintEV2(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintEV2rp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.EV2_L Then 'write EV2
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV2(L)(RP)"
                    Me.Calc.PrintEV2(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintEV2rp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative EV2 rows use PrintEV2 for both the Total cell and the data columns.
            If Me.myReportOptions.Cumulative Then
                If myItems.EV2_E Then 'write EV2
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV2"
                    Me.Calc.PrintEV2(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintEV2(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.EV2_L Then 'write EV2
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV2(L)"
                    Me.Calc.PrintEV2(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintEV2(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                ' Borders every EV2 row written above, period rows included.
                Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' PV has a single flag, so no E/L pair and no Boolean argument. Createborders sits outside
        ' both option branches and runs whenever the flag is set.
        If myItems.PV Then 'write PV
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "PV(RP)"
                ' Total cell for PV, again pinned to Calc.lastperiod regardless of whether this is
                ' a status report.
                Me.Calc.PrintPV(Me.dataType, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                ' Per-period PV values across this report's period columns.
                Me.Calc.PrintPVrp(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If Me.myReportOptions.Cumulative Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "PV"
                Me.Calc.PrintPV(Me.dataType, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                ' Cumulative PV over the same column range as the period row above.
                Me.Calc.PrintPV(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            ' Borders from startRow to the last PV row written in this block.
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' PV2 mirrors PV exactly, using PrintPV2rp for period data and PrintPV2 for totals and
        ' cumulative data.
        If myItems.PV2 Then 'write PV2
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "PV2(RP)"
                ' Total for PV2 at Calc.lastperiod.
                Me.Calc.PrintPV2(Me.dataType, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                Me.Calc.PrintPV2rp(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If Me.myReportOptions.Cumulative Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "PV2"
                Me.Calc.PrintPV2(Me.dataType, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                Me.Calc.PrintPV2(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            ' As with PV, the border call is not tied to either option.
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        'AC - used as actual cost figures and also as conventional ac
        If myItems.AC_E Or myItems.AC_L Then
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.AC_E Then 'write AC_E
                    ' For example, a cost report takes strAC_E(dataType) for the cost type, passes
                    ' it through SubstituteAC_E and adds "(RP)".
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteAC_E(strAC_E(dataType)) & "(RP)" 'substitute from global options
                    ' E variant total (True) at Calc.lastperiod.
                    Me.Calc.PrintAC(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period AC values for the report's column range.
                    Me.Calc.PrintACrp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.AC_L Then 'write AC_L
                    ' L variant label built the same way through strAC_L and SubstituteAC_L.
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteAC_L(strAC_L(dataType)) & "(RP)"
                    Me.Calc.PrintAC(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintACrp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative AC rows use the unsuffixed substituted labels.
            If Me.myReportOptions.Cumulative Then
                If myItems.AC_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteAC_E(strAC_E(dataType)) 'substitute from global options
                    Me.Calc.PrintAC(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintAC(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.AC_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteAC_L(strAC_L(dataType))
                    Me.Calc.PrintAC(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintAC(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                ' Borders only inside the Cumulative branch, as for EV.
                Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' ETC has no period rows; it is written only when Cumulative is set, and borders are drawn
        ' there too.
        If myItems.ETC_E Or myItems.ETC_L Then 'write ETC
            startRow = Me.CurrentRow 'ETC
            If Me.myReportOptions.Cumulative Then
                If myItems.ETC_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "ETC"
                    ' Unlike most Total cells, ETC asks for the range 0 to 0 rather than
                    ' Calc.lastperiod.
                    Me.Calc.PrintETC(Me.dataType, True, 0, 0, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Cumulative ETC values for the E variant over this report's period columns.
                    Me.Calc.PrintETC(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.ETC_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "ETC(L)"
                    ' L variant total, also over the range 0 to 0.
                    Me.Calc.PrintETC(Me.dataType, False, 0, 0, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintETC(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' PSP takes neither a dataType nor an E/L flag, so cost, work and quantity reports all
        ' call it the same way. Its border call runs whenever the flag is set.
        If myItems.PSP Then 'write PSP
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "PSP(RP)"
                ' PSP total at Calc.lastperiod.
                Me.Calc.PrintPSP(Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                ' Per-period PSP over this report's column range.
                Me.Calc.PrintPSPrp(Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If Me.myReportOptions.Cumulative Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "PSP"
                Me.Calc.PrintPSP(Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                ' Cumulative PSP over the same range.
                Me.Calc.PrintPSP(Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' ESP takes an E/L flag but no dataType. Its labels start from the fixed strings "ESP" and
        ' "ESP(L)" and pass through SubstituteESP_E and SubstituteESP_L, which may replace them.
        If myItems.ESP_E Or myItems.ESP_L Then 'write ESP
            startRow = Me.CurrentRow 'ESP
            If Me.myReportOptions.Period Then
                If myItems.ESP_E Then 'write ESP
                    ' "(RP)" is appended after substitution, so a replaced label keeps the period
                    ' suffix.
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteESP_E("ESP") & "(RP)"
                    ' E variant total at Calc.lastperiod.
                    Me.Calc.PrintESP(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period ESP across this report's columns.
                    Me.Calc.PrintESPrp(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.ESP_L Then 'write ESP_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteESP_L("ESP(L)") & "(RP)"
                    Me.Calc.PrintESP(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintESPrp(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If
            ' Cumulative ESP rows; borders only in this branch.
            If Me.myReportOptions.Cumulative Then
                If myItems.ESP_E Then 'write ESP
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteESP_E("ESP")
                    Me.Calc.PrintESP(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintESP(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.ESP_L Then 'write ESP_L cumulative
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteESP_L("ESP(L)")
                    Me.Calc.PrintESP(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintESP(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' SV rows fill only the label and the data columns. No Total cell is written, so column 2
        ' stays empty for these rows but still gets a border.
        If myItems.SV_E Or myItems.SV_L Then 'write the SV
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.SV_E Then 'write SV
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV(RP)"
                    ' Per-period SV for the E variant (True) across startPeriod to lastperiod.
                    Me.Calc.PrintSVRP(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SV_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV(L)(RP)"
                    ' Per-period SV for the L variant (False).
                    Me.Calc.PrintSVRP(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative SV uses PrintSV instead of PrintSVRP.
            If Me.myReportOptions.Cumulative Then
                If myItems.SV_E Then 'write SV
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV"
                    Me.Calc.PrintSV(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SV_L Then 'write SV_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV(L)"
                    Me.Calc.PrintSV(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                ' Borders are drawn only when Cumulative is set.
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If

        ' SV2 follows SV: no Total cell, PrintSV2RP for period rows and PrintSV2 for cumulative
        ' rows.
        If myItems.SV2_E Or myItems.SV2_L Then 'write the SV2
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.SV2_E Then 'write SV2
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV2(RP)"
                    ' E variant per-period SV2.
                    Me.Calc.PrintSV2RP(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SV2_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV2(L)(RP)"
                    Me.Calc.PrintSV2RP(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative SV2 rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.SV2_E Then 'write SV2
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV2"
                    Me.Calc.PrintSV2(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SV2_L Then 'write SV2_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV2(L)"
                    Me.Calc.PrintSV2(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                ' Border call limited to the Cumulative branch.
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' CV labels come from strCV_E or strCV_L indexed by dataType, without a Substitute step.
        ' Period rows add "(RP)".
        If myItems.CV_E Or myItems.CV_L Then 'write the CV
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.CV_E Then 'write CV
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCV_E(dataType) & "(RP)"
                    ' Total cell for CV E at Calc.lastperiod.
                    Me.Calc.PrintCV(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period CV through PrintCVrp.
                    Me.Calc.PrintCVrp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.CV_L Then 'write CV_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCV_L(dataType) & "(RP)"
                    Me.Calc.PrintCV(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintCVrp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative CV rows use the bare value-type label.
            If Me.myReportOptions.Cumulative Then
                If myItems.CV_E Then 'write CV
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCV_E(dataType)
                    Me.Calc.PrintCV(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintCV(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.CV_L Then 'write CV_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCV_L(dataType)
                    Me.Calc.PrintCV(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintCV(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                ' Borders only when Cumulative is set.
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' CV2 uses strCV2_E or strCV2_L for labels and otherwise matches the CV block.
        If myItems.CV2_E Or myItems.CV2_L Then 'write the CV2
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.CV2_E Then 'write CV2
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCV2_E(dataType) & "(RP)"
                    ' CV2 E total at Calc.lastperiod.
                    Me.Calc.PrintCV2(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period CV2.
                    Me.Calc.PrintCV2rp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.CV2_L Then 'write CV2_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCV2_L(dataType) & "(RP)"
                    Me.Calc.PrintCV2(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintCV2rp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative CV2 rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.CV2_E Then 'write CV2
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCV2_E(dataType)
                    Me.Calc.PrintCV2(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintCV2(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.CV2_L Then 'write CV2_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCV2_L(dataType)
                    Me.Calc.PrintCV2(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintCV2(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' SPV block: Total cell plus data columns, E/L flag and dataType, with borders only under
        ' Cumulative.
        If myItems.SPV_E Or myItems.SPV_L Then 'write the SPV
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.SPV_E Then 'write SPV
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV(RP)"
                    ' SPV E total at Calc.lastperiod.
                    Me.Calc.PrintSPV(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period SPV.
                    Me.Calc.PrintSPVrp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPV_L Then 'write SPV_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV(L)(RP)"
                    Me.Calc.PrintSPV(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintSPVrp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative SPV rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.SPV_E Then 'write SPV
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV"
                    Me.Calc.PrintSPV(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintSPV(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPV_L Then 'write SPV_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV(L)"
                    Me.Calc.PrintSPV(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintSPV(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' SPV2 mirrors SPV using PrintSPV2 and PrintSPV2rp.
        If myItems.SPV2_E Or myItems.SPV2_L Then  'write the SPV2
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.SPV2_E Then  'write SPV2
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV2(RP)"
                    ' SPV2 E total.
                    Me.Calc.PrintSPV2(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintSPV2rp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPV2_L Then  'write SPV2_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV2(L)(RP)"
                    Me.Calc.PrintSPV2(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintSPV2rp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative SPV2 rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.SPV2_E Then  'write SPV2
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV2"
                    Me.Calc.PrintSPV2(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintSPV2(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPV2_L Then  'write SPV2_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV2(L)"
                    Me.Calc.PrintSPV2(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintSPV2(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' P takes an E/L flag but no dataType. Labels start from "P" and "P(L)" and pass through
        ' SubstituteNPV_E and SubstituteNPV_L.
        If myItems.P_E Or myItems.P_L Then 'write the P
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.P_E Then 'write P
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteNPV_E("P") & "(RP)"
                    ' P total at Calc.lastperiod for the E variant.
                    Me.Calc.PrintP(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period P across this report's columns.
                    Me.Calc.PrintPrp(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.P_L Then 'write P_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteNPV_L("P(L)") & "(RP)"
                    Me.Calc.PrintP(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPrp(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative P rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.P_E Then 'write P
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteNPV_E("P")
                    Me.Calc.PrintP(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintP(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.P_L Then 'write P_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteNPV_L("P(L)")
                    Me.Calc.PrintP(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintP(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' NPV calls also take GlobalReportOpts.DiscountRate, so every value in this block depends
        ' on the discount rate in the global options.
        If myItems.NPV_E Or myItems.NPV_L Then 'write the NPV
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.NPV_E Then 'write NPV
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteNPV_E("P") & "(RP)"
                    ' NPV total at Calc.lastperiod with the global discount rate.
                    Me.Calc.PrintNPV(True, Calc.lastperiod, Calc.lastperiod, GlobalReportOpts.DiscountRate, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Period rows use PrintPresentValue rather than an NPV "rp" method, over this
                    ' report's column range.
                    Me.Calc.PrintPresentValue(True, Me.startPeriod, Me.lastperiod, GlobalReportOpts.DiscountRate, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.NPV_L Then 'write NPV_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteNPV_L("P(L)") & "(RP)"
                    Me.Calc.PrintNPV(False, Calc.lastperiod, Calc.lastperiod, GlobalReportOpts.DiscountRate, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPresentValue(False, Me.startPeriod, Me.lastperiod, GlobalReportOpts.DiscountRate, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative rows use PrintNPV for both the total and the data columns.
            If Me.myReportOptions.Cumulative Then
                If myItems.NPV_E Then 'write NPV
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteNPV_E("P")
                    Me.Calc.PrintNPV(True, Calc.lastperiod, Calc.lastperiod, GlobalReportOpts.DiscountRate, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintNPV(True, Me.startPeriod, Me.lastperiod, GlobalReportOpts.DiscountRate, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.NPV_L Then 'write NPV_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteNPV_L("P(L)")
                    Me.Calc.PrintNPV(False, Calc.lastperiod, Calc.lastperiod, GlobalReportOpts.DiscountRate, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintNPV(False, Me.startPeriod, Me.lastperiod, GlobalReportOpts.DiscountRate, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If

                ' Borders only when Cumulative is set.
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' IRR is written only for Cumulative. Both variants start from "IRR" and rely on
        ' SubstituteIRR_E or SubstituteIRR_L for the final label.
        If myItems.IRR_E Or myItems.IRR_L Then 'write IRR
            startRow = Me.CurrentRow
            If Me.myReportOptions.Cumulative Then
                If myItems.IRR_E Then 'write IRR
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteIRR_E("IRR")
                    ' IRR total for the E variant at Calc.lastperiod.
                    Me.Calc.PrintIRR(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Cumulative IRR values across the report's columns.
                    Me.Calc.PrintIRR(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.IRR_L Then 'write IRR_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = SubstituteIRR_L("IRR")
                    Me.Calc.PrintIRR(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintIRR(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' PP block: E/L flag without dataType, with a Total cell and borders only under
        ' Cumulative.
        If myItems.PP_E Or myItems.PP_L Then 'write the PP
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.PP_E Then 'write PP
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PP(RP)"
                    ' PP E total at Calc.lastperiod.
                    Me.Calc.PrintPP(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period PP across this report's columns.
                    Me.Calc.PrintPPrp(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PP_L Then 'write PP_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PP(L)(RP)"
                    Me.Calc.PrintPP(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPPrp(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative PP rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.PP_E Then 'write PP
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PP"
                    Me.Calc.PrintPP(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPP(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PP_L Then 'write PP_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PP(L)"
                    Me.Calc.PrintPP(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPP(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' SPSV takes neither dataType nor a Total cell; only label and data columns are filled.
        If myItems.SPSV_E Or myItems.SPSV_L Then 'write the SPSV
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.SPSV_E Then 'write SPSV
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSV(RP)"
                    ' Per-period SPSV for the E variant.
                    Me.Calc.PrintSPSVrp(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPSV_L Then 'write SPSV_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSV(L)(RP)"
                    Me.Calc.PrintSPSVrp(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative SPSV rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.SPSV_E Then 'write SPSV
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSV"
                    Me.Calc.PrintSPSV(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPSV_L Then 'write SPSV_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSV(L)"
                    Me.Calc.PrintSPSV(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' Pvar block: E/L flag without dataType, with a Total cell on every row.
        If myItems.Pvar_E Or myItems.Pvar_L Then 'write the PVAR
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.Pvar_E Then 'write PVAR
                    DestSheet.Cells(CurrentRow, titleCol).Value = "Pvar(RP)"
                    ' Pvar E total at Calc.lastperiod.
                    Me.Calc.PrintPVAR(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period Pvar.
                    Me.Calc.PrintPVARrp(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.Pvar_L Then 'write PVAR_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "Pvar(L)(RP)"
                    Me.Calc.PrintPVAR(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPVARrp(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative Pvar rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.Pvar_E Then 'write PVAR
                    DestSheet.Cells(CurrentRow, titleCol).Value = "Pvar"
                    Me.Calc.PrintPVAR(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPVAR(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.Pvar_L Then 'write PVAR_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "Pvar(L)"
                    Me.Calc.PrintPVAR(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPVAR(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' SPI rows carry no Total cell; only the label and the period columns are written.
        If myItems.SPI_E Or myItems.SPI_L Then 'write the SPI
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.SPI_E Then 'write SPI
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPI(RP)"
                    ' Per-period SPI for the E variant with this report's dataType.
                    Me.Calc.PrintSPIrp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPI_L Then 'write SPI_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPI(L)(RP)"
                    Me.Calc.PrintSPIrp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative SPI rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.SPI_E Then 'write SPI
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPI"
                    Me.Calc.PrintSPI(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPI_L Then 'write SPI_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPI(L)"
                    Me.Calc.PrintSPI(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' CPI labels come from strCPI_E or strCPI_L indexed by dataType. No Total cell is written.
        If myItems.CPI_E Or myItems.CPI_L Then 'write the CPI
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.CPI_E Then 'write CPI
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCPI_E(dataType) & "(RP)"
                    ' Per-period CPI, E variant.
                    Me.Calc.PrintCPIrp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.CPI_L Then 'write CPI_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCPI_L(dataType) & "(RP)"
                    Me.Calc.PrintCPIrp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative CPI rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.CPI_E Then 'write CPI
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCPI_E(dataType)
                    Me.Calc.PrintCPI(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.CPI_L Then 'write CPI_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCPI_L(dataType)
                    Me.Calc.PrintCPI(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' SRI: dataType and E/L flag, no Total cell.
        If myItems.SRI_E Or myItems.SRI_L Then 'write the SRI
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.SRI_E Then 'write SRI
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SRI(RP)"
                    ' Per-period SRI, E variant.
                    Me.Calc.PrintSRIrp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SRI_L Then 'write SRI_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SRI(L)(RP)"
                    Me.Calc.PrintSRIrp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative SRI rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.SRI_E Then 'write SRI
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SRI"
                    Me.Calc.PrintSRI(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SRI_L Then 'write SRI_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SRI(L)"
                    Me.Calc.PrintSRI(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' SPSPI: E/L flag only, no dataType and no Total cell.
        If myItems.SPSPI_E Or myItems.SPSPI_L Then 'write the SPSPI
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.SPSPI_E Then 'write SPSPI
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSPI(RP)"
                    ' Per-period SPSPI for the E variant.
                    Me.Calc.PrintSPSPIrp(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPSPI_L Then 'write SPSPI_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSPI(L)(RP)"
                    Me.Calc.PrintSPSPIrp(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative SPSPI rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.SPSPI_E Then 'write SPSPI
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSPI"
                    Me.Calc.PrintSPSPI(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPSPI_L Then 'write SPSPI_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSPI(L)"
                    Me.Calc.PrintSPSPI(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' PPI: E/L flag only, no Total cell.
        If myItems.PPI_E Or myItems.PPI_L Then 'write the PPI
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.PPI_E Then 'write PPI
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PPI(RP)"
                    ' Per-period PPI for the E variant.
                    Me.Calc.PrintPPIrp(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PPI_L Then 'write PPI_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PPI(L)(RP)"
                    Me.Calc.PrintPPIrp(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative PPI rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.PPI_E Then 'write PPI
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PPI"
                    Me.Calc.PrintPPI(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PPI_L Then 'write PPI_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PPI(L)"
                    Me.Calc.PrintPPI(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' TCPI(BAC) block: dataType and E/L flag, data columns only.
        If myItems.TCPI_BAC_E Or myItems.TCPI_BAC_L Then
            'write TCPI(BAC)RP
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.TCPI_BAC_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "TCPI(BAC)(RP)"
                    ' Per-period TCPI(BAC), E variant.
                    Me.Calc.PrintTCPIbacRP(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.TCPI_BAC_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "TCPI(BAC)(L)(RP)"
                    Me.Calc.PrintTCPIbacRP(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative TCPI(BAC) rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.TCPI_BAC_E Then 'write TCPI(BAC)
                    DestSheet.Cells(CurrentRow, titleCol).Value = "TCPI(BAC)"
                    Me.Calc.PrintTCPIbac(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.TCPI_BAC_L Then 'write TCPI(BAC) L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "TCPI(BAC)(L)"
                    Me.Calc.PrintTCPIbac(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' TCPI(EAC) mirrors TCPI(BAC) with the EAC Print methods.
        If myItems.TCPI_EAC_E Or myItems.TCPI_EAC_L Then

            'write TCPI(EAC)RP
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.TCPI_EAC_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "TCPI(EAC)(RP)"
                    ' Per-period TCPI(EAC), E variant.
                    Me.Calc.PrintTCPIeacRP(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.TCPI_EAC_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "TCPI(EAC)(L)(RP)"
                    Me.Calc.PrintTCPIeacRP(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative TCPI(EAC) rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.TCPI_EAC_E Then 'write TCPI(EAC)
                    DestSheet.Cells(CurrentRow, titleCol).Value = "TCPI(EAC)"
                    Me.Calc.PrintTCPIeac(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.TCPI_EAC_L Then 'write TCPI(EAC) L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "TCPI(EAC)(L)"
                    Me.Calc.PrintTCPIeac(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' Percent complete against BAC, shown under the label "EV% (BAC)". No Total cell is
        ' written.
        If myItems.PERCENT_COMP_BAC_E Or myItems.PERCENT_COMP_BAC_L Then
            'write PERCENT_COMPLETE_BACrp
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.PERCENT_COMP_BAC_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV% (BAC) (RP)"
                    ' Per-period value for the E variant.
                    Me.Calc.PrintPercentCompleteBACrp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PERCENT_COMP_BAC_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV% (BAC) (L)(RP)"
                    Me.Calc.PrintPercentCompleteBACrp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative rows. The E label ends in a trailing space, unlike the L label.
            If Me.myReportOptions.Cumulative Then
                If myItems.PERCENT_COMP_BAC_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV% (BAC) "
                    Me.Calc.PrintPercentCompleteBAC(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PERCENT_COMP_BAC_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "EV% (BAC) (L)"
                    Me.Calc.PrintPercentCompleteBAC(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' Percent spent against BAC. Labels come from strPercentSPENT_BAC_E or _L indexed by
        ' dataType.
        If myItems.PERCENT_SPENT_BAC_E Or myItems.PERCENT_SPENT_BAC_L Then   'write PERCENT_SPENT_BAC
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.PERCENT_SPENT_BAC_E Then 'write PERCENT_SPENT_BAC
                    DestSheet.Cells(CurrentRow, titleCol).Value = strPercentSPENT_BAC_E(dataType) & "(RP)"
                    ' Per-period value for the E variant.
                    Me.Calc.PrintPercentSpentBACrp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PERCENT_SPENT_BAC_L Then 'write PERCENT_SPENT_BAC
                    DestSheet.Cells(CurrentRow, titleCol).Value = strPercentSPENT_BAC_L(dataType) & "(RP)"
                    Me.Calc.PrintPercentSpentBACrp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.PERCENT_SPENT_BAC_E Then 'write PERCENT_SPENT_BAC
                    DestSheet.Cells(CurrentRow, titleCol).Value = strPercentSPENT_BAC_E(dataType)
                    Me.Calc.PrintPercentSpentBAC(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PERCENT_SPENT_BAC_L Then 'write PERCENT_SPENT_BAC
                    DestSheet.Cells(CurrentRow, titleCol).Value = strPercentSPENT_BAC_L(dataType)
                    Me.Calc.PrintPercentSpentBAC(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' Percent spent against EAC, built the same way as the BAC block above.
        If myItems.PERCENT_SPENT_EAC_E Or myItems.PERCENT_SPENT_EAC_L Then   'write PERCENT_SPENT_EAC
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.PERCENT_SPENT_EAC_E Then 'write PERCENT_SPENT_EAC
                    DestSheet.Cells(CurrentRow, titleCol).Value = strPercentSPENT_EAC_E(dataType) & "(RP)"
                    ' Per-period value for the E variant.
                    Me.Calc.PrintPercentSpentEACrp(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PERCENT_SPENT_EAC_L Then 'write PERCENT_SPENT_EAC
                    DestSheet.Cells(CurrentRow, titleCol).Value = strPercentSPENT_EAC_L(dataType) & "(RP)"
                    Me.Calc.PrintPercentSpentEACrp(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.PERCENT_SPENT_EAC_E Then 'write PERCENT_SPENT_EAC
                    DestSheet.Cells(CurrentRow, titleCol).Value = strPercentSPENT_EAC_E(dataType)
                    Me.Calc.PrintPercentSpentEAC(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PERCENT_SPENT_EAC_L Then 'write PERCENT_SPENT_EAC
                    DestSheet.Cells(CurrentRow, titleCol).Value = strPercentSPENT_EAC_L(dataType)
                    Me.Calc.PrintPercentSpentEAC(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' PV% has a single flag and no Total cell. Its border call runs whenever the flag is set.
        If myItems.PV_PERCENT Then 'write PVpercent
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "PV%(RP)"
                ' Per-period PV% over this report's columns.
                Me.Calc.PrintPVpercentRP(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If Me.myReportOptions.Cumulative Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "PV%"
                ' Cumulative PV% over the same range.
                Me.Calc.PrintPVpercent(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' SV% and SV%(L): dataType and E/L flag, data columns only.
        If myItems.SV_PERCENT_E Or myItems.SV_PERCENT_L Then   'write SV % and SV% (L)
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.SV_PERCENT_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV%(RP)"
                    ' Per-period SV% for the E variant.
                    Me.Calc.PrintSVPercentRP(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SV_PERCENT_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV%(L)(RP)"
                    Me.Calc.PrintSVPercentRP(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative SV% rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.SV_PERCENT_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV%"
                    Me.Calc.PrintSVPercent(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SV_PERCENT_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SV%(L)"
                    Me.Calc.PrintSVPercent(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' CV% labels come from strCVpercent_E or _L indexed by dataType. Unlike the other
        ' percentage blocks except SPV%, it also fills the Total cell.
        If myItems.CV_PERCENT_E Or myItems.CV_PERCENT_L Then   'write CV % and CV% (L)
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.CV_PERCENT_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCVpercent_E(dataType) & "(RP)"
                    ' CV% E total at Calc.lastperiod.
                    Me.Calc.PrintCVPercent(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period CV%.
                    Me.Calc.PrintCVPercentRP(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.CV_PERCENT_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCVpercent_L(dataType) & "(RP)"
                    Me.Calc.PrintCVPercent(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintCVPercentRP(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative CV% rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.CV_PERCENT_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCVpercent_E(dataType)
                    Me.Calc.PrintCVPercent(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintCVPercent(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.CV_PERCENT_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = strCVpercent_L(dataType)
                    Me.Calc.PrintCVPercent(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintCVPercent(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' SPV% fills the Total cell as well as the period columns.
        If myItems.SPV_PERCENT_E Or myItems.SPV_PERCENT_L Then  'write SPV % and SPV% (L)
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.SPV_PERCENT_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV%(RP)"
                    ' SPV% E total at Calc.lastperiod.
                    Me.Calc.PrintSPVPercent(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period SPV%.
                    Me.Calc.PrintSPVPercentRP(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPV_PERCENT_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV%(L)(RP)"
                    Me.Calc.PrintSPVPercent(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintSPVPercentRP(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative SPV% rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.SPV_PERCENT_E Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV%"
                    Me.Calc.PrintSPVPercent(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintSPVPercent(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))

                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPV_PERCENT_L Then
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPV%(L)"
                    Me.Calc.PrintSPVPercent(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintSPVPercent(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' P% takes an E/L flag but no dataType, with a Total cell.
        If myItems.P_PERCENT_E Or myItems.P_PERCENT_L Then 'write the P%
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.P_PERCENT_E Then 'write P%
                    DestSheet.Cells(CurrentRow, titleCol).Value = "P%(RP)"
                    ' P% total at Calc.lastperiod for the E variant.
                    Me.Calc.PrintPpercent(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period P%.
                    Me.Calc.PrintPpercentRP(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.P_PERCENT_L Then 'write P%_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "P%(L)(RP)"
                    Me.Calc.PrintPpercent(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPpercentRP(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative P% rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.P_PERCENT_E Then 'write P%
                    DestSheet.Cells(CurrentRow, titleCol).Value = "P%"
                    Me.Calc.PrintPpercent(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPpercent(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.P_PERCENT_L Then 'write P%_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "P%(L)"
                    Me.Calc.PrintPpercent(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPpercent(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' PP% mirrors P% using the PP Print methods.
        If myItems.PP_PERCENT_E Or myItems.PP_PERCENT_L Then 'write the PP%
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.PP_PERCENT_E Then 'write PP%
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PP%(RP)"
                    ' PP% E total at Calc.lastperiod.
                    Me.Calc.PrintPPpercent(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period PP%.
                    Me.Calc.PrintPPpercentRP(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PP_PERCENT_L Then 'write PP%_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PP%(L)(RP)"
                    Me.Calc.PrintPPpercent(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPPpercentRP(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative PP% rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.PP_PERCENT_E Then 'write PP%
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PP%"
                    Me.Calc.PrintPPpercent(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPPpercent(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PP_PERCENT_L Then 'write PP%_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "PP%(L)"
                    Me.Calc.PrintPPpercent(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPPpercent(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' SPSV%: E/L flag only, data columns only.
        If myItems.SPSV_PERCENT_E Or myItems.SPSV_PERCENT_L Then   '    write the SPSV%
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.SPSV_PERCENT_E Then 'write SPSV%
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSV%(RP)"
                    ' Per-period SPSV% for the E variant.
                    Me.Calc.PrintSPSVpercentRP(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPSV_PERCENT_L Then 'write SPSV%_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSV%(L)(RP)"
                    Me.Calc.PrintSPSVpercentRP(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative SPSV% rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.SPSV_PERCENT_E Then 'write SPSV%
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSV%"
                    Me.Calc.PrintSPSVpercent(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.SPSV_PERCENT_L Then 'write SPSV%_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "SPSV%(L)"
                    Me.Calc.PrintSPSVpercent(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' Pvar%: E/L flag only, with a Total cell.
        If myItems.PVar_PERCENT_E Or myItems.PVar_PERCENT_L Then  'write the PVAR%
            startRow = Me.CurrentRow
            If Me.myReportOptions.Period Then
                If myItems.PVar_PERCENT_E Then 'write PVAR%
                    DestSheet.Cells(CurrentRow, titleCol).Value = "Pvar%(RP)"
                    ' Pvar% E total at Calc.lastperiod.
                    Me.Calc.PrintPVARpercent(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    ' Per-period Pvar%.
                    Me.Calc.PrintPVARpercentRP(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PVar_PERCENT_L Then 'write PVAR%_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "Pvar%(L)(RP)"
                    Me.Calc.PrintPVARpercent(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPVARpercentRP(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
            End If

            ' Cumulative Pvar% rows.
            If Me.myReportOptions.Cumulative Then
                If myItems.PVar_PERCENT_E Then 'write PVAR%
                    DestSheet.Cells(CurrentRow, titleCol).Value = "Pvar%"
                    Me.Calc.PrintPVARpercent(True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPVARpercent(True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                If myItems.PVar_PERCENT_L Then 'write PVAR%_L
                    DestSheet.Cells(CurrentRow, titleCol).Value = "Pvar%(L)"
                    Me.Calc.PrintPVARpercent(False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                    Me.Calc.PrintPVARpercent(False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                    CurrentRow = CurrentRow + 1
                End If
                Me.Createborders(startRow, CurrentRow - 1)
            End If
        End If
        ' IEAC1 has no period rows. The Cumulative test is folded into the block condition, so
        ' borders are drawn whenever any IEAC1 row is written.
        If (myItems.IEAC1_E Or myItems.IEAC1_L) And (Me.myReportOptions.Cumulative) Then                                        'write the IEAC1___________________________
            startRow = Me.CurrentRow
            If myItems.IEAC1_E Then 'write IEAC1
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC1"
                ' IEAC1 total at Calc.lastperiod for the E variant.
                Me.Calc.PrintIEAC1(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                ' Cumulative IEAC1 values across this report's columns.
                Me.Calc.PrintIEAC1(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.IEAC1_L Then 'write IEAC1_L
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC1(L)"
                Me.Calc.PrintIEAC1(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                Me.Calc.PrintIEAC1(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' IEAC2 follows the same cumulative-only pattern as IEAC1.
        If (myItems.IEAC2_E Or myItems.IEAC2_L) And (Me.myReportOptions.Cumulative) Then                                    'write the IEAC2___________________________
            startRow = Me.CurrentRow
            If myItems.IEAC2_E Then 'write IEAC2
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC2"
                ' IEAC2 E total at Calc.lastperiod.
                Me.Calc.PrintIEAC2(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                Me.Calc.PrintIEAC2(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.IEAC2_L Then 'write IEAC2_L
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC2(L)"
                Me.Calc.PrintIEAC2(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                Me.Calc.PrintIEAC2(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)

        End If
        ' IEAC3 follows the same cumulative-only pattern.
        If (myItems.IEAC3_E Or myItems.IEAC3_L) And (Me.myReportOptions.Cumulative) Then                                       'write the IEAC3___________________________
            startRow = Me.CurrentRow
            If myItems.IEAC3_E Then 'write IEAC3
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC3"
                ' IEAC3 E total.
                Me.Calc.PrintIEAC3(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                Me.Calc.PrintIEAC3(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.IEAC3_L Then 'write IEAC3_L
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC3(L)"
                Me.Calc.PrintIEAC3(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                Me.Calc.PrintIEAC3(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)

        End If
        ' IEAC4 follows the same cumulative-only pattern.
        If (myItems.IEAC4_E Or myItems.IEAC4_L) And (Me.myReportOptions.Cumulative) Then                                       'write the IEAC4___________________________
            startRow = Me.CurrentRow
            If myItems.IEAC4_E Then 'write IEAC4
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC4"
                ' IEAC4 E total.
                Me.Calc.PrintIEAC4(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                Me.Calc.PrintIEAC4(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.IEAC4_L Then 'write IEAC4(L)
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC4(L)"
                Me.Calc.PrintIEAC4(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                Me.Calc.PrintIEAC4(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)

        End If                                'Write MEAC
        ' MEAC is cumulative-only, with a Total cell and data columns.
        If (myItems.MEAC_E Or myItems.MEAC_L) And (Me.myReportOptions.Cumulative) Then                                       'write the MEAC___________________________
            startRow = Me.CurrentRow
            If myItems.MEAC_E Then 'write MEAC
                DestSheet.Cells(CurrentRow, titleCol).Value = "MEAC"
                ' MEAC E total at Calc.lastperiod.
                Me.Calc.PrintMEAC(Me.dataType, True, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                ' Cumulative MEAC values.
                Me.Calc.PrintMEAC(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.MEAC_L Then 'write MEAC_L
                DestSheet.Cells(CurrentRow, titleCol).Value = "MEAC(L)"
                Me.Calc.PrintMEAC(Me.dataType, False, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
                Me.Calc.PrintMEAC(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1

            End If
            Me.Createborders(startRow, CurrentRow - 1)

        End If
        ' BAC ignores both Period and Cumulative: when its flag is set, exactly one row is written
        ' and bordered.
        If myItems.BAC Then 'write the BAC
            startRow = Me.CurrentRow
            DestSheet.Cells(CurrentRow, titleCol).Value = "BAC"
            ' BAC total at Calc.lastperiod.
            Me.Calc.PrintBAC(Me.dataType, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
            ' BAC values across this report's columns.
            Me.Calc.PrintBAC(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
            CurrentRow = CurrentRow + 1
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' BAC2 is written the same way as BAC, independent of the period options.
        If myItems.BAC2 Then 'write the BAC2
            startRow = Me.CurrentRow
            DestSheet.Cells(CurrentRow, titleCol).Value = "BAC2"
            ' BAC2 total at Calc.lastperiod.
            Me.Calc.PrintBAC2(Me.dataType, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
            Me.Calc.PrintBAC2(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
            CurrentRow = CurrentRow + 1
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' EAC is one row, written regardless of the Period and Cumulative options.
        If myItems.EAC Then 'write the EAC
            startRow = Me.CurrentRow
            DestSheet.Cells(CurrentRow, titleCol).Value = "EAC"
            ' EAC total at Calc.lastperiod.
            Me.Calc.PrintEAC(Me.dataType, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
            Me.Calc.PrintEAC(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
            CurrentRow = CurrentRow + 1
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' SP is one row, independent of the period options and without a dataType.
        If myItems.SP Then 'write SP
            startRow = Me.CurrentRow
            DestSheet.Cells(CurrentRow, titleCol).Value = "SP"
            Me.Calc.PrintSP(Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
            ' startPeriod and lastperiod here are this instance's fields, the same values written
            ' elsewhere as Me.startPeriod and Me.lastperiod.
            Me.Calc.PrintSP(startPeriod, lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
            CurrentRow = CurrentRow + 1
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' VAC is one row, independent of the period options.
        If myItems.VAC Then 'write the VAC
            startRow = Me.CurrentRow
            DestSheet.Cells(CurrentRow, titleCol).Value = "VAC"
            ' VAC total at Calc.lastperiod.
            Me.Calc.PrintVAC(Me.dataType, Calc.lastperiod, Calc.lastperiod, Me.DestSheet.Cells(CurrentRow, totalCol))
            Me.Calc.PrintVAC(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
            CurrentRow = CurrentRow + 1
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' SS rows exist only when Cumulative is set and carry no Total cell.
        If (myItems.SS_E Or myItems.SS_L) And myReportOptions.Cumulative Then 'write the SS
            startRow = Me.CurrentRow
            If myItems.SS_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "SS"
                ' SS for the E variant across this report's columns.
                Me.Calc.PrintSS(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.SS_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "SS(L)"
                Me.Calc.PrintSS(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' SF: cumulative-only, data columns only.
        If (myItems.SF_E Or myItems.SF_L) And myReportOptions.Cumulative Then 'write the SF
            startRow = Me.CurrentRow
            If myItems.SF_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "SF"
                ' SF for the E variant.
                Me.Calc.PrintSF(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.SF_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "SF(L)"
                Me.Calc.PrintSF(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' ED: cumulative-only, data columns only.
        If (myItems.ED_E Or myItems.ED_L) And myReportOptions.Cumulative Then 'write the ED
            startRow = Me.CurrentRow
            If myItems.ED_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "ED"
                ' ED for the E variant.
                Me.Calc.PrintED(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.ED_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "ED(L)"
                Me.Calc.PrintED(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' BS has a single flag and a single row, written only when Cumulative is set.
        If myItems.BS And myReportOptions.Cumulative Then 'write the BS
            startRow = Me.CurrentRow
            DestSheet.Cells(CurrentRow, titleCol).Value = "BS"
            ' BS values across this report's columns; no Total cell.
            Me.Calc.PrintBS(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
            CurrentRow = CurrentRow + 1
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' BF has a single flag and a single row, cumulative only.
        If myItems.BF And myReportOptions.Cumulative Then 'write the BF
            startRow = Me.CurrentRow
            DestSheet.Cells(CurrentRow, titleCol).Value = "BF"
            ' BF values; no Total cell.
            Me.Calc.PrintBF(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
            CurrentRow = CurrentRow + 1
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' PD has a single flag and a single row, cumulative only.
        If myItems.PD And myReportOptions.Cumulative Then 'write the PD
            startRow = Me.CurrentRow
            DestSheet.Cells(CurrentRow, titleCol).Value = "PD"
            ' PD values; no Total cell.
            Me.Calc.PrintPD(Me.dataType, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
            CurrentRow = CurrentRow + 1
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' ES rows are labelled "(cum)" and written only when Cumulative is set.
        If (myItems.ES_E Or myItems.ES_L) And myReportOptions.Cumulative Then 'write the ES
            startRow = Me.CurrentRow
            If myItems.ES_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "ES(cum)"
                ' ES for the E variant.
                Me.Calc.PrintES(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.ES_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "ES(cum)(L)"
                Me.Calc.PrintES(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' AT has a single flag but always passes True, so only the E form is ever printed.
        If myItems.AT And myReportOptions.Cumulative Then 'write the AT
            startRow = Me.CurrentRow
            DestSheet.Cells(CurrentRow, titleCol).Value = "AT(cum)"
            ' AT values across this report's columns.
            Me.Calc.PrintAT(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
            CurrentRow = CurrentRow + 1
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' ES(Date) rows, cumulative only, E and L variants.
        If (myItems.ESdate_E Or myItems.ESdate_L) And myReportOptions.Cumulative Then 'write the ES(Date)
            startRow = Me.CurrentRow
            If myItems.ESdate_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "ES(Date)"
                ' ES(Date) for the E variant.
                Me.Calc.PrintESDate(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.ESdate_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "ES(Date)(L)"
                Me.Calc.PrintESDate(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' SV(t) rows, cumulative only.
        If (myItems.SVt_E Or myItems.SVt_L) And myReportOptions.Cumulative Then 'write SV(t)
            startRow = Me.CurrentRow
            If myItems.SVt_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "SV(t)"
                ' SV(t) for the E variant.
                Me.Calc.PrintSVt(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.SVt_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "SV(t)(L)"
                Me.Calc.PrintSVt(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' SV(t)% rows, cumulative only.
        If (myItems.SVtPercent_E Or myItems.SVtPercent_L) And myReportOptions.Cumulative Then 'write SV(t)%
            startRow = Me.CurrentRow
            If myItems.SVtPercent_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "SV(t)%"
                ' SV(t)% for the E variant.
                Me.Calc.PrintSVtPercent(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.SVtPercent_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "SV(t)%(L)"
                Me.Calc.PrintSVtPercent(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If


        ' SPI(t) rows, cumulative only.
        If (myItems.SPIt_E Or myItems.SPIt_L) And myReportOptions.Cumulative Then  'write SPI(t)
            startRow = Me.CurrentRow
            If myItems.SPIt_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "SPI(t)"
                ' SPI(t) for the E variant.
                Me.Calc.PrintSPIt(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.SPIt_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "SPI(t)(L)"
                Me.Calc.PrintSPIt(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If

        ' TSPI(PD) rows, cumulative only. The E label has a space before "(PD)" that the L label
        ' lacks.
        If (myItems.TSPIpd_E Or myItems.TSPIpd_L) And myReportOptions.Cumulative Then 'write TSPI(PD)
            startRow = Me.CurrentRow
            If myItems.TSPIpd_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "TSPI (PD)"
                ' TSPI(PD) for the E variant.
                Me.Calc.PrintTSPIpd(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.TSPIpd_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "TSPI(PD)(L)"
                Me.Calc.PrintTSPIpd(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If

        ' TSPI(ED) rows, cumulative only, with the same label spacing as TSPI(PD).
        If (myItems.TSPIed_E Or myItems.TSPIed_L) And myReportOptions.Cumulative Then  'write TSPI(ED)
            startRow = Me.CurrentRow
            If myItems.TSPIed_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "TSPI (ED)"
                ' TSPI(ED) for the E variant.
                Me.Calc.PrintTSPIed(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.TSPIed_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "TSPI(ED)(L)"
                Me.Calc.PrintTSPIed(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' VAC(t) rows, cumulative only.
        If (myItems.VACt_E Or myItems.VACt_L) And myReportOptions.Cumulative Then  'write VAC(t)
            startRow = Me.CurrentRow
            If myItems.VACt_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "VAC(t)"
                ' VAC(t) for the E variant.
                Me.Calc.PrintVACt(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.VACt_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "VAC(t)(L)"
                Me.Calc.PrintVACt(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' IEACt rows appear under the label "IEAC1(Days)", cumulative only.
        If (myItems.IEACt_E Or myItems.IEACt_L) And myReportOptions.Cumulative Then  'write IEAC1t(Days)
            startRow = Me.CurrentRow
            If myItems.IEACt_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC1(Days)"
                ' IEACt for the E variant.
                Me.Calc.PrintIEACt(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.IEACt_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC1(Days)(L)"
                Me.Calc.PrintIEACt(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' IEACTdate rows, labelled "IEAC1(t)(Date)", cumulative only.
        If (myItems.IEACTdate_E Or myItems.IEACTdate_L) And myReportOptions.Cumulative Then 'write IEAC1(t)(Date)
            startRow = Me.CurrentRow
            If myItems.IEACTdate_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC1(t)(Date)"
                ' IEACTdate for the E variant.
                Me.Calc.PrintIEACTdate(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.IEACTdate_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC1(t)(Date)(L)"
                Me.Calc.PrintIEACTdate(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' IEAC1(t) rows, cumulative only.
        If (myItems.IEAC1t_E Or myItems.IEAC1t_L) And myReportOptions.Cumulative Then 'write IEAC1(t)
            startRow = Me.CurrentRow
            If myItems.IEAC1t_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC1(t)"
                ' IEAC1(t) for the E variant.
                Me.Calc.PrintIEAC1t(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.IEAC1t_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC1(t)(L)"
                Me.Calc.PrintIEAC1t(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' IEAC2(t) rows, cumulative only.
        If (myItems.IEAC2t_E Or myItems.IEAC2t_L) And myReportOptions.Cumulative Then 'write IEAC2(t)
            startRow = Me.CurrentRow
            If myItems.IEAC2t_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC2(t)"
                ' IEAC2(t) for the E variant.
                Me.Calc.PrintIEAC2t(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.IEAC2t_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC2(t)(L)"
                Me.Calc.PrintIEAC2t(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' IEAC3(t) rows, cumulative only.
        If (myItems.IEAC3t_E Or myItems.IEAC3t_L) And myReportOptions.Cumulative Then 'write IEAC3(t)
            startRow = Me.CurrentRow
            If myItems.IEAC3t_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC3(t)"
                ' IEAC3(t) for the E variant.
                Me.Calc.PrintIEAC3t(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.IEAC3t_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC3(t)(L)"
                Me.Calc.PrintIEAC3t(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' IEAC4(t) rows, cumulative only.
        If (myItems.IEAC4t_E Or myItems.IEAC4t_L) And myReportOptions.Cumulative Then 'write IEAC4(t)
            startRow = Me.CurrentRow
            If myItems.IEAC4t_E Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC4(t)"
                ' IEAC4(t) for the E variant.
                Me.Calc.PrintIEAC4t(Me.dataType, True, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            If myItems.IEAC4t_L Then
                DestSheet.Cells(CurrentRow, titleCol).Value = "IEAC4(t)(L)"
                Me.Calc.PrintIEAC4t(Me.dataType, False, Me.startPeriod, Me.lastperiod, Me.DestSheet.Cells(CurrentRow, dataCol))
                CurrentRow = CurrentRow + 1
            End If
            Me.Createborders(startRow, CurrentRow - 1)
        End If
        ' Runs after every block, so any final processing in the base report sees all rows
        ' written, including when no flag was set and no rows were added.
        Me.FinishReport()
    End Sub
    ''' <summary>
    ''' Draws thin borders over three separate ranges for rows firstRow to lastRow: column 1, column
    ''' 2 and the block of period columns. Bordering them separately gives each part its own
    ''' outline.
    ''' </summary>
    Private Overloads Sub Createborders(ByVal firstRow As Integer, ByVal lastRow As Integer)
        Dim itemRange As Excel.Range
        ' Label column range. Column 1 is literal here, matching titleCol only while that constant
        ' stays 1.
        itemRange = Me.DestSheet.Range(Me.DestSheet.Cells(firstRow, 1), Me.DestSheet.Cells(lastRow, 1))
        bordercells(itemRange, Excel.XlBorderWeight.xlThin)
        ' Total column range, bordered even for measures that leave the Total cell empty.
        itemRange = Me.DestSheet.Range(Me.DestSheet.Cells(firstRow, 2), Me.DestSheet.Cells(lastRow, 2))
        bordercells(itemRange, Excel.XlBorderWeight.xlThin)
        ' The period block is lastperiod - startPeriod + 1 columns wide, starting at dataCol. For
        ' periods 0 to 12 it spans columns 3 to 15. A status report, where both ends are
        ' statusPeriod0, gets only column 3.
        itemRange = Me.DestSheet.Range(Me.DestSheet.Cells(firstRow, dataCol), Me.DestSheet.Cells(lastRow, dataCol + Me.lastperiod - Me.startPeriod))
        bordercells(itemRange, Excel.XlBorderWeight.xlThin)
    End Sub

    ''' <summary>
    ''' Prepares the sheet before Finish appends rows. The order matters: the worksheet must exist
    ''' before headings, the split and dates are written to it.
    ''' </summary>
    Public Overrides Sub Setup()
        CreateWorkSheets()
        CreateHeadings()
        ' Splits the window at the header row and column 2, so the labels, totals and dates stay
        ' visible while scrolling.
        splitWindow(DestSheet, FirstRow, 2)
        ' The first measure row is 9, directly under the date row. Finish writes from here and
        ' moves CurrentRow down one row per measure.
        CurrentRow = FirstRow + 1
        ' Writes the period dates across row 8 from dataCol, over the same startPeriod to
        ' lastperiod range that Finish fills and Createborders borders.
        Me.CreateDates(FirstRow, dataCol, startPeriod, lastperiod)
        DestSheet.Cells(FirstRow, totalCol).Value = "Total"
        ' Header cell for the Total column, formatted with the same helper used for header cells.
        formatCells(DestSheet.Cells(FirstRow, totalCol), 1)
    End Sub

    ''' <summary>
    ''' Stores the value type and its item selection, then chooses between status-report mode and
    ''' custom-report mode from the options. That choice decides the sheet name and the period range
    ''' used by Setup, Finish and Createborders.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, _
    ByVal Calc As Calculation, ByVal DestBook As Excel.Workbook, _
    ByVal reportoptions As CustomDataReportOptions, ByVal datatype As valueType)

        ' The base constructor runs first, so GlobalReportOpts, read further down, is already set.
        MyBase.New(GlobalOptions, Calc, DestBook)
        Me.dataType = datatype
        Me.myReportOptions = reportoptions
        ' Can be Nothing if no selection exists for datatype; Finish then fails at its first flag
        ' test. initialise only constructs reports for types whose lookup is non-Nothing.
        Me.myItems = myReportOptions.Item(datatype)
        Me.HideGridlines = False
        ' A status report shows a single period column: startPeriod and lastperiod both become
        ' Calc.statusPeriod0.
        If myReportOptions.StatusReport Then
            Me.ReportName = "Status Report"
            Me.DestSheetName = "SR"
            ' The Calc parameter is used here; it is the same object passed to the base
            ' constructor.
            Me.startPeriod = Calc.statusPeriod0
            Me.lastperiod = Calc.statusPeriod0
        Else
            Me.ReportName = "Custom Data Report"
            Me.DestSheetName = "CDR"
            Me.startPeriod = 0
            lastperiod = Calc.lastperiod
        End If
        ' With investment analysis on, the rates text is appended to the name after a colon. For
        ' example, "Custom Data Report" becomes "Custom Data Report: " followed by the rates.
        If Me.GlobalReportOpts.InvestmentAnalysis Then
            ReportName = ReportName & ": " & InvestmentAnalysisRates()
        End If
        ' The value-type suffix is added after the optional rates text, and FinaliseReportName
        ' runs last, once every part of the name is in place.
        AppendDataTypeSuffix(datatype)
        FinaliseReportName()
    End Sub

End Class
