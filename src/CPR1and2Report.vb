' Builds an Excel worksheet in the Contract Performance Report layout from a Calculation's task
' figures and project totals. It produces format 1 (work breakdown structure) or, when the options
' select CA, format 2. Initialise must run first: it creates the sheet, writes the contract header
' block and the three-section column headings, and points currentrow at the first data row. The
' caller then calls addTask once per task; each call writes one row and advances currentrow and
' the progress bar. finish then closes the table with project totals and an eight-row footer of
' indirect amounts, sums and row-by-row formulas. All three methods walk the same column order
' through the shared column cursor, so a column added to one must be added to the others.
Imports Microsoft.Office.Interop.Excel

Class CPR1and2Report

    Const CAcol As Integer = 3
    Const DataHeadingStart As Integer = 7
    ''' <summary>
    ''' Serves twice: as the first detail row, since headings take rows 1 to 10, and as column 11 in
    ''' the header block, where the program name and contract price boxes start.
    ''' </summary>
    Const DataStart As Integer = 11
    ''' <summary>
    ''' Options kept from Initialise; finish reads the indirect-cost amounts and their estimated
    ''' counterparts from it.
    ''' </summary>
    Dim myopts As Dod1Options
    ''' <summary>
    ''' Overwritten from the options in Initialise; True names the sheet CPR2 and gives it the
    ''' format 2 title, False gives CPR1 and the format 1 title.
    ''' </summary>
    Public byCA As Boolean
    Dim inputForm As frmCrossTab
    Dim progressForm As frmProgress
    Dim detailrows As Integer
    ''' <summary>
    ''' First detail row, set to DataStart by Initialise; finish borders each column from here down
    ''' to endrow.
    ''' </summary>
    Dim startrow As Integer

    ''' <summary>
    ''' Worksheet being filled; created by Initialise and written by every other method, so none of
    ''' them may run before it.
    ''' </summary>
    Public destreport As Microsoft.Office.Interop.Excel.Worksheet

    ''' <summary>
    ''' Last detail row, computed by finish as currentrow minus one once all addTask calls are done.
    ''' </summary>
    Dim endrow As Integer

    ''' <summary>
    ''' Read by Initialise as the progress window title, so a caller sets it before calling
    ''' Initialise.
    ''' </summary>
    Public heading As String
    ''' <summary>
    ''' Row the next write goes to: starts at DataStart, moves down one per addTask, and in finish
    ''' is the first footer row (TOTAL PMB).
    ''' </summary>
    Dim currentrow As Integer
    Dim lastperiod As Integer
    ''' <summary>
    ''' Source of the figures: finish prints the project totals from it and Initialise takes the
    ''' status period, task count and header texts from it.
    ''' </summary>
    Dim calc As Calculation

    ''' <summary>
    ''' First and last column of each heading section (report period, cumulative, at completion),
    ''' filled by Initialise and used to span the section captions in row 7.
    ''' </summary>
    Dim columnStartsec1 As Integer
    Dim columnEndsec1 As Integer
    Dim columnStartsec2 As Integer
    Dim columnEndsec2 As Integer
    Dim columnStartsec3 As Integer
    Dim columnEndsec3 As Integer

    ''' <summary>
    ''' Status period passed to every per-period Print call; Initialise clamps it so it is never
    ''' below -1.
    ''' </summary>
    Dim reportPeriod As Integer
    ''' <summary>
    ''' Column cursor shared by addTask and finish: each Print call writes at it and then moves it
    ''' right by one, so the position of every column depends on the calls before it.
    ''' </summary>
    Dim column As Integer

    Dim CAColl As OBSCollection
    Dim startperiod As Integer

    ''' <summary>
    ''' Report type from the cost options. Two tests drive the layout: EV_E or EVR_E selects
    ''' captions without the (L) suffix and passes True as the flag argument to the Print calls;
    ''' EVR_E or EVR_L adds the PSP, ESP, SPSV, SP, PP, P and PVar columns.
    ''' </summary>
    Dim reportfield As DOD1Type
    ''' <summary>
    ''' Writes the footer below the last task row: eight labelled rows, the project totals from calc
    ''' in the first, and per column a mix of typed amounts, SUM subtotals, and row-by-row
    ''' difference and ratio formulas. It reads startrow, currentrow and reportPeriod, so Initialise
    ''' and the addTask calls must have run. It ends by closing the progress window, so it is the
    ''' last call on the report.
    ''' </summary>
    Sub finish()

        ' These locals hold the column numbers of earlier columns so later variance and percentage
        ' formulas can refer to them; most are reassigned when the cumulative section starts.
        Dim indirectcolumn As Integer
        Dim eav As Integer
        Dim ercrp As Integer
        Dim estrp As Integer
        Dim varestrp As Integer
        Dim percentestrp As Integer
        Dim varescrp As Integer
        Dim bac As Integer
        Dim eac As Integer
        Dim vac As Integer
        Dim sppercent As Integer
        Dim pvar As Integer
        Dim pvarpercent As Integer
        Dim pvarcol As Integer

        ' currentrow already points one row past the last task, so the footer starts there and
        ' endrow is the row above it.
        endrow = currentrow - 1
        column = 1
        ' The eight labels sit at offsets 0 to 7 from currentrow. These offsets are the indices of
        ' the Boolean arrays passed to FooterBoxes, PercentBoxes and VarianceBoxes, so index 5 is
        ' SUBTOTAL and 7 is TOTAL.
        destreport.Cells(currentrow, column).value = "TOTAL PMB"
        destreport.Cells(currentrow, column).Font.Bold = True
        destreport.Cells(currentrow + 1, column).value = "OVERHEAD"
        destreport.Cells(currentrow + 1, column).Font.Bold = True
        destreport.Cells(currentrow + 2, column).value = "COST OF MONEY"
        destreport.Cells(currentrow + 2, column).Font.Bold = True
        destreport.Cells(currentrow + 3, column).value = "GENERAL ADMINISTRATIVE"
        destreport.Cells(currentrow + 3, column).Font.Bold = True
        destreport.Cells(currentrow + 4, column).value = "UNDISTRIBUTED BUDGET"
        destreport.Cells(currentrow + 4, column).Font.Bold = True
        destreport.Cells(currentrow + 5, column).value = "SUBTOTAL"
        destreport.Cells(currentrow + 5, column).Font.Bold = True
        destreport.Cells(currentrow + 6, column).value = "MANAGEMENT RESERVE"
        destreport.Cells(currentrow + 6, column).Font.Bold = True
        destreport.Cells(currentrow + 7, column).value = "TOTAL"
        destreport.Cells(currentrow + 7, column).Font.Bold = True

        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        ' Column 1 already holds the labels, so FooterBoxes finds no empty cell here and only
        ' draws borders.
        FooterBoxes(currentrow, column, {True, True, True, True, True, True, True, True})

        column += 1
        ' Columns 2 and 3 (WBS and the CA caption column) are bordered as one block and all their
        ' footer cells are shaded, since they carry no amounts.
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column + 1)), 2)
        FooterBoxes(currentrow, column, {False, False, False, False, False, False, False, False})
        FooterBoxes(currentrow, column + 1, {False, False, False, False, False, False, False, False})
        ' Column 4 is the first amount column, matching columnStartsec1 in Initialise and the
        ' column = 4 start in addTask.
        column += 2
        ' Each calc Print writes the project total for its measure into the TOTAL PMB row; the
        ' FooterBoxes call after it fills or shades the seven rows below.
        calc.PrintPVrp(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        ' This pattern leaves rows 1 to 3 as empty formatted cells for typed amounts and gives
        ' SUBTOTAL (index 5) and TOTAL (index 7) SUM formulas. UNDISTRIBUTED BUDGET and MANAGEMENT
        ' RESERVE (indices 4 and 6) are shaded.
        FooterBoxes(currentrow, column, {True, True, True, True, False, True, False, True})

        ' indirectcolumn keeps the PV column for the SV and SV% formulas below.
        indirectcolumn = column
        column += 1
        ' The flag argument is True for EV_E and EVR_E, the same test that picks captions without
        ' (L) in Initialise.
        calc.PrintEVrp(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        FooterBoxes(currentrow, column, {True, True, True, True, False, True, False, True})
        ' eav keeps the EV column; ercrp below keeps the AC column.
        eav = column
        column += 1
        calc.PrintACrp(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        FooterBoxes(currentrow, column, {True, True, True, True, False, True, False, True})
        ercrp = column
        column += 1
        ' Only EVR report types have PSP and ESP columns; estrp keeps the PSP column and
        ' percentestrp the ESP column for the SPSV formulas.
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            calc.PrintPSPrp(reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            FooterBoxes(currentrow, column, {True, True, True, True, False, True, False, True})
            estrp = column
            column += 1
            calc.PrintESPrp((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            FooterBoxes(currentrow, column, {True, True, True, True, False, True, False, True})
            percentestrp = column
            column += 1
        End If
        calc.PrintSVRP(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        ' Rows 1 to 7 of the SV column become EV minus PV on each row. For example, with EV_E and
        ' currentrow 20, PV is column 4 and EV column 5, so the OVERHEAD row gets =E21-D21 when
        ' col2Str gives column letters. Because SUBTOTAL and TOTAL get differences here,
        ' FooterBoxes finds them filled and does not replace them with sums.
        VarianceBoxes(currentrow, column, eav, indirectcolumn, {True, True, True, True, False, True, False, True})
        varestrp = column
        column += 1
        calc.PrintCVrp(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        ' CV rows are EV minus AC, row by row.
        VarianceBoxes(currentrow, column, eav, ercrp, {True, True, True, True, False, True, False, True})
        varescrp = column
        column += 1
        calc.PrintSVPercentRP(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        ' SV% rows are SV divided by PV; PercentBoxes writes 0 where the PV cell is 0.
        PercentBoxes(currentrow, column, varestrp, indirectcolumn, {True, True, True, True, False, True, False, True})
        column += 1
        calc.PrintCVPercentRP(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        ' CV% rows are CV divided by EV.
        PercentBoxes(currentrow, column, varescrp, eav, {True, True, True, True, False, True, False, True})
        column += 1
        ' SPSV rows are ESP minus PSP, and SPSV% rows are SPSV divided by PSP; sppercent holds the
        ' SPSV column between the two.
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            calc.PrintSPSVrp((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            VarianceBoxes(currentrow, column, percentestrp, estrp, {True, True, True, True, False, True, False, True})
            sppercent = column
            column += 1
            calc.PrintSPSVpercentRP((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            PercentBoxes(currentrow, column, sppercent, estrp, {True, True, True, True, False, True, False, True})
            column += 1
        End If
        ' The cumulative section repeats the report-period pattern. The column-holding locals are
        ' reassigned as it goes, so the formulas that follow point at cumulative columns, not
        ' report-period ones.
        calc.PrintPV(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        FooterBoxes(currentrow, column, {True, True, True, True, False, True, False, True})
        indirectcolumn = column
        column += 1
        calc.PrintEV(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        FooterBoxes(currentrow, column, {True, True, True, True, False, True, False, True})
        eav = column
        column += 1
        calc.PrintAC(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        FooterBoxes(currentrow, column, {True, True, True, True, False, True, False, True})
        ercrp = column
        column += 1
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            calc.PrintPSP(reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            FooterBoxes(currentrow, column, {True, True, True, True, False, True, False, True})
            estrp = column
            column += 1
            calc.PrintESP((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            FooterBoxes(currentrow, column, {True, True, True, True, False, True, False, True})
            percentestrp = column
            column += 1
        End If
        calc.PrintSV(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        VarianceBoxes(currentrow, column, eav, indirectcolumn, {True, True, True, True, False, True, False, True})
        varestrp = column
        column += 1
        calc.PrintCV(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        VarianceBoxes(currentrow, column, eav, ercrp, {True, True, True, True, False, True, False, True})
        varescrp = column
        column += 1
        calc.PrintSVPercent(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        PercentBoxes(currentrow, column, varestrp, indirectcolumn, {True, True, True, True, False, True, False, True})
        column += 1
        calc.PrintCVPercent(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        PercentBoxes(currentrow, column, varescrp, eav, {True, True, True, True, False, True, False, True})
        column += 1
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            calc.PrintSPSV((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            VarianceBoxes(currentrow, column, percentestrp, estrp, {True, True, True, True, False, True, False, True})
            sppercent = column
            column += 1
            calc.PrintSPSVpercent((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            PercentBoxes(currentrow, column, sppercent, estrp, {True, True, True, True, False, True, False, True})
            column += 1
        End If

        ' At-completion totals pass calc.lastperiod as both period arguments, whereas the two
        ' sections before pass reportPeriod.
        calc.PrintBAC(valueType.typeCost, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        ' FooterBoxes runs before the amounts are written, so rows 1 to 4 and 6 are still empty
        ' and get cost formatting. The SUM formulas it puts in rows 5 and 7 then pick up the
        ' amounts written next.
        FooterBoxes(currentrow, column, {True, True, True, True, True, True, True, True})
        bac = column
        ' Overhead, cost of money, general administrative and undistributed budget go into rows 1
        ' to 4, and management reserve into row 6; the EAC column below takes the Est
        ' counterparts.
        destreport.Cells(currentrow + 1, column).value = myopts.Overhead
        destreport.Cells(currentrow + 2, column).value = myopts.CostOfMoney
        destreport.Cells(currentrow + 3, column).value = myopts.GeneralAdmin
        destreport.Cells(currentrow + 4, column).value = myopts.UndistributedBudget
        destreport.Cells(currentrow + 6, column).value = myopts.ManagementReserve
        ' Replaces the PROJECT BUDGET cell B6 with a reference to the BAC column's TOTAL row. For
        ' example, with EV_E the BAC column is 18, so with currentrow 20 the formula is =R27 when
        ' col2Str gives letters. K6, and H6 when the target profit is a percentage, are formulas
        ' on B6 and follow it.
        destreport.Cells(6, 2).Formula = "=" & col2Str(column) & CStr(currentrow + 7)
        column += 1
        calc.PrintEAC(valueType.typeCost, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        FooterBoxes(currentrow, column, {True, True, True, True, True, True, True, True})
        eac = column
        destreport.Cells(currentrow + 1, column).value = myopts.EstOverhead
        destreport.Cells(currentrow + 2, column).value = myopts.EstCostOfMoney
        destreport.Cells(currentrow + 3, column).value = myopts.EstGeneralAdmin
        destreport.Cells(currentrow + 4, column).value = myopts.EstUndistributedBudget
        destreport.Cells(currentrow + 6, column).value = myopts.EstManagementReserve
        ' ESTIMATED PRICE in M6 becomes the EAC column's TOTAL row plus the target profit or fee
        ' in H6.
        destreport.Cells(6, 13).Formula = "=" & col2Str(column) & CStr(currentrow + 7) & "+H6"
        column += 1
        ' The SP column number goes into sppercent, replacing the cumulative SPSV column, because
        ' the PP formulas below subtract from it.
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            calc.PrintSP(calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            FooterBoxes(currentrow, column, {True, True, True, True, True, True, True, True})
            sppercent = column
            column += 1
        End If

        ' VAC rows are BAC minus EAC on all seven rows below the total, including the typed
        ' indirect amounts; the next column divides VAC by BAC.
        calc.PrintVAC(valueType.typeCost, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        VarianceBoxes(currentrow, column, bac, eac, {True, True, True, True, True, True, True, True})
        vac = column
        column += 1
        calc.PrintVACpercent(valueType.typeCost, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, column))
        bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
        PercentBoxes(currentrow, column, vac, bac, {True, True, True, True, True, True, True, True})
        column += 1
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            ' PP rows 1 to 3, SUBTOTAL and TOTAL are SP minus BAC; pvar keeps the PP column.
            calc.PrintPP((reportfield = DOD1Type.EVR_E), calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            VarianceBoxes(currentrow, column, sppercent, bac, {True, True, True, True, False, True, False, True})
            pvar = column
            column += 1
            ' For P and PVAR only the first footer row is bordered. VarianceBoxes writes no
            ' formulas because rows 1 to 7 are False, and FooterBoxes shades them. The P column is
            ' kept in pvarpercent.
            calc.PrintP((reportfield = DOD1Type.EVR_E), calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            VarianceBoxes(currentrow, column, sppercent, eac, {True, False, False, False, False, False, False, False})
            pvarpercent = column
            column += 1
            calc.PrintPVAR((reportfield = DOD1Type.EVR_E), calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            VarianceBoxes(currentrow, column, pvarpercent, pvar, {True, False, False, False, False, False, False, False})
            pvarcol = column
            column += 1

            ' PVAR% rows divide the PVAR column by the PP column, giving 0 where the PP cell is 0.
            calc.PrintPVARpercent((reportfield = DOD1Type.EVR_E), calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, column))
            bordercells(destreport.Range(destreport.Cells(startrow, column), destreport.Cells(endrow, column)), 2)
            PercentBoxes(currentrow, column, pvarcol, pvar, {True, True, True, True, False, True, False, True})
            column += 1
        End If


        ' Initialise set the maximum to one more than the task count, so this fills the step left
        ' over after the last addTask.
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
        Misc.addPageHeaders(destreport.PageSetup, calc.projectname, True, destreport)
        ' Column widths are fitted only after all values and formulas are in place.
        destreport.Columns.AutoFit()
        ' The progress window is closed here, so finish is the final call on this object.
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)


    End Sub
    ''' <summary>
    ''' Fills the three label columns of the current row with the task name, WBS and ReportingField,
    ''' each passed through formatCells.
    ''' </summary>
    Private Sub createTaskLine(ByRef currenttask As PeriodDataBase)

        destreport.Cells(currentrow, 1).value = currenttask.task_Renamed
        formatCells(destreport.Cells(currentrow, 1), 32)
        destreport.Cells(currentrow, 2).value = currenttask.WBS
        formatCells(destreport.Cells(currentrow, 2), 32)
        destreport.Cells(currentrow, 3).value = currenttask.ReportingField
        formatCells(destreport.Cells(currentrow, 3), 32)

    End Sub

    ''' <summary>
    ''' Writes one task's figures across the current row in the column order Initialise laid out and
    ''' finish repeats. It then steps the progress bar and moves currentrow down. It must be called
    ''' after Initialise and before finish. With EV_E the row spans columns 4 to 21, and with EVR_E
    ''' or EVR_L columns 4 to 34.
    ''' </summary>
    Sub addTask(ByRef currenttask As PeriodDataBase)

        createTaskLine(currenttask)
        ' Amounts start in column 4, after the three label columns written by createTaskLine.
        column = 4

        currenttask.PrintPVrp(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column += 1
        currenttask.PrintEVrp(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column += 1
        currenttask.PrintACrp(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column += 1
        ' PSP and ESP exist only for EVR types, so the column after AC holds either PSP or SV.
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            currenttask.PrintPSPrp(reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            column += 1
            currenttask.PrintESPrp((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            column += 1
        End If
        currenttask.PrintSVRP(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column += 1
        currenttask.PrintCVrp(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))

        column += 1
        currenttask.PrintSVPercentRP(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column += 1
        currenttask.PrintCVPercentRP(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column += 1
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            currenttask.PrintSPSVrp((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            column += 1
            currenttask.PrintSPSVpercentRP((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            column += 1
        End If
        ' The cumulative section starts here at columnStartsec2: column 11 when PSP and ESP are
        ' absent, 15 when present.
        currenttask.PrintPV(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column += 1
        currenttask.PrintEV(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))


        column += 1
        currenttask.PrintAC(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column += 1
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            currenttask.PrintPSP(reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            column += 1
            currenttask.PrintESP((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))

            column += 1
        End If
        currenttask.PrintSV(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))

        column += 1
        currenttask.PrintCV(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))

        column += 1
        currenttask.PrintSVPercent(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column += 1
        currenttask.PrintCVPercent(valueType.typeCost, (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column += 1
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            currenttask.PrintSPSV((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            column += 1
            currenttask.PrintSPSVpercent((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            column += 1
        End If

        ' Per-task at-completion values pass reportPeriod as both period arguments, while finish
        ' passes calc.lastperiod for the project totals.
        currenttask.PrintBAC(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))

        column += 1
        currenttask.PrintEAC(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
        column += 1
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            currenttask.PrintSP(reportPeriod, reportPeriod, destreport.Cells(currentrow, column))

            column += 1
        End If

        currenttask.PrintVAC(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))

        column += 1
        currenttask.PrintVACpercent(valueType.typeCost, reportPeriod, reportPeriod, destreport.Cells(currentrow, column))

        column += 1
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            currenttask.PrintPP((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))

            column += 1
            currenttask.PrintP((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))

            column += 1
            currenttask.PrintPVAR((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))
            column += 1
            currenttask.PrintPVARpercent((reportfield = DOD1Type.EVR_E), reportPeriod, reportPeriod, destreport.Cells(currentrow, column))

            column += 1

        End If
        ' Stepping the bar once per task and moving currentrow on puts the next task, or finish's
        ' footer, on a fresh row.
        progressForm.ProgressBar1.PerformStep()
        currentrow = currentrow + 1
    End Sub ' addtask

    ''' <summary>
    ''' Sets up a new report: stores the options and calculation, adds the sheet to destbook and
    ''' opens the progress window. It writes the contract header block in rows 1 to 6 and the column
    ''' headings in rows 7 to 10, and leaves currentrow at the first data row. It assigns True to
    ''' its result at the end and no other value.
    ''' </summary>
    Function Initialise(ByVal opts As Dod1Options, ByRef destbook As Microsoft.Office.Interop.Excel.Workbook, ByRef currentCalculation As Calculation) As Boolean
        Dim ac_col As Integer
        Dim vartoreportpercent1 As Integer
        Dim vartoreportpercent2 As Integer
        myopts = opts
        ' reportfield comes from the cost-type options and decides which optional columns and (L)
        ' suffixes every later step uses.
        reportfield = opts(valueType.typeCost).reportType
        byCA = opts.CA

        If byCA = False Then
            destreport = addWorksheet(destbook, "CPR1")
        Else
            destreport = addWorksheet(destbook, "CPR2")
        End If

        ' With hasSharepoint set, the new sheet is added to the workbook's ServerViewableItems.
        If hasSharepoint Then
            destbook.ServerViewableItems.Add(destreport)
        End If


        calc = currentCalculation
        lastperiod = calc.lastperiod
        CAColl = calc.GetCACollection
        ' The progress maximum is calculatedTasks plus one: each addTask call steps once and
        ' finish jumps to the maximum.
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(heading)
        progressForm.Show()
        progressForm.ProgressBar1.Maximum = calc.calculatedTasks + 1
        progressForm.ProgressBar1.Step = 1
        ' Status periods below -1 are raised to -1, so -4 becomes -1; -1 and above pass unchanged.
        reportPeriod = calc.realStatusPeriod
        If reportPeriod < -1 Then reportPeriod = -1
        detailrows = currentCalculation.calculatedTasks

        If byCA Then
            destreport.Cells(1, 1).value = "CONTRACT PERFORMANCE REPORT - FUNCTIONAL CATEGORIES – FORMAT 2"
        Else
            destreport.Cells(1, 1).value = "CONTRACT PERFORMANCE REPORT - WORK BREAKDOWN STRUCTURE - FORMAT 1"
        End If
        ' The title spans columns 1 to 21, the width of the layout without the PSP and ESP
        ' columns.
        mergeCells(destreport.Range(destreport.Cells(1, 1), destreport.Cells(1, 21)))
        bordercells(destreport.Range(destreport.Cells(1, 1), destreport.Cells(1, 21)), 2)
        destreport.Cells(1, 1).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(2, 1).value = "CONTRACTOR:"
        destreport.Cells(2, 2).value = opts.common.Contractor
        mergeCells(destreport.Range(destreport.Cells(2, 2), destreport.Cells(2, 6)))
        destreport.Cells(3, 1).value = "Location:"
        destreport.Cells(3, 2).value = opts.common.Location
        mergeCells(destreport.Range(destreport.Cells(3, 2), destreport.Cells(3, 6)))
        bordercells(destreport.Range(destreport.Cells(2, 1), destreport.Cells(3, 6)), 2)

        ' At most one box gets an X. Production gives DEVELOPMENT [ ] and PRODUCTION [X], and any
        ' phase other than the two leaves both blank.
        destreport.Cells(4, 1).value = "DEVELOPMENT [" & CStr(IIf(opts.common.phase = DoDProjectPhase.Development, "X", " ")) & "]"
        destreport.Cells(4, 2).value = "PRODUCTION [" & CStr(IIf(opts.common.phase = DoDProjectPhase.Production, "X", " ")) & "]"

        mergeCells(destreport.Range(destreport.Cells(4, 2), destreport.Cells(4, 6)))


        destreport.Cells(4, 1).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(4, 2).HorizontalAlignment = Constants.xlCenter

        bordercells(destreport.Range(destreport.Cells(4, 1), destreport.Cells(4, 6)), 2)

        destreport.Cells(2, 7).value = "CONTRACT TYPE/NUMBER"
        destreport.Cells(3, 7).value = opts.common.contractNumber
        mergeCells(destreport.Range(destreport.Cells(2, 7), destreport.Cells(2, 10)))
        mergeCells(destreport.Range(destreport.Cells(3, 7), destreport.Cells(4, 10)))
        destreport.Cells(2, 7).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(3, 7).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(2, 7), destreport.Cells(4, 10)), 2)

        ' DataStart is used here as column 11, not as a row.
        destreport.Cells(2, DataStart).value = "PROGRAM NAME/NUMBER"
        destreport.Cells(3, DataStart).value = opts.common.programNumber
        mergeCells(destreport.Range(destreport.Cells(2, DataStart), destreport.Cells(2, 13)))
        mergeCells(destreport.Range(destreport.Cells(3, DataStart), destreport.Cells(4, 13)))
        destreport.Cells(2, DataStart).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(3, DataStart).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(2, DataStart), destreport.Cells(4, 13)), 2)

        destreport.Cells(2, 14).value = "SIGNATURE"
        destreport.Cells(3, 14).value = "TITLE"
        destreport.Cells(4, 14).value = "DATE"

        mergeCells(destreport.Range(destreport.Cells(2, 14), destreport.Cells(2, 19)))
        mergeCells(destreport.Range(destreport.Cells(3, 14), destreport.Cells(3, 19)))
        mergeCells(destreport.Range(destreport.Cells(4, 14), destreport.Cells(4, 19)))

        bordercells(destreport.Range(destreport.Cells(2, 14), destreport.Cells(4, 19)), 2)

        destreport.Cells(2, 20).value = "REPORT PERIOD"
        ' The period reads from the first day of the status date's period, taken from the
        ' calculation type, to the status date in the row below.
        destreport.Cells(3, 20).value = FormatDate(calc.CalculationType.getFirstPeriodDay(calc.statusdate)) & " to"
        destreport.Cells(4, 20).value = calc.statusdate
        formatdaterange(destreport.Cells(4, 20))
        mergeCells(destreport.Range(destreport.Cells(2, 20), destreport.Cells(2, 21)))
        mergeCells(destreport.Range(destreport.Cells(3, 20), destreport.Cells(3, 21)))
        mergeCells(destreport.Range(destreport.Cells(4, 20), destreport.Cells(4, 21)))

        destreport.Cells(2, 20).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(3, 20).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(4, 20).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(2, 20), destreport.Cells(4, 21)), 2)

        destreport.Cells(5, 1).value = "QUANTITY"
        destreport.Cells(6, 1).value = myopts.budgetQuantity
        formatQtyRange(destreport.Cells(6, 1))
        destreport.Cells(5, 1).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(6, 1).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(5, 1), destreport.Cells(6, 1)), 2)

        destreport.Cells(5, 2).value = "PROJECT BUDGET"
        ' finish later overwrites this cell with a formula pointing at the BAC total row.
        destreport.Cells(6, 2).value = "xxxx"
        formatcostrange(destreport.Cells(6, 2))

        mergeCells(destreport.Range(destreport.Cells(5, 2), destreport.Cells(5, 4)))
        mergeCells(destreport.Range(destreport.Cells(6, 2), destreport.Cells(6, 4)))

        destreport.Cells(5, 2).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(6, 2).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(5, 2), destreport.Cells(6, 4)), 2)
        destreport.Cells(5, 5).value = "EST. COST OF AUTH.UNPRICED WORK"
        destreport.Cells(6, 5).value = myopts.CostOfUnpricedWork
        formatcostrange(destreport.Cells(6, 5))
        mergeCells(destreport.Range(destreport.Cells(5, 5), destreport.Cells(5, 7)))
        mergeCells(destreport.Range(destreport.Cells(6, 5), destreport.Cells(6, 7)))

        destreport.Cells(5, 5).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(6, 5).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(5, 5), destreport.Cells(6, 7)), 2)
        destreport.Cells(5, 8).value = "TARGET PROFIT/FEE"
        ' With a percentage target profit, H6 is a formula on B6, so targetProfit 8 gives
        ' =B6*0.08; otherwise the amount itself is stored.
        If opts.UsePercentForTargetProfit Then
            destreport.Cells(6, 8).Formula = "=B6*" & CStr(opts.targetProfit / 100)
        Else
            destreport.Cells(6, 8).Formula = opts.targetProfit
        End If
        formatcostrange(destreport.Cells(6, 8))
        mergeCells(destreport.Range(destreport.Cells(5, 8), destreport.Cells(5, 10)))
        mergeCells(destreport.Range(destreport.Cells(6, 8), destreport.Cells(6, 10)))

        destreport.Cells(5, 8).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(6, 8).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(5, 8), destreport.Cells(6, 10)), 2)

        destreport.Cells(5, DataStart).value = "CONTRACT (TARGET) PRICE"
        ' Contract (target) price in K6 is the project budget plus the target profit or fee.
        destreport.Cells(6, DataStart).Formula = "=B6+H6"
        formatcostrange(destreport.Cells(6, DataStart))
        mergeCells(destreport.Range(destreport.Cells(5, DataStart), destreport.Cells(5, 12)))
        mergeCells(destreport.Range(destreport.Cells(6, DataStart), destreport.Cells(6, 12)))

        destreport.Cells(5, DataStart).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(6, DataStart).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(5, DataStart), destreport.Cells(6, 12)), 2)

        destreport.Cells(5, 13).value = "ESTIMATED PRICE"
        ' finish overwrites this with the EAC total plus H6.
        destreport.Cells(6, 13).value = "xxxx"
        formatcostrange(destreport.Cells(6, 13))


        mergeCells(destreport.Range(destreport.Cells(5, 13), destreport.Cells(5, 14)))
        mergeCells(destreport.Range(destreport.Cells(6, 13), destreport.Cells(6, 14)))

        destreport.Cells(5, 13).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(6, 13).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(5, 13), destreport.Cells(6, 14)), 2)

        destreport.Cells(5, 15).value = "SHARE RATIO"
        ' The ratio is written as two whole percentages, so ShareRatioPercent 0.8 gives 80:20, and
        ' passed through addApostrophe before storing.
        destreport.Cells(6, 15).value = addApostrophe(CStr(myopts.ShareRatioPercent * 100) & ":" & CStr(100 - (myopts.ShareRatioPercent * 100)))
        mergeCells(destreport.Range(destreport.Cells(5, 15), destreport.Cells(5, 16)))
        mergeCells(destreport.Range(destreport.Cells(6, 15), destreport.Cells(6, 16)))
        destreport.Cells(5, 15).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(6, 15).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(5, 15), destreport.Cells(6, 16)), 2)

        destreport.Cells(5, 17).value = "CONTRACT CEILING"
        destreport.Cells(6, 17).value = myopts.ContractCeiling
        formatcostrange(destreport.Cells(6, 17))
        mergeCells(destreport.Range(destreport.Cells(5, 17), destreport.Cells(5, 18)))
        mergeCells(destreport.Range(destreport.Cells(6, 17), destreport.Cells(6, 18)))
        destreport.Cells(5, 17).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(6, 17).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(5, 17), destreport.Cells(6, 18)), 2)

        destreport.Cells(5, 19).value = "ESTIMATED CONTRACT CEILING"
        destreport.Cells(6, 19).value = myopts.EstimatedContractCeiling
        formatcostrange(destreport.Cells(6, 19))
        mergeCells(destreport.Range(destreport.Cells(5, 19), destreport.Cells(5, 21)))
        mergeCells(destreport.Range(destreport.Cells(6, 19), destreport.Cells(6, 21)))
        destreport.Cells(5, 19).HorizontalAlignment = Constants.xlCenter
        destreport.Cells(6, 19).HorizontalAlignment = Constants.xlCenter
        bordercells(destreport.Range(destreport.Cells(5, 19), destreport.Cells(6, 21)), 2)

        ' Row 5 holds the box captions, some of them long, so its height is doubled.
        destreport.Rows(5).RowHeight = destreport.Rows(5).RowHeight * 2

        ' Rows 1 to 6, columns 1 to 21, are made bold in one step after all header boxes are
        ' written.
        destreport.Range(destreport.Cells(1, 1), destreport.Cells(6, 21)).Font.Bold = True

        ' ac_col is the heading column cursor; it must advance exactly as column does in addTask
        ' and finish so each heading sits over its values.
        ac_col = 1
        SetupRange(destreport.Range(destreport.Cells(7, ac_col), destreport.Cells(9, ac_col)), "ITEM")
        ' Row 10 holds column codes; the leading apostrophe makes Excel keep (1) as text instead
        ' of reading it as the number -1.
        SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(1)")

        ac_col += 1
        SetupRange(destreport.Range(destreport.Cells(7, ac_col), destreport.Cells(9, ac_col)), "WBS")
        SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(1a)")

        ac_col += 1
        ' The third label column takes its caption from calc.CAtext.
        SetupRange(destreport.Range(destreport.Cells(7, ac_col), destreport.Cells(9, ac_col)), calc.CAtext)
        SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(1b)")
        bordercells(destreport.Range(destreport.Cells(7, ac_col - 1), destreport.Cells(9, ac_col)), 2)
        bordercells(destreport.Range(destreport.Cells(10, ac_col - 1), destreport.Cells(10, ac_col)), 2)

        ac_col += 1 ' = column number - STARTING column of the heading
        ' columnStartsec1 is therefore 4, the first amount column.
        columnStartsec1 = ac_col
        SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "PV")
        SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(2)")

        ac_col += 1
        ' EV_E and EVR_E give plain EV and AC captions, other types the (L) ones; the codes (3)
        ' and (4) are the same either way.
        If (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E) Then
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "EV")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(3)")
            ac_col += 1
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "AC")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(4)")
            ac_col += 1
        Else
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "EV(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(3)")
            ac_col += 1
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "AC(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(4)")
            ac_col += 1
        End If

        ' PSP and ESP captions get no code in row 10; the same holds for the SPSV, SP, PP, P and
        ' PVar columns below.
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "PSP")
            ac_col += 1
            If reportfield = DOD1Type.EVR_E Then
                SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "ESP")
            Else
                SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "ESP(L)")
            End If
            ac_col += 1
        End If

        ' vartoreportpercent1 marks the first variance column, so the VARIANCE caption in row 8
        ' spans from here to the section end.
        vartoreportpercent1 = ac_col

        ' Variance columns take their caption in row 9 only, leaving row 8 for the shared VARIANCE
        ' caption.
        If (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E) Then
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SV")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(5)")
        Else
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SV(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(5)")
        End If
        ac_col += 1
        If (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E) Then
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "CV")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(6)")
        Else
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "CV(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(6)")
        End If
        ac_col += 1
        If (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E) Then
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SV%")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(5a)")
        Else
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SV%(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(5a)")
        End If
        ac_col += 1
        If (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E) Then
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "CV%")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(6a)")
        Else
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "CV%(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(6a)")
        End If

        ' The step sits inside this block because CV% was written without moving ac_col, so the
        ' section ends on CV% or on SPSV%.
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            ac_col += 1
            If reportfield = DOD1Type.EVR_E Then
                SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SPSV")
            Else
                SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SPSV(L)")
            End If
            ac_col += 1
            If reportfield = DOD1Type.EVR_E Then
                SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SPSV%")
            Else
                SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SPSV%(L)")
            End If

        End If
        ' columnEndsec1 is 10 without the PSP and ESP columns and 14 with them.
        columnEndsec1 = ac_col


        ' Row 7 carries the section caption across the whole section, and row 8 the VARIANCE
        ' caption across the variance columns.
        SetupRange(destreport.Range(destreport.Cells(7, columnStartsec1), destreport.Cells(7, columnEndsec1)), "REPORT PERIOD")
        SetupRange(destreport.Range(destreport.Cells(8, vartoreportpercent1), destreport.Cells(8, ac_col)), "VARIANCE")
        ' The cumulative section mirrors the report-period one, with codes (7) to (11a).
        ac_col += 1
        columnStartsec2 = ac_col
        SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "PV")
        SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(7)")


        ac_col += 1
        If (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E) Then
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "EV")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(8)")
            ac_col += 1
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "AC")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(9)")
            ac_col += 1
        Else
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "EV(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(8)")
            ac_col += 1
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "AC(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(9)")
            ac_col += 1
        End If
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "PSP")
            ac_col += 1
            If reportfield = DOD1Type.EVR_E Then
                SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "ESP")
            Else
                SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "ESP(L)")
            End If
            ac_col += 1
        End If
        ' vartoreportpercent2 marks the first cumulative variance column.
        vartoreportpercent2 = ac_col

        If (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E) Then
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SV")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(10)")

        Else
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SV(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(10)")

        End If
        ac_col += 1
        If (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E) Then
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "CV")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(11)")

        Else
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "CV(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(11)")

        End If

        ac_col += 1
        If (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E) Then
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SV%")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(10a)")
        Else
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SV%(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(10a)")

        End If
        ac_col += 1
        If (reportfield = DOD1Type.EV_E) Or (reportfield = DOD1Type.EVR_E) Then
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "CV%")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(11a)")
        Else
            SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "CV%(L)")
            SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(11a)")

        End If

        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            ac_col += 1
            If reportfield = DOD1Type.EVR_E Then
                SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SPSV")
            Else
                SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SPSV(L)")
            End If
            ac_col += 1
            If reportfield = DOD1Type.EVR_E Then
                SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SPSV%")
            Else
                SetupRange(destreport.Range(destreport.Cells(9, ac_col), destreport.Cells(9, ac_col)), "SPSV%(L)")
            End If
        End If

        ' columnEndsec2 is 17 or 25 for the two layouts.
        columnEndsec2 = ac_col

        SetupRange(destreport.Range(destreport.Cells(7, columnStartsec2), destreport.Cells(7, columnEndsec2)), "CUMULATIVE TO REPORT PERIOD")
        SetupRange(destreport.Range(destreport.Cells(8, vartoreportpercent2), destreport.Cells(8, ac_col)), "VARIANCE")
        ' The at-completion section holds BAC and EAC, SP for EVR types, VAC and VAC%, then PP, P,
        ' PVar and PVar% for EVR types.
        ac_col += 1
        columnStartsec3 = ac_col
        SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "BAC")
        SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(12)")

        ac_col += 1
        SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "EAC")
        SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(13)")

        ac_col += 1
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then

            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "SP")
            ac_col += 1
        End If
        SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "VAC")
        SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(14)")

        ac_col += 1
        SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "VAC%")
        SetupRange(destreport.Range(destreport.Cells(10, ac_col), destreport.Cells(10, ac_col)), "'(14a)")
        ' As in the earlier sections, the step before PP sits inside the block because VAC% was
        ' written without advancing ac_col.
        If (reportfield = DOD1Type.EVR_E) Or (reportfield = DOD1Type.EVR_L) Then
            ac_col += 1
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "PP")
            ac_col += 1
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "P")
            ac_col += 1

            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "PVar")
            ac_col += 1
            SetupRange(destreport.Range(destreport.Cells(8, ac_col), destreport.Cells(9, ac_col)), "PVar%")

        End If


        ' columnEndsec3, the last heading column, is 21 or 34.
        columnEndsec3 = ac_col

        SetupRange(destreport.Range(destreport.Cells(7, columnStartsec3), destreport.Cells(7, columnEndsec3)), "AT COMPLETION")

        Initialise = True
        ' Detail rows start at row 11, directly under the row-10 column codes.
        startrow = DataStart

        currentrow = startrow
        ' Both helpers receive row 10, the last heading row.
        splitWindow(destreport, currentrow - 1, 0)
        RepeatHeadingRows(destreport, 1, currentrow - 1)


    End Function
    ''' <summary>
    ''' Formats a heading range as bold, merged, bottom-aligned and centred with borders, then
    ''' writes its text.
    ''' </summary>
    Private Sub SetupRange(ByVal destRange As Microsoft.Office.Interop.Excel.Range, ByVal text As String)



        destRange.Font.Bold = True
        mergeCells(destRange)
        destRange.VerticalAlignment = Constants.xlBottom
        destRange.HorizontalAlignment = Constants.xlCenter
        bordercells(destRange, 2)

        ' The text is written after merging, so it lands in the single merged cell rather than in
        ' every cell of the range.
        destRange.value = text


    End Sub
    ''' <summary>
    ''' Fills the eight footer rows of one column from Startrow, where rows(i) says whether row
    ''' Startrow+i is in use. Used rows get a border, and if still empty they get cost formatting;
    ''' indices 5 and 7 also get SUM formulas. Unused rows are shaded with palette color 16.
    ''' PercentBoxes and VarianceBoxes call it after writing their own formulas, so it leaves those
    ''' intact.
    ''' </summary>
    Private Sub FooterBoxes(ByVal Startrow As Integer, ByVal startcol As Integer, ByVal rows() As Boolean)
        Dim i As Integer
        For i = 0 To 7
            If rows(i) = True Then
                bordercells(destreport.Cells(Startrow + i, startcol), 2)
                ' Only empty cells are filled, so calc totals, labels, typed amounts and variance
                ' or percentage formulas stay as they are.
                If destreport.Cells(Startrow + i, startcol).value Is Nothing Then
                    If i = 5 Then
                        ' SUBTOTAL sums offsets 0 to 4; for example, Startrow 20 and column 18
                        ' give =SUM(R20:R24) when col2Str gives letters.
                        destreport.Cells(Startrow + i, startcol).Formula = "=SUM(" & col2Str(startcol) & CStr(Startrow) & ":" & col2Str(startcol) & CStr(Startrow + i - 1) & ")"
                    ElseIf i = 7 Then
                        ' TOTAL sums offsets 5 and 6, SUBTOTAL and MANAGEMENT RESERVE, so with
                        ' Startrow 20 that is rows 25 to 26.
                        destreport.Cells(Startrow + i, startcol).Formula = "=SUM(" & col2Str(startcol) & CStr(Startrow + 5) & ":" & col2Str(startcol) & CStr(Startrow + i - 1) & ")"

                    End If
                    formatcostrange(destreport.Cells(Startrow + i, startcol))
                End If
            Else
                destreport.Cells(Startrow + i, startcol).Interior.ColorIndex = 16
            End If

        Next
    End Sub
    ''' <summary>
    ''' Writes a ratio formula in each used footer row from offset 1 to 7, numerator column over
    ''' denominator column on the same row. It then hands the column to FooterBoxes for borders and
    ''' shading.
    ''' </summary>
    Private Sub PercentBoxes(ByVal Startrow As Integer, ByVal currentCol As Integer, ByVal NumeratorCol As Integer, ByVal DenominatorCol As Integer, ByVal rows() As Boolean)
        Dim i As Integer

        ' Offset 0 is skipped because the calc Print call has already written the total there.
        For i = 1 To 7
            If rows(i) = True Then
                ' The IF gives 0 when the denominator is 0. For example, with Startrow 20,
                ' numerator column 7 and denominator column 4, row 21 gets =if(D21=0, 0, G21/D21)
                ' when col2Str gives letters.
                destreport.Cells(Startrow + i, currentCol).Formula = "=if(" & col2Str(DenominatorCol) & CStr(Startrow + i) & "=0, 0, " & col2Str(NumeratorCol) & CStr(Startrow + i) & "/" & col2Str(DenominatorCol) & CStr(Startrow + i) & ")"
                formatPercentRange(destreport.Cells(Startrow + i, currentCol))
            End If
        Next
        ' FooterBoxes comes second so that it finds these cells filled and only adds borders and
        ' shading.
        FooterBoxes(Startrow, currentCol, rows)
    End Sub
    ''' <summary>
    ''' Writes Term1 minus Term2 on the same row for each used footer row from offset 1 to 7 and
    ''' formats it as cost, then calls FooterBoxes. Subtotal and total rows therefore hold
    ''' differences of those rows, not sums.
    ''' </summary>
    Private Sub VarianceBoxes(ByVal Startrow As Integer, ByVal currentCol As Integer, ByVal Term1Col As Integer, ByVal Term2Col As Integer, ByVal rows() As Boolean)
        Dim i As Integer

        For i = 1 To 7
            If rows(i) = True Then
                ' For example, Startrow 20 with Term1 column 18 (BAC) and Term2 column 19 (EAC)
                ' gives =R27-S27 in the TOTAL row.
                destreport.Cells(Startrow + i, currentCol).Formula = "=" & col2Str(Term1Col) & CStr(Startrow + i) & "-" & col2Str(Term2Col) & CStr(Startrow + i)
                formatcostrange(destreport.Cells(Startrow + i, currentCol))
            End If

        Next
        FooterBoxes(Startrow, currentCol, rows)

    End Sub

End Class
