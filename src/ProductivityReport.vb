' Builds a three-section time-phased report on an Excel worksheet, pairing two of cost, work and
' quantity and then showing ratios between them. Initialise stores the form, worksheet and
' Calculation, opens a progress window and, for the four-letter report code, draws every title,
' date row, label and border, recording each section's anchor rows in fields. finish later
' dispatches on the same code to fill those rows with values printed by the Calculation. finish
' must therefore follow Initialise on the same instance, and the form's ratio checkboxes must not
' change in between, because both passes walk the checkboxes in the same order to place rows.
' Column 1 holds labels, column 6 totals or averages, and period p goes in column p + 7; finish
' then autofits the sheet, zero-widths columns 3 to 5 and closes the progress window.
Imports Microsoft.Office.Interop

''' <summary>
''' One instance serves one report, because the layout cursor and the section anchors live in
''' instance fields: Initialise writes them and finish reads them.
''' </summary>
Friend Class ProductivityReport
    ''' <summary>
    ''' Progress window opened in Initialise and closed at the end of finish.
    ''' </summary>
    Private progressForm As frmProgress
    ''' <summary>
    ''' Target sheet for every cell write; the Headings, report and finish methods all write through
    ''' this reference.
    ''' </summary>
    Public destreport As Excel.Worksheet
    Private lastrow As Integer
    ''' <summary>
    ''' Report code copied in Initialise and read again in finish, so both passes pick the same
    ''' variant.
    ''' </summary>
    Private cwq As String
    ''' <summary>
    ''' Shared row cursor; each Headings and finish method resets it before use, so its value
    ''' between calls carries no meaning.
    ''' </summary>
    Private currentrow As Integer
    ''' <summary>
    ''' Snapshot of calc.lastperiod taken in Initialise; border ranges use it alongside
    ''' calc.lastperiod, so the two must stay equal.
    ''' </summary>
    Private lastperiod As Integer
    ''' <summary>
    ''' Supplies the ratio checkboxes, the reporting-field option and the CA collection that decide
    ''' which rows are drawn and filled.
    ''' </summary>
    Dim inputForm As frmCrossTab
    ''' <summary>
    ''' Source of the period dates, filter text, scalings and every Print call that writes figures
    ''' into the sheet.
    ''' </summary>
    Private calc As Calculation
    ''' <summary>
    ''' Section anchors set by the Headings methods and read by costReport, workReport,
    ''' quantityReport and the finish methods: RowStart is the title row, DatesStart the period-date
    ''' row and RowFinish the last row of the section.
    ''' </summary>
    Private sec1RowStart As Integer
    Private sec1DatesStart As Integer
    Private sec1RowFinish As Integer
    Private sec2RowStart As Integer
    Private sec2RowFinish As Integer
    Private sec2DatesStart As Integer
    Private sec3RowStart As Integer
    Private sec3RowFinish As Integer
    Private sec3DatesStart As Integer
    ''' <summary>
    ''' Title given to the progress window when Initialise opens it.
    ''' </summary>
    Public heading As String
    ''' <summary>
    ''' Holds the form's collection only when it is a CACollection, otherwise Nothing; the finish
    ''' methods test it before reading industry averages.
    ''' </summary>
    Dim CAcoll As CACollection
    ''' <summary>
    ''' Draws the cost-per-work layout: section 1 with cost EV, AC and ESP blocks, section 2 with
    ''' work EV and AC blocks, and section 3 with the ratio pairs chosen by the chkCAWpar boxes.
    ''' costReport, workReport(2) and finishCPW depend on the rows fixed here.
    ''' </summary>
    Private Sub HeadingsCPW()
        'headings cost per work
        Dim currentcolumn As Integer
        ' Labels for the three section 1 blocks, written three rows apart; the middle label comes
        ' from strAC_E for the cost type, and costReport fills the rows under each label in this
        ' same order.
        Dim sections(2) As String
        sections(0) = "EV"
        sections(1) = strAC_E(valueType.typeCost)
        sections(2) = "ESP"
        Dim section As Integer
        'section 1
        sec1RowStart = 2
        ' Section 1 rows are fixed: title at row 2, filter text at row 3 and period dates at row
        ' 8, so costReport can address its rows as offsets from sec1DatesStart.
        sec1DatesStart = 8
        ' strlDataType builds the title suffix from the cost type and the calculation's cost
        ' scaling.
        destreport.Cells(sec1RowStart, 1).Value = "Time Phased Data Report: " & strlDataType(valueType.typeCost, calc.GetScaling(valueType.typeCost), calc)
        destreport.Cells(sec1RowStart, 1).Font.Bold = True
        ' Each section repeats the filter description on the row under its title.
        destreport.Cells(sec1RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec1RowStart + 1, 1).Font.Bold = True

        ' Column 6 of the dates row heads the single-figure column that costReport fills with BAC,
        ' EAC and SP values.
        destreport.Cells(sec1DatesStart, 6).Value = "Total"
        destreport.Cells(sec1DatesStart, 6).Font.Bold = True

        ' The border spans from the Total column to column lastperiod + 7, the column of the final
        ' period; for lastperiod = 11 that is columns 6 to 18.
        destreport.Range(destreport.Cells(sec1DatesStart, 6), destreport.Cells(sec1DatesStart, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        Dim startdate As DateTime
        Dim period As Integer
        Dim tempRange As Excel.Range
        startdate = calc.firstdate
        ' Period p is written to column p + 7 (6 + 1 + p), so period 0 lands just right of the
        ' Total column; the loop is inclusive, giving lastperiod + 1 date columns.
        For period = 0 To calc.lastperiod
            currentcolumn = period
            ' Each header is the last day of the period that begins at startdate, as computed by
            ' the calculation type.
            destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            ' startdate advances only after the header is written; moving this step above the
            ' write would shift every header one period later.
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        ' Block k takes rows 9 + 3k to 11 + 3k for its label, Period and Cumulative rows. With
        ' sec1DatesStart = 8 that gives EV at 9 to 11, the AC block at 12 to 14 and ESP at 15 to
        ' 17.
        For section = 0 To 2
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Value = sections(section)
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Font.Size = 12
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Font.Bold = True
            destreport.Cells((sec1DatesStart + 2) + (3 * section), 1).Value = "Period"
            destreport.Cells((sec1DatesStart + 3) + (3 * section), 1).Value = "Cumulative"
            ' Each block gets its own medium border, from its label row down to its Cumulative row
            ' and out to the last period column.
            destreport.Range(destreport.Cells((sec1DatesStart + 1) + (3 * section), 1), destreport.Cells((sec1DatesStart + 3) + (3 * section), lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        Next
        ' 8 + 9 = 17, the Cumulative row of the third block; section 2 is placed two rows below
        ' it.
        sec1RowFinish = sec1DatesStart + 9
        With destreport
            ' The outer border encloses title, filter, dates and all three blocks of section 1.
            .Range(.Cells(sec1RowStart, 1), .Cells(sec1RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With
        'section 2
        sec2RowStart = sec1RowFinish + 2
        ' Section 2 starts at row 19 in this layout and carries the work data type with its own
        ' scaling.
        destreport.Cells(sec2RowStart, 1).Value = "Time Phased Data Report: " & strlDataType(valueType.typeWork, calc.GetScaling(valueType.typeWork), calc)
        destreport.Cells(sec2RowStart, 1).Font.Bold = True
        destreport.Cells(sec2RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec2RowStart + 1, 1).Font.Bold = True
        ' The dates row sits five rows below the section 2 title (24 when the title is at 19);
        ' workReport(2) writes at offsets +2, +3, +5 and +6 from it, which must match the rows
        ' labelled below.
        currentrow = sec2RowStart + 5
        sec2DatesStart = currentrow

        destreport.Cells(currentrow, 6).Value = "Total"
        destreport.Cells(currentrow, 6).Font.Bold = True

        startdate = calc.firstdate
        For period = 0 To calc.lastperiod
            currentcolumn = period
            destreport.Cells(sec2DatesStart, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(sec2DatesStart, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(sec2DatesStart, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        destreport.Range(destreport.Cells(sec2DatesStart, 6), destreport.Cells(sec2DatesStart, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        ' From here currentrow steps one row at a time: EV label at dates + 1, Period at + 2,
        ' Cumulative at + 3, then the second block at + 4 to + 6.
        currentrow = currentrow + 1

        'work
        destreport.Cells(currentrow, 1).Value = "EV"
        destreport.Cells(currentrow, 1).Font.Size = 12
        destreport.Cells(currentrow, 1).Font.Bold = True

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Period"

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Cumulative"

        ' currentrow - 2 reaches back to the EV label row so the border frames all three rows of
        ' the block.
        destreport.Range(destreport.Cells(currentrow - 2, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        'end of workEV

        currentrow = currentrow + 1

        ' The second block's label comes from strAC_E for the work type, matching the AC figures
        ' workReport writes beneath it.
        destreport.Cells(currentrow, 1).Value = strAC_E(valueType.typeWork)
        destreport.Cells(currentrow, 1).Font.Size = 12
        destreport.Cells(currentrow, 1).Font.Bold = True

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Period"

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Cumulative"

        destreport.Range(destreport.Cells(currentrow - 2, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))


        ' sec2RowFinish is the second block's Cumulative row, dates + 6 (30 when the dates are at
        ' 24).
        sec2RowFinish = currentrow
        With destreport
            .Range(.Cells(sec2RowStart, 1), .Cells(sec2RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With
        'section 3
        sec3RowStart = sec2RowFinish + 2
        ' Section 3 starts two rows below section 2 (row 32 here) with a fixed title, since it
        ' shows ratios rather than one data type.
        destreport.Cells(sec3RowStart, 1).Value = "Time Phased Data Report: " & "Cost Per Work"
        destreport.Cells(sec3RowStart, 1).Font.Bold = True
        destreport.Cells(sec3RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec3RowStart + 1, 1).Font.Bold = True
        ' Dates row at sec3RowStart + 5 (row 37 here); finishCPW uses the row below it as the
        ' first ratio row and may put an industry average in columns 1 and 2 of this row.
        currentrow = sec3RowStart + 5
        sec3DatesStart = currentrow

        ' Column 6 is headed Average here instead of Total; finishCPW puts each ratio's average on
        ' the Cumulative row of its pair.
        destreport.Cells(currentrow, 6).Value = "Average"
        destreport.Cells(currentrow, 6).Font.Bold = True

        startdate = calc.firstdate
        For period = 0 To calc.lastperiod
            currentcolumn = period
            destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        destreport.Range(destreport.Cells(sec3DatesStart, 6), destreport.Cells(sec3DatesStart, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        ' Each checked ratio adds a Period row and a Cumulative row right after the previous pair.
        ' finishCPW checks the same boxes in the same order to find these rows again, so adding,
        ' removing or reordering a block here needs the matching change there.
        If inputForm.chkCAWparEVoverEVW.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "EV/EVW Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "EV/EVW Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            ' Only the two rows of this pair are bordered, from currentrow - 1 to currentrow.
            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        End If

        If inputForm.chkCAWparACoverAW.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AC/AW Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AC/AW Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        If inputForm.chkCAWparACoverEVW.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AC/EVW Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AC/EVW Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        If inputForm.chkCAWparESPoverEVW.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "ESP/EVW Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "ESP/EVW Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        If inputForm.chkCAWparESPoverAW.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "ESP/AW Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "ESP/AW Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        ' PI is set off by one blank row (+2 rather than +1). With all five ratios checked the
        ' pairs fill rows 38 to 47, row 48 stays empty and PI takes rows 49 and 50.
        If inputForm.chkCAWparPI.Checked Then
            currentrow = currentrow + 2

            destreport.Cells(currentrow, 1).Value = "PI Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "PI Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        ' sec3RowFinish is the last row drawn; with no box checked it stays on the dates row, so
        ' the outer border runs from the title to the dates only.
        sec3RowFinish = currentrow
        With destreport
            .Range(.Cells(sec3RowStart, 1), .Cells(sec3RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With
    End Sub
    ''' <summary>
    ''' Cost-per-quantity layout, laid out like HeadingsCPW with quantity in place of work: section
    ''' 1 holds the cost EV, AC and ESP blocks at rows 9 to 17, section 2 the quantity EV and AC
    ''' blocks, and section 3 the ratios chosen by the chkCAQpar boxes. finishCPQ depends on these
    ''' rows.
    ''' </summary>
    Private Sub HeadingsCPQ()
        'headings cost per quantity
        Dim currentcolumn As Integer
        Dim sections(2) As String
        sections(0) = "EV"
        ' The middle label of section 1 is still the cost form from strAC_E, since costReport
        ' fills section 1 in both cost layouts.
        sections(1) = strAC_E(valueType.typeCost)
        sections(2) = "ESP"
        Dim section As Integer
        'section 1
        sec1RowStart = 2
        sec1DatesStart = 8
        destreport.Cells(sec1RowStart, 1).Value = "Time Phased Data Report: " & strlDataType(valueType.typeCost, calc.GetScaling(valueType.typeCost), calc)
        destreport.Cells(sec1RowStart, 1).Font.Bold = True
        destreport.Cells(sec1RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec1RowStart + 1, 1).Font.Bold = True

        destreport.Cells(sec1DatesStart, 6).Value = "Total"
        destreport.Cells(sec1DatesStart, 6).Font.Bold = True

        destreport.Range(destreport.Cells(sec1DatesStart, 6), destreport.Cells(sec1DatesStart, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        Dim startdate As DateTime
        Dim period As Integer
        Dim tempRange As Excel.Range
        startdate = calc.firstdate

        For period = 0 To calc.lastperiod
            currentcolumn = period
            destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        For section = 0 To 2
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Value = sections(section)
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Font.Size = 12
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Font.Bold = True
            destreport.Cells((sec1DatesStart + 2) + (3 * section), 1).Value = "Period"
            destreport.Cells((sec1DatesStart + 3) + (3 * section), 1).Value = "Cumulative"
            destreport.Range(destreport.Cells((sec1DatesStart + 1) + (3 * section), 1), destreport.Cells((sec1DatesStart + 3) + (3 * section), lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        Next
        sec1RowFinish = sec1DatesStart + 9
        With destreport
            .Range(.Cells(sec1RowStart, 1), .Cells(sec1RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With
        'section 2
        sec2RowStart = sec1RowFinish + 2
        ' Section 2 carries quantity in this layout, titled with the quantity scaling.
        destreport.Cells(sec2RowStart, 1).Value = "Time Phased Data Report: " & strlDataType(valueType.typeQty, calc.GetScaling(valueType.typeQty), calc)
        destreport.Cells(sec2RowStart, 1).Font.Bold = True
        destreport.Cells(sec2RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec2RowStart + 1, 1).Font.Bold = True
        currentrow = sec2RowStart + 5
        sec2DatesStart = currentrow

        destreport.Cells(currentrow, 6).Value = "Total"
        destreport.Cells(currentrow, 6).Font.Bold = True


        startdate = calc.firstdate
        For period = 0 To calc.lastperiod
            currentcolumn = period
            ' The dates row is addressed through currentrow here, which still equals
            ' sec2DatesStart at this point.
            destreport.Cells(currentrow, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(currentrow, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(currentrow, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        destreport.Range(destreport.Cells(currentrow, 6), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "EV"
        destreport.Cells(currentrow, 1).Font.Size = 12
        destreport.Cells(currentrow, 1).Font.Bold = True

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Period"

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Cumulative"

        destreport.Range(destreport.Cells(currentrow - 2, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = strAC_E(valueType.typeQty)
        destreport.Cells(currentrow, 1).Font.Size = 12
        destreport.Cells(currentrow, 1).Font.Bold = True

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Period"

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Cumulative"

        destreport.Range(destreport.Cells(currentrow - 2, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))


        sec2RowFinish = currentrow
        With destreport
            .Range(.Cells(sec2RowStart, 1), .Cells(sec2RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With
        'section 3
        sec3RowStart = sec2RowFinish + 2
        ' Section 3 title for the cost-per-quantity ratios; its dates row is again five rows
        ' below.
        destreport.Cells(sec3RowStart, 1).Value = "Time Phased Data Report: " & "Cost Per Quantity"
        destreport.Cells(sec3RowStart, 1).Font.Bold = True
        destreport.Cells(sec3RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec3RowStart + 1, 1).Font.Bold = True
        currentrow = sec3RowStart + 5
        sec3DatesStart = currentrow

        destreport.Cells(currentrow, 6).Value = "Average"
        destreport.Cells(currentrow, 6).Font.Bold = True

        startdate = calc.firstdate
        For period = 0 To calc.lastperiod
            currentcolumn = period
            destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        destreport.Range(destreport.Cells(sec3DatesStart, 6), destreport.Cells(sec3DatesStart, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        ' The ratio checks run in the same order as in finishCPQ, which relies on it to find each
        ' pair's rows.
        If inputForm.chkCAQparEVoverEVQ.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "EV/EVQ Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "EV/EVQ Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        End If

        If inputForm.chkCAQparACoverAQ.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AC/AQ Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AC/AQ Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        If inputForm.chkCAQparACoverEVQ.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AC/EVQ Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AC/EVQ Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        If inputForm.chkCAQparESPoverEVQ.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "ESP/EVQ Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "ESP/EVQ Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        If inputForm.chkCAQparESPoverAQ.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "ESP/AQ Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "ESP/AQ Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        ' As in the other layouts, PI leaves one blank row above its pair, and finishCPQ skips the
        ' same row.
        If inputForm.chkCAQparPI.Checked Then
            currentrow = currentrow + 2

            destreport.Cells(currentrow, 1).Value = "PI Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "PI Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        sec3RowFinish = currentrow
        With destreport
            .Range(.Cells(sec3RowStart, 1), .Cells(sec3RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With
    End Sub
    ''' <summary>
    ''' Two-block layout: section 1 shows quantity EV and AC with no ESP block, section 2 shows
    ''' work, and section 3 the quantity-per-work ratios from the chkQAWpar boxes. Section 1 is
    ''' three rows shorter, so every later row is three rows higher than in HeadingsCPW.
    ''' </summary>
    Private Sub HeadingsQPW()
        'headings quantity per work
        Dim currentcolumn As Integer
        ' Only two labels, so the block loop runs 0 to 1 and quantityReport(1) later fills rows
        ' 10, 11, 13 and 14.
        Dim sections(1) As String
        sections(0) = "EV"
        sections(1) = strAC_E(valueType.typeQty)
        Dim section As Integer
        'section 1
        sec1RowStart = 2
        sec1DatesStart = 8
        destreport.Cells(sec1RowStart, 1).Value = "Time Phased Data Report: " & strlDataType(valueType.typeQty, calc.GetScaling(valueType.typeQty), calc)
        destreport.Cells(sec1RowStart, 1).Font.Bold = True
        destreport.Cells(sec1RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec1RowStart + 1, 1).Font.Bold = True

        destreport.Cells(sec1DatesStart, 6).Value = "Total"
        destreport.Cells(sec1DatesStart, 6).Font.Bold = True

        destreport.Range(destreport.Cells(sec1DatesStart, 6), destreport.Cells(sec1DatesStart, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        Dim startdate As DateTime
        Dim period As Integer
        Dim tempRange As Excel.Range
        startdate = calc.firstdate
        For period = 0 To calc.lastperiod
            currentcolumn = period
            destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        ' Block k again takes rows 9 + 3k to 11 + 3k, giving rows 9 to 11 and 12 to 14.
        For section = 0 To 1
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Value = sections(section)
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Font.Size = 12
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Font.Bold = True
            destreport.Cells((sec1DatesStart + 2) + (3 * section), 1).Value = "Period"
            destreport.Cells((sec1DatesStart + 3) + (3 * section), 1).Value = "Cumulative"
            destreport.Range(destreport.Cells((sec1DatesStart + 1) + (3 * section), 1), destreport.Cells((sec1DatesStart + 3) + (3 * section), lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        Next
        ' 8 + 6 = 14, the second block's Cumulative row; section 2 then starts at 16 and its dates
        ' row falls on 21.
        sec1RowFinish = sec1DatesStart + 6
        With destreport
            .Range(.Cells(sec1RowStart, 1), .Cells(sec1RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With
        'section 2
        sec2RowStart = sec1RowFinish + 2
        ' Section 2 holds work here; workReport(2) fills it from sec2DatesStart.
        destreport.Cells(sec2RowStart, 1).Value = "Time Phased Data Report: " & strlDataType(valueType.typeWork, calc.GetScaling(valueType.typeWork), calc)
        destreport.Cells(sec2RowStart, 1).Font.Bold = True
        destreport.Cells(sec2RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec2RowStart + 1, 1).Font.Bold = True
        currentrow = sec2RowStart + 5
        sec2DatesStart = currentrow

        destreport.Cells(currentrow, 6).Value = "Total"
        destreport.Cells(currentrow, 6).Font.Bold = True

        startdate = calc.firstdate
        For period = 0 To calc.lastperiod
            currentcolumn = period
            destreport.Cells(currentrow, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(currentrow, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(currentrow, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        destreport.Range(destreport.Cells(currentrow, 6), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        currentrow = currentrow + 1

        'work
        destreport.Cells(currentrow, 1).Value = "EV"
        destreport.Cells(currentrow, 1).Font.Size = 12
        destreport.Cells(currentrow, 1).Font.Bold = True

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Period"

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Cumulative"

        destreport.Range(destreport.Cells(currentrow - 2, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        'end of workEV

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = strAC_E(valueType.typeWork)
        destreport.Cells(currentrow, 1).Font.Size = 12
        destreport.Cells(currentrow, 1).Font.Bold = True

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Period"

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Cumulative"

        destreport.Range(destreport.Cells(currentrow - 2, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        sec2RowFinish = currentrow
        With destreport
            .Range(.Cells(sec2RowStart, 1), .Cells(sec2RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With

        'section 3
        sec3RowStart = sec2RowFinish + 2
        ' Section 3 starts at 29 in this layout (27 + 2), putting its dates row at 34.
        destreport.Cells(sec3RowStart, 1).Value = "Time Phased Data Report: " & "Quantity Per Work"
        destreport.Cells(sec3RowStart, 1).Font.Bold = True
        destreport.Cells(sec3RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec3RowStart + 1, 1).Font.Bold = True
        currentrow = sec3RowStart + 5
        sec3DatesStart = currentrow

        destreport.Cells(currentrow, 6).Value = "Average"
        destreport.Cells(currentrow, 6).Font.Bold = True

        startdate = calc.firstdate
        For period = 0 To calc.lastperiod
            currentcolumn = period
            destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        destreport.Range(destreport.Cells(sec3DatesStart, 6), destreport.Cells(sec3DatesStart, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        ' Only three ratio pairs plus PI are offered here, and finishQPW walks the same boxes in
        ' the same order.
        If inputForm.chkQAWparEVQoverEVW.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "EVQ/EVW Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "EVQ/EVW Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        End If

        If inputForm.chkQAWparAQoverAW.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AQ/AW Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AQ/AW Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        If inputForm.chkQAWparAQoverEVW.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AQ/EVW Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AQ/EVW Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        ' The blank row before PI is matched by the extra step finishQPW takes before writing PI.
        If inputForm.chkQAWparPI.Checked Then
            currentrow = currentrow + 2

            destreport.Cells(currentrow, 1).Value = "PI Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "PI Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        sec3RowFinish = currentrow
        With destreport
            .Range(.Cells(sec3RowStart, 1), .Cells(sec3RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With
    End Sub
    ''' <summary>
    ''' Mirror of HeadingsQPW with work in section 1 and quantity in section 2; finishWPQ fills them
    ''' through workReport(1) and quantityReport(2), then the chkWAQpar ratios in section 3.
    ''' </summary>
    Private Sub HeadingsWPQ()
        'headings work per quantity
        Dim currentcolumn As Integer
        Dim sections(1) As String
        sections(0) = "EV"
        ' The second section 1 label is the work form from strAC_E, matching the AC figures
        ' workReport(1) writes under it.
        sections(1) = strAC_E(valueType.typeWork)
        Dim section As Integer
        'section 1
        sec1RowStart = 2
        sec1DatesStart = 8
        destreport.Cells(sec1RowStart, 1).Value = "Time Phased Data Report: " & strlDataType(valueType.typeWork, calc.GetScaling(valueType.typeWork), calc)
        destreport.Cells(sec1RowStart, 1).Font.Bold = True
        destreport.Cells(sec1RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec1RowStart + 1, 1).Font.Bold = True

        destreport.Cells(sec1DatesStart, 6).Value = "Total"
        destreport.Cells(sec1DatesStart, 6).Font.Bold = True

        destreport.Range(destreport.Cells(sec1DatesStart, 6), destreport.Cells(sec1DatesStart, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        Dim startdate As DateTime
        Dim period As Integer
        Dim tempRange As Excel.Range
        startdate = calc.firstdate
        For period = 0 To calc.lastperiod
            currentcolumn = period
            destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(sec1DatesStart, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        For section = 0 To 1
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Value = sections(section)
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Font.Size = 12
            destreport.Cells((sec1DatesStart + 1) + (3 * section), 1).Font.Bold = True
            destreport.Cells((sec1DatesStart + 2) + (3 * section), 1).Value = "Period"
            destreport.Cells((sec1DatesStart + 3) + (3 * section), 1).Value = "Cumulative"
            destreport.Range(destreport.Cells((sec1DatesStart + 1) + (3 * section), 1), destreport.Cells((sec1DatesStart + 3) + (3 * section), lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        Next
        sec1RowFinish = sec1DatesStart + 6
        With destreport
            .Range(.Cells(sec1RowStart, 1), .Cells(sec1RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With
        'section 2
        sec2RowStart = sec1RowFinish + 2
        destreport.Cells(sec2RowStart, 1).Value = "Time Phased Data Report: " & strlDataType(valueType.typeQty, calc.GetScaling(valueType.typeQty), calc)
        destreport.Cells(sec2RowStart, 1).Font.Bold = True
        destreport.Cells(sec2RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec2RowStart + 1, 1).Font.Bold = True
        currentrow = sec2RowStart + 5
        sec2DatesStart = currentrow

        destreport.Cells(currentrow, 6).Value = "Total"
        destreport.Cells(currentrow, 6).Font.Bold = True

        startdate = calc.firstdate
        For period = 0 To calc.lastperiod
            currentcolumn = period
            destreport.Cells(currentrow, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(currentrow, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(currentrow, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        destreport.Range(destreport.Cells(currentrow, 6), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "EV"
        destreport.Cells(currentrow, 1).Font.Size = 12
        destreport.Cells(currentrow, 1).Font.Bold = True

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Period"

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Cumulative"

        destreport.Range(destreport.Cells(currentrow - 2, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = strAC_E(valueType.typeQty)
        destreport.Cells(currentrow, 1).Font.Size = 12
        destreport.Cells(currentrow, 1).Font.Bold = True

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Period"

        currentrow = currentrow + 1

        destreport.Cells(currentrow, 1).Value = "Cumulative"

        destreport.Range(destreport.Cells(currentrow - 2, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        sec2RowFinish = currentrow
        With destreport
            .Range(.Cells(sec2RowStart, 1), .Cells(sec2RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With

        'section 3
        sec3RowStart = sec2RowFinish + 2
        ' Section 3 title for the work-per-quantity ratios, at the same rows as in the
        ' quantity-per-work layout.
        destreport.Cells(sec3RowStart, 1).Value = "Time Phased Data Report: " & "Work Per Quantity"
        destreport.Cells(sec3RowStart, 1).Font.Bold = True
        destreport.Cells(sec3RowStart + 1, 1).Value = calc.GetFilter.FilterString(calc)
        destreport.Cells(sec3RowStart + 1, 1).Font.Bold = True
        currentrow = sec3RowStart + 5
        sec3DatesStart = currentrow

        destreport.Cells(currentrow, 6).Value = "Average"
        destreport.Cells(currentrow, 6).Font.Bold = True

        startdate = calc.firstdate
        For period = 0 To calc.lastperiod
            currentcolumn = period

            destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1).Value = calc.CalculationType.getLastPeriodDay(startdate)
            destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1).Font.Bold = True
            tempRange = destreport.Cells(sec3DatesStart, currentcolumn + 6 + 1)
            formatdaterange(tempRange)
            startdate = calc.CalculationType.StartOfNextPeriod(startdate)
        Next

        destreport.Range(destreport.Cells(sec3DatesStart, 6), destreport.Cells(sec3DatesStart, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        ' The ratio checks are ordered as in finishWPQ; the two must stay in step for values to
        ' land on their labels.
        If inputForm.chkWAQparEVWoverEVQ.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "EVW/EVQ Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "EVW/EVQ Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))

        End If

        If inputForm.chkWAQparAWoverAQ.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AW/AQ Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AW/AQ Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        If inputForm.chkWAQparAWoverEVQ.Checked Then
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AW/EVQ Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "AW/EVQ Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        ' PI is again set one row apart, and finishWPQ's extra step lands on the same row.
        If inputForm.chkWAQparPI.Checked Then
            currentrow = currentrow + 2

            destreport.Cells(currentrow, 1).Value = "PI Period"
            destreport.Cells(currentrow, 1).Font.Bold = True
            currentrow = currentrow + 1

            destreport.Cells(currentrow, 1).Value = "PI Cumulative"
            destreport.Cells(currentrow, 1).Font.Bold = True

            destreport.Range(destreport.Cells(currentrow - 1, 1), destreport.Cells(currentrow, lastperiod + 7)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End If

        sec3RowFinish = currentrow
        With destreport
            .Range(.Cells(sec3RowStart, 1), .Cells(sec3RowFinish, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, RGB(0, 0, 0))
        End With
    End Sub
    ''' <summary>
    ''' Stores the collaborators, opens the progress window and draws all headings for the code in
    ''' cstWrkQuant; finish relies on the section rows set here. Only the exact codes CPW, CPQ, QPW
    ''' and WPQ draw anything; any other string leaves the sheet without headings, and finish then
    ''' skips its data pass as well. Always returns True.
    ''' </summary>
    Public Function Initialise(ByRef inpForm As frmCrossTab, ByRef destsheet As Excel.Worksheet, _
        ByRef currentCalculation As Calculation, ByRef heading2 As String, ByRef cstWrkQuant As String) As Boolean

        inputForm = inpForm
        destreport = destsheet
        calc = currentCalculation
        'check the type of CAColl if it is
        '   a) CACollection then uses its Industry Averages routines for data
        '   b) CAMapCollection then does  not use its Industry Averages routines for data
        If TypeOf inputForm.CAColl Is CACollection Then
            CAcoll = inputForm.CAColl
        Else
            CAcoll = Nothing
        End If
        ' heading titles the progress window, and cwq selects the variant again in finish.
        heading = heading2
        cwq = cstWrkQuant
        ' Border columns mix this snapshot with calc.lastperiod, so the layout holds only while
        ' the calculation's period count does not change after this call.
        lastperiod = calc.lastperiod

        ' The progress window comes from the shared progressWindowLocation instance and is
        ' returned to it in finish.
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(heading)
        progressForm.Show()
        ' Maximum is three steps per period (36 for lastperiod = 12); finish sets Value straight
        ' to this Maximum once the data is written.
        progressForm.ProgressBar1.Maximum = lastperiod * 3
        progressForm.ProgressBar1.Step = 1

        Dim period As Integer = 0
        Dim startdate As DateTime = currentCalculation.firstdate

        'headings
        If cstWrkQuant = "CPW" Then Call HeadingsCPW()
        ' The codes are distinct, so at most one Headings method runs; the same four checks in
        ' finish pick the matching fill.
        If cstWrkQuant = "CPQ" Then Call HeadingsCPQ()
        If cstWrkQuant = "QPW" Then Call HeadingsQPW()
        If cstWrkQuant = "WPQ" Then Call HeadingsWPQ()

        ' The result is True on every path, including unknown codes.
        Return True
    End Function
    ''' <summary>
    ''' Fills the three blocks of section 1 drawn by HeadingsCPW or HeadingsCPQ. Offsets from
    ''' sec1DatesStart are +2 and +3 for EV Period and Cumulative, +5 and +6 for AC and +8 and +9
    ''' for ESP, which are rows 10, 11, 13, 14, 16 and 17. Column 6 gets one figure per row for the
    ''' status period, and column 7 onward the series for periods 0 to lastperiod.
    ''' </summary>
    Private Sub costReport()

        ' Both EV rows show the same BAC in the Total column; the Period and Cumulative rows
        ' differ only in the period columns.
        calc.PrintBAC(valueType.typeCost, calc.statusPeriod, calc.statusPeriod, destreport.Cells(sec1DatesStart + 2, 6))
        calc.PrintBAC(valueType.typeCost, calc.statusPeriod, calc.statusPeriod, destreport.Cells(sec1DatesStart + 3, 6))
        ' The AC rows take EAC in the Total column, for the status period.
        calc.PrintEAC(valueType.typeCost, calc.statusPeriod, calc.statusPeriod, destreport.Cells(sec1DatesStart + 5, 6))
        calc.PrintEAC(valueType.typeCost, calc.statusPeriod, calc.statusPeriod, destreport.Cells(sec1DatesStart + 6, 6))
        ' The ESP rows take SP, which is called with periods only and no value type.
        calc.PrintSP(calc.statusPeriod, calc.statusPeriod, destreport.Cells(sec1DatesStart + 8, 6))
        calc.PrintSP(calc.statusPeriod, calc.statusPeriod, destreport.Cells(sec1DatesStart + 9, 6))

        ' Each series call receives the column-7 cell of its row along with the period range 0 to
        ' lastperiod, lining up with the date headers that start in column 7.
        calc.PrintEVrp(valueType.typeCost, True, 0, calc.lastperiod, destreport.Cells(sec1DatesStart + 2, 6 + 1))
        calc.PrintEV(valueType.typeCost, True, 0, calc.lastperiod, destreport.Cells(sec1DatesStart + 3, 6 + 1))
        calc.PrintACrp(valueType.typeCost, True, 0, calc.lastperiod, destreport.Cells(sec1DatesStart + 5, 6 + 1))
        calc.PrintAC(valueType.typeCost, True, 0, calc.lastperiod, destreport.Cells(sec1DatesStart + 6, 6 + 1))
        calc.PrintESPrp(True, 0, calc.lastperiod, destreport.Cells(sec1DatesStart + 8, 6 + 1))
        calc.PrintESP(True, 0, calc.lastperiod, destreport.Cells(sec1DatesStart + 9, 6 + 1))

        With destreport
            ' A medium border is drawn around the data area, from the dates row in column 6 down
            ' to the ESP Cumulative row and across to the last period column; the colour argument
            ' is left out here.
            .Range(.Cells(sec1DatesStart, 6), .Cells(sec1DatesStart + 9, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, )
        End With
    End Sub
    ''' <summary>
    ''' Fills a two-block work section: EV at +2 and +3 and AC at +5 and +6 from the chosen dates
    ''' row. section = 1 uses section 1's rows (the WPQ layout), and any other value uses section
    ''' 2's (CPW and QPW). For example, workReport(2) in the CPW layout with sec2DatesStart = 24
    ''' writes rows 26, 27, 29 and 30.
    ''' </summary>
    Private Sub workReport(ByRef section As Integer)

        'section 1 or section 2
        Dim section1Else2 As Integer
        ' IIf evaluates both fields and returns the chosen one as an Object, converted back to
        ' Integer on assignment.
        section1Else2 = IIf(section = 1, sec1DatesStart, sec2DatesStart)
        ' As in costReport, BAC fills the Total column of both EV rows and EAC both AC rows, each
        ' for the status period.
        calc.PrintBAC(valueType.typeWork, calc.statusPeriod, calc.statusPeriod, destreport.Cells(section1Else2 + 2, 6))
        calc.PrintBAC(valueType.typeWork, calc.statusPeriod, calc.statusPeriod, destreport.Cells(section1Else2 + 3, 6))
        calc.PrintEAC(valueType.typeWork, calc.statusPeriod, calc.statusPeriod, destreport.Cells(section1Else2 + 5, 6))
        calc.PrintEAC(valueType.typeWork, calc.statusPeriod, calc.statusPeriod, destreport.Cells(section1Else2 + 6, 6))

        ' The series start at column 7 and cover periods 0 to lastperiod, under the date headers
        ' drawn for this section.
        calc.PrintEVrp(valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(section1Else2 + 2, 6 + 1))
        calc.PrintEV(valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(section1Else2 + 3, 6 + 1))
        calc.PrintACrp(valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(section1Else2 + 5, 6 + 1))
        calc.PrintAC(valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(section1Else2 + 6, 6 + 1))
        With destreport
            ' The border runs from the dates row to the second Cumulative row (+6) and across to
            ' the last period column.
            .Range(.Cells(section1Else2, 6), .Cells(section1Else2 + 6, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, )
        End With
    End Sub
    ''' <summary>
    ''' Same offsets as workReport for the quantity type. quantityReport(1) fills QPW's section 1
    ''' (rows 10, 11, 13, 14), and quantityReport(2) fills section 2 of CPQ (dates 24, rows 26 to
    ''' 30) and of WPQ (dates 21, rows 23, 24, 26, 27).
    ''' </summary>
    Private Sub quantityReport(ByRef section As Integer)

        'section 1 or section 2
        Dim section1Else2 As Integer
        ' Any section value other than 1 selects section 2's dates row.
        section1Else2 = IIf(section = 1, sec1DatesStart, sec2DatesStart)
        calc.PrintBAC(valueType.typeQty, calc.statusPeriod, calc.statusPeriod, destreport.Cells(section1Else2 + 2, 6))
        calc.PrintBAC(valueType.typeQty, calc.statusPeriod, calc.statusPeriod, destreport.Cells(section1Else2 + 3, 6))
        calc.PrintEAC(valueType.typeQty, calc.statusPeriod, calc.statusPeriod, destreport.Cells(section1Else2 + 5, 6))
        calc.PrintEAC(valueType.typeQty, calc.statusPeriod, calc.statusPeriod, destreport.Cells(section1Else2 + 6, 6))

        calc.PrintEVrp(valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(section1Else2 + 2, 6 + 1))
        calc.PrintEV(valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(section1Else2 + 3, 6 + 1))
        calc.PrintACrp(valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(section1Else2 + 5, 6 + 1))
        calc.PrintAC(valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(section1Else2 + 6, 6 + 1))
        With destreport
            .Range(.Cells(section1Else2, 6), .Cells(section1Else2 + 6, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, )
        End With
    End Sub
    ''' <summary>
    ''' Fills the cost-per-work layout: costReport for section 1, workReport(2) for section 2, then
    ''' section 3 in three passes: the optional industry average on the dates row, averages in
    ''' column 6, and the Period and Cumulative series from column 7. Each pass finds the ratio rows
    ''' by walking the chkCAWpar boxes in the order HeadingsCPW used.
    ''' </summary>
    Private Sub finishCPW()
        'finish cost per work
        'costReport
        costReport()
        'workReport
        workReport(2)
        'IAs
        'section 3 date headings
        currentrow = sec3DatesStart + 1
        ' The industry average appears only when the filter passes CanDoOnlyByfield for the CA
        ' field; its label goes in column 1 and its value in column 2 of the section 3 dates row
        ' (currentrow - 1).
        If calc.GetFilter.CanDoOnlyByfield(CAfieldType.CA) Then
            ' Columns 1 and 2 of the dates row are free, since the headings put Average in column
            ' 6 and the dates from column 7.
            destreport.Cells(currentrow - 1, 1).Value = "Industry Average:"
            destreport.Cells(currentrow - 1, 1).Font.Bold = True

            'there is a CA filter
            If inputForm.Options.ReportingField = CAfieldType.CA Then
                ' When reporting by CA, the value comes from CAcoll, which Initialise kept only if
                ' the form's collection was a CACollection; otherwise the cell reads N/A.
                If Not CAcoll Is Nothing Then
                    destreport.Cells(currentrow - 1, 2).Value = CAcoll.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA)).avgCW
                Else
                    destreport.Cells(currentrow - 1, 2).Value = "N/A"
                End If
            Else
                Dim tempcoll As CACollection
                ' For any other reporting field, a CA container from
                ' OBSCollection.CAContainerFactory is searched with the filter's CA string
                ' instead.
                tempcoll = OBSCollection.CAContainerFactory(CAfieldType.CA)
                ' getRealCADetailsNoNew is tested first, and getRealCADetails is read only when
                ' that found an entry; a missing entry writes N/A.
                If tempcoll.getRealCADetailsNoNew(calc.GetFilter.GetStringForField(CAfieldType.CA)) IsNot Nothing Then
                    destreport.Cells(currentrow - 1, 2).Value = tempcoll.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA)).avgCW
                Else
                    destreport.Cells(currentrow - 1, 2).Value = "N/A"
                End If
            End If
            ' The cost format is applied to the value cell in every branch, including when it
            ' holds the N/A text.
            formatcostrange(destreport.Cells(currentrow - 1, 2))
        End If
        'average
        currentrow = currentrow + 1
        ' Averages go in column 6 on each pair's Cumulative row, starting at sec3DatesStart + 2
        ' and moving down two rows per checked ratio. With only the second and fourth boxes
        ' checked, the averages land at dates + 2 and dates + 4, matching the two pairs
        ' HeadingsCPW drew.
        If inputForm.chkCAWparEVoverEVW.Checked Then
            ' The average call takes lastperiod as both period arguments, while the series calls
            ' below take 0 to lastperiod.
            Call calc.printEVbyEVavg(valueType.typeCost, valueType.typeWork, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkCAWparACoverAW.Checked Then
            Call calc.printACbyACavg(valueType.typeCost, valueType.typeWork, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkCAWparACoverEVW.Checked Then
            Call calc.printACbyEVavg(valueType.typeCost, valueType.typeWork, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkCAWparESPoverEVW.Checked Then
            ' The ESP ratios take only the work type, since ESP has no cost or work form of its
            ' own.
            Call calc.printESPbyEVavg(valueType.typeWork, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkCAWparESPoverAW.Checked Then
            Call calc.printESPbyACavg(valueType.typeWork, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If


        ' The second pass restarts at the first Period row; each checked ratio writes its periodic
        ' series on one row and its cumulative series on the next, both from column 7.
        currentrow = sec3DatesStart + 1
        If inputForm.chkCAWparEVoverEVW.Checked Then
            ' The checkbox order here must match both the averages pass and HeadingsCPW, or values
            ' land under the wrong labels.
            Call calc.printEVbyEVrp(valueType.typeCost, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printEVbyEVcum(valueType.typeCost, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkCAWparACoverAW.Checked Then
            Call calc.printACbyACrp(valueType.typeCost, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printACbyACcum(valueType.typeCost, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkCAWparACoverEVW.Checked Then
            Call calc.printACbyEVrp(valueType.typeCost, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printACbyEVcum(valueType.typeCost, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkCAWparESPoverEVW.Checked Then
            Call calc.printESPbyEVrp(valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printESPbyEVcum(valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkCAWparESPoverAW.Checked Then
            Call calc.printESPbyACrp(valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printESPbyACcum(valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        ' PI is handled only here, not in the averages pass. The extra step skips the blank row
        ' HeadingsCPW left, so the periodic values fall on the row labelled PI Period.
        If inputForm.chkCAWparPI.Checked Then
            currentrow = currentrow + 1
            Call calc.printPIrp(valueType.typeCost, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            ' On the PI Cumulative row, printPIavg fills column 6 with periods lastperiod to
            ' lastperiod, then runs again over 0 to lastperiod from column 7 for the cumulative
            ' series.
            Call calc.printPIavg(valueType.typeCost, valueType.typeWork, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            Call calc.printPIavg(valueType.typeCost, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
        Else
            ' Without PI, currentrow is one past the last pair; stepping back makes it the last
            ' Cumulative row, so the border closes on the data. With nothing checked it falls back
            ' to the dates row.
            currentrow = currentrow - 1
        End If
        With destreport
            ' The final border spans the section 3 data area from the dates row in column 6 to
            ' currentrow and the last period column.
            .Range(.Cells(sec3DatesStart, 6), .Cells(currentrow, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, )
        End With
    End Sub
    ''' <summary>
    ''' The same three-pass fill as finishCPW for the cost-per-quantity layout: costReport,
    ''' quantityReport(2), then the chkCAQpar ratios in HeadingsCPQ order, with the industry average
    ''' taken from avgCQ.
    ''' </summary>
    Private Sub finishCPQ()
        'finish cost per quantity
        'costReport
        costReport()
        'quantityReport
        quantityReport(2)
        'IAs
        'section 3 date headings
        currentrow = sec3DatesStart + 1
        ' As in finishCPW, the industry-average row appears only under the CanDoOnlyByfield check
        ' for the CA field.
        If calc.GetFilter.CanDoOnlyByfield(CAfieldType.CA) Then
            destreport.Cells(currentrow - 1, 1).Value = "Industry Average:"
            destreport.Cells(currentrow - 1, 1).Font.Bold = True

            'there is a CA filter
            If inputForm.Options.ReportingField = CAfieldType.CA Then
                If Not CAcoll Is Nothing Then
                    ' avgCQ is read from the CAcoll entry for the filter's CA string; the other
                    ' branch looks it up through the factory container.
                    destreport.Cells(currentrow - 1, 2).Value = CAcoll.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA)).avgCQ
                Else
                    destreport.Cells(currentrow - 1, 2).Value = "N/A"
                End If
            Else
                Dim tempcoll As CACollection
                tempcoll = OBSCollection.CAContainerFactory(CAfieldType.CA)
                If tempcoll.getRealCADetailsNoNew(calc.GetFilter.GetStringForField(CAfieldType.CA)) IsNot Nothing Then
                    destreport.Cells(currentrow - 1, 2).Value = tempcoll.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA)).avgCQ
                Else
                    destreport.Cells(currentrow - 1, 2).Value = "N/A"
                End If
            End If
            formatcostrange(destreport.Cells(currentrow - 1, 2))
        End If
        'average
        currentrow = currentrow + 1

        ' Each checked ratio's average goes on its Cumulative row, two rows per ratio from
        ' sec3DatesStart + 2.
        If inputForm.chkCAQparEVoverEVQ.Checked Then
            Call calc.printEVbyEVavg(valueType.typeCost, valueType.typeQty, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkCAQparACoverAQ.Checked Then
            Call calc.printACbyACavg(valueType.typeCost, valueType.typeQty, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkCAQparACoverEVQ.Checked Then
            Call calc.printACbyEVavg(valueType.typeCost, valueType.typeQty, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkCAQparESPoverEVQ.Checked Then
            Call calc.printESPbyEVavg(valueType.typeQty, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkCAQparESPoverAQ.Checked Then
            Call calc.printESPbyACavg(valueType.typeQty, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        ' The series pass restarts at the first Period row and walks the boxes in the same order
        ' as the averages pass.
        currentrow = sec3DatesStart + 1
        If inputForm.chkCAQparEVoverEVQ.Checked Then
            Call calc.printEVbyEVrp(valueType.typeCost, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printEVbyEVcum(valueType.typeCost, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkCAQparACoverAQ.Checked Then
            Call calc.printACbyACrp(valueType.typeCost, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printACbyACcum(valueType.typeCost, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkCAQparACoverEVQ.Checked Then
            Call calc.printACbyEVrp(valueType.typeCost, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printACbyEVcum(valueType.typeCost, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkCAQparESPoverEVQ.Checked Then
            Call calc.printESPbyEVrp(valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printESPbyEVcum(valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkCAQparESPoverAQ.Checked Then
            Call calc.printESPbyACrp(valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printESPbyACcum(valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        ' The extra step skips the blank row before PI, matching HeadingsCPQ.
        If inputForm.chkCAQparPI.Checked Then
            currentrow = currentrow + 1
            Call calc.printPIrp(valueType.typeCost, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printPIavg(valueType.typeCost, valueType.typeQty, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            Call calc.printPIavg(valueType.typeCost, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
        Else
            ' Stepping back makes currentrow the last row written, so the border below stops on
            ' the data.
            currentrow = currentrow - 1
        End If
        With destreport
            .Range(.Cells(sec3DatesStart, 6), .Cells(currentrow, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, )
        End With
    End Sub
    ''' <summary>
    ''' Fills the quantity-per-work layout: quantityReport(1) for section 1 and workReport(2) for
    ''' section 2, then section 3 from the chkQAWpar boxes. There is no ESP ratio here, so at most
    ''' three pairs plus PI can appear.
    ''' </summary>
    Private Sub finishQPW()
        'quantityReport
        quantityReport(1)
        'workReport
        workReport(2)
        'IAs
        'section 3 date headings
        currentrow = sec3DatesStart + 1
        If calc.GetFilter.CanDoOnlyByfield(CAfieldType.CA) Then
            destreport.Cells(currentrow - 1, 1).Value = "Industry Average:"
            destreport.Cells(currentrow - 1, 1).Font.Bold = True

            'there is a CA filter
            If inputForm.Options.ReportingField = CAfieldType.CA Then
                If Not CAcoll Is Nothing Then
                    ' In the CA reporting branch the value is written as text, with QtyUnits
                    ' appended after a space; the other branch below writes avgQW alone.
                    destreport.Cells(currentrow - 1, 2).Value = CAcoll.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA)).avgQW & " " & CAcoll.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA)).QtyUnits
                Else
                    destreport.Cells(currentrow - 1, 2).Value = "N/A"
                End If
            Else
                Dim tempcoll As CACollection
                tempcoll = OBSCollection.CAContainerFactory(CAfieldType.CA)
                If tempcoll.getRealCADetailsNoNew(calc.GetFilter.GetStringForField(CAfieldType.CA)) IsNot Nothing Then
                    ' Here the figure comes from the factory container, found by the filter's CA
                    ' string.
                    destreport.Cells(currentrow - 1, 2).Value = tempcoll.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA)).avgQW
                Else
                    destreport.Cells(currentrow - 1, 2).Value = "N/A"
                End If
            End If
            ' FormatQtyRange is applied to the value cell in every branch, including when it holds
            ' N/A.
            FormatQtyRange(destreport.Cells(currentrow - 1, 2))
        End If
        'average
        currentrow = currentrow + 1

        ' Averages go to column 6 on each checked pair's Cumulative row, two rows per ratio.
        If inputForm.chkQAWparEVQoverEVW.Checked Then
            Call calc.printEVbyEVavg(valueType.typeQty, valueType.typeWork, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkQAWparAQoverAW.Checked Then
            Call calc.printACbyACavg(valueType.typeQty, valueType.typeWork, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkQAWparAQoverEVW.Checked Then
            Call calc.printACbyEVavg(valueType.typeQty, valueType.typeWork, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        currentrow = sec3DatesStart + 1
        If inputForm.chkQAWparEVQoverEVW.Checked Then
            Call calc.printEVbyEVrp(valueType.typeQty, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printEVbyEVcum(valueType.typeQty, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkQAWparAQoverAW.Checked Then
            Call calc.printACbyACrp(valueType.typeQty, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printACbyACcum(valueType.typeQty, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkQAWparAQoverEVW.Checked Then
            Call calc.printACbyEVrp(valueType.typeQty, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printACbyEVcum(valueType.typeQty, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        ' PI takes the row after the blank one, with its average in column 6 and cumulative series
        ' from column 7 on the PI Cumulative row.
        If inputForm.chkQAWparPI.Checked Then
            currentrow = currentrow + 1
            Call calc.printPIrp(valueType.typeQty, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printPIavg(valueType.typeQty, valueType.typeWork, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6)) 'Average
            Call calc.printPIavg(valueType.typeQty, valueType.typeWork, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7)) 'Cumulative
        Else
            currentrow = currentrow - 1
        End If
        With destreport
            .Range(.Cells(sec3DatesStart, 6), .Cells(currentrow, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, )
        End With
    End Sub
    ''' <summary>
    ''' Fills the work-per-quantity layout: workReport(1), then quantityReport(2), then section 3
    ''' from the chkWAQpar boxes. The industry average shown is the reciprocal of avgQW.
    ''' </summary>
    Private Sub finishWPQ()
        'workReport
        workReport(1)
        'quantityReport
        quantityReport(2)
        'IAs
        'section 3 date headings
        currentrow = sec3DatesStart + 1
        If calc.GetFilter.CanDoOnlyByfield(CAfieldType.CA) Then
            destreport.Cells(currentrow - 1, 1).Value = "Industry Average:"
            destreport.Cells(currentrow - 1, 1).Font.Bold = True

            'there is a CA filter
            If inputForm.Options.ReportingField = CAfieldType.CA Then
                If Not CAcoll Is Nothing Then
                    ' avgQW is tested for zero before its reciprocal is taken, so a zero average
                    ' writes 0 instead of dividing. For example, avgQW = 4 gives 1 / 4 = 0.25,
                    ' passed through FormatWork with " hrs" appended.
                    If CAcoll.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA)).avgQW <> 0 Then
                        destreport.Cells(currentrow - 1, 2).Value = FormatWork(1 / CAcoll.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA)).avgQW) & " hrs"
                    Else
                        ' A numeric 0 is written here, not the hours text.
                        destreport.Cells(currentrow - 1, 2).Value = 0
                    End If
                Else
                    destreport.Cells(currentrow - 1, 2).Value = "N/A"
                End If
            Else
                Dim tempcoll As CACollection
                tempcoll = OBSCollection.CAContainerFactory(CAfieldType.CA)
                ' The factory branch applies the same lookup test, then the same zero guard before
                ' the reciprocal.
                If tempcoll.getRealCADetailsNoNew(calc.GetFilter.GetStringForField(CAfieldType.CA)) IsNot Nothing Then
                    If tempcoll.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA)).avgQW <> 0 Then
                        destreport.Cells(currentrow - 1, 2).Value = FormatWork((1 / tempcoll.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA)).avgQW)) & " hrs"
                    Else
                        destreport.Cells(currentrow - 1, 2).Value = 0
                    End If
                Else
                    destreport.Cells(currentrow - 1, 2).Value = "N/A"
                End If
            End If
        End If
        'average
        currentrow = currentrow + 1

        ' Averages again go two rows apart on the Cumulative rows, in HeadingsWPQ's checkbox
        ' order.
        If inputForm.chkWAQparEVWoverEVQ.Checked Then
            Call calc.printEVbyEVavg(valueType.typeWork, valueType.typeQty, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkWAQparAWoverAQ.Checked Then
            Call calc.printACbyACavg(valueType.typeWork, valueType.typeQty, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        If inputForm.chkWAQparAWoverEVQ.Checked Then
            Call calc.printACbyEVavg(valueType.typeWork, valueType.typeQty, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6))
            currentrow = currentrow + 2
        End If

        currentrow = sec3DatesStart + 1
        If inputForm.chkWAQparEVWoverEVQ.Checked Then
            Call calc.printEVbyEVrp(valueType.typeWork, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printEVbyEVcum(valueType.typeWork, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkWAQparAWoverAQ.Checked Then
            Call calc.printACbyACrp(valueType.typeWork, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printACbyACcum(valueType.typeWork, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        If inputForm.chkWAQparAWoverEVQ.Checked Then
            Call calc.printACbyEVrp(valueType.typeWork, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printACbyEVcum(valueType.typeWork, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
        End If

        ' The extra step skips the blank row HeadingsWPQ left before PI; the else branch below
        ' steps back to the last written row.
        If inputForm.chkWAQparPI.Checked Then
            currentrow = currentrow + 1
            Call calc.printPIrp(valueType.typeWork, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7))
            currentrow = currentrow + 1
            Call calc.printPIavg(valueType.typeWork, valueType.typeQty, True, calc.lastperiod, calc.lastperiod, destreport.Cells(currentrow, 6)) 'Average
            Call calc.printPIavg(valueType.typeWork, valueType.typeQty, True, 0, calc.lastperiod, destreport.Cells(currentrow, 7)) 'Cumulative
        Else
            currentrow = currentrow - 1
        End If
        With destreport
            .Range(.Cells(sec3DatesStart, 6), .Cells(currentrow, calc.lastperiod + 6 + 1)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, )
        End With
    End Sub
    ''' <summary>
    ''' Second pass of the report; it must run on an instance whose Initialise has completed, since
    ''' it reads the section rows, cwq and progressForm set there. calculateddata supplies only the
    ''' project name for the page headers; all figures come from the calc stored by Initialise.
    ''' </summary>
    Public Sub finish(ByRef calculateddata As Calculation)
        ' The same exact code checks as in Initialise; an unknown code fills nothing but still
        ' runs the page setup and closing steps below.
        If cwq = "CPW" Then Call finishCPW()
        If cwq = "CPQ" Then Call finishCPQ()
        If cwq = "QPW" Then Call finishQPW()
        If cwq = "WPQ" Then Call finishWPQ()
        ' Progress jumps straight to Maximum once the data is written.
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
        'make it wide enough to read
        addPageHeaders(destreport.PageSetup, calculateddata.projectname, True, destreport)
        ' AutoFit runs after all values are written, so the widths reflect the final contents.
        destreport.Columns.EntireColumn.AutoFit()
        'hide columns 3-5 to help fit everything onto a page
        destreport.Range(destreport.Cells(1, 3), destreport.Cells(1, 5)).EntireColumn.ColumnWidth = 0
        ' The progress window goes back to the shared progressWindowLocation instance as the last
        ' step.
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub
End Class
