' Builds an Excel line chart of productivity ratios per reporting period (cost per work, cost per
' quantity, quantity per work or work per quantity) from a Calculation, using a data sheet as the
' chart's source. Initialise must run first: it sets the title, opens a progress window, looks up
' optional CA averages, writes headings in row 8 and one period's start and finish dates per row
' from row 9 down. printvalues then fills the ratio columns for the chosen mode code, and
' assemblegraph charts column B plus the selected columns, draws a red status line, formats the
' chart, hides the data sheet and closes the progress window. The mode code picks the matching
' heading, print and range helpers. The two cost modes use period columns C–G, industry average H
' and cumulative I–M. The quantity and work modes use C–E, F and G–I.
Imports Microsoft.Office.Interop.Excel
Imports Excel = Microsoft.Office.Interop.Excel

Friend Class ProductivityGraph
    Private progressForm As frmProgress

    Private destgraphsheet As Excel.Worksheet
    Private DestWB As Excel.Workbook
    Private destChart As Excel.Chart
    ''' <summary>
    ''' Last sheet row holding period data, equal to 9 + lastperiod. With lastperiod 11 the data
    ''' sits in rows 9 to 20 and lastrow is 20. Every chart range string ends at this row.
    ''' </summary>
    Private lastrow As Integer
    Private heading As String
    Private calc As Calculation
    Private lastperiod As Integer
    Private graphType As String
    ''' <summary>
    ''' Mode code. Initialise's heading dispatch and printvalues match it ignoring case, while the
    ''' title suffixes and assemblegraph match it exactly.
    ''' </summary>
    Private costWorkQty As String
    Private currentrow As Integer
    Private inputForm As frmCrossTab

    ''' <summary>
    ''' Period and Cumulative come from the caller and decide which ratio columns go into the chart;
    ''' the industry-average column is added on its checkbox alone.
    ''' </summary>
    Private Cumulative As Boolean
    Private Period As Boolean
    ''' <summary>
    ''' CA averages used for the industry-average column. When this stays Nothing, that column is
    ''' left blank on every row.
    ''' </summary>
    Dim CAInf As CAInfo

    ''' <summary>
    ''' When True, printvalues and assemblegraph return at once without touching the sheet or chart.
    ''' </summary>
    Private errorStop As Boolean
    '16/02/10 added initialisation of CA information for CA module
    Public Function Initialise(ByRef inpForm As frmCrossTab, ByRef destsheet As Excel.Worksheet, ByRef currentCalculation As Calculation, ByRef heading2 As String, ByRef cwq As String, ByRef byPeriod As Boolean, ByRef cumul As Boolean) As Boolean
        Dim haserrors As Boolean = False
        inputForm = inpForm
        destgraphsheet = destsheet
        ' The sheet's parent workbook, used later to pick the chart name and to register the chart
        ' as server-viewable.
        DestWB = destsheet.Parent
        ' Row 9 is the first data row. The date loop below resets this to 8 and increments before
        ' each write.
        currentrow = 9

        heading = heading2

        calc = currentCalculation
        ' Only exact upper-case codes get a suffix; for example, heading "Prod" with "CPW" becomes
        ' "Prod (Cost Per Work)".
        If cwq = "CPW" Then
            heading += " (Cost Per Work)"
        End If
        If cwq = "CPQ" Then
            heading += " (Cost Per Quantity)"
        End If
        If cwq = "QPW" Then
            heading += " (Quantity Per Work)"
        End If
        If cwq = "WPQ" Then
            heading += " (Work Per Quantity)"
        End If

        ' The progress window is titled with the suffixed heading before generateGraphHeading
        ' replaces it below.
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(heading)

        progressForm.Show()

        ' One step per period, matching the single PerformStep in each print loop; assemblegraph
        ' sets the bar to this maximum at the end.
        progressForm.ProgressBar1.Maximum = calc.lastperiod + 1
        progressForm.ProgressBar1.Step = 1

        ' The value returned here is the chart title later passed to ChartWizard.
        heading = generateGraphHeading(heading, calc)
        'end of new bit
        lastperiod = currentCalculation.lastperiod
        costWorkQty = cwq
        'dates on the graph

        Cumulative = cumul
        Period = byPeriod

        'Add in CA information to this graph 
        '16/02/10 reads in CA information from d/bases
        If calc.GetFilter.CanDoOnlyByfield(CAfieldType.CA) Then
            If inpForm.Options.ReportingField = CAfieldType.CA Then
                Dim CAcol As CACollection = OBSCollection.CAContainerFactory(CAfieldType.CA)
                CAInf = CAcol.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA))
            Else
                Dim CAcol As CACollection = OBSCollection.CAContainerFactory(CAfieldType.CA)
                If CAcol.getRealCADetailsNoNew(calc.GetFilter.GetStringForField(CAfieldType.CA)) IsNot Nothing Then
                    CAInf = CAcol.getRealCADetails(calc.GetFilter.GetStringForField(CAfieldType.CA))
                End If
            End If
        Else
            CAInf = Nothing
        End If
        'end of new bit

        destsheet.Cells(8, 1).Value = "Start Date"
        destsheet.Cells(8, 2).Value = "Finish Date"

        ' Each helper writes only the heading blocks allowed by the form's Period/Cumulative/Both
        ' option buttons, plus the industry-average heading.
        If UCase(cwq) = "CPW" Then  'cost per work
            costPerWorkHeadingsPROD(destsheet)
        ElseIf UCase(cwq) = "CPQ" Then  ' cost per quanitty
            costPerQuantityHeadingsPROD(destsheet)
        ElseIf UCase(cwq) = "QPW" Then  ' quantity per work
            quantityPerWorkHeadingsPROD(destsheet)
        ElseIf UCase(cwq) = "WPQ" Then  'work per quantity
            WorkPerQuantityHeadingsPROD(destsheet)

        End If

        Dim tmprow As Integer = currentrow

        Dim currentdate As Date = currentCalculation.firstdate

        ' Rows run from 9 to 9 + lastperiod. For lastperiod 3 that is rows 9, 10, 11 and 12, and
        ' lastrow becomes 12.
        currentrow = 8
        For c As Integer = 0 To currentCalculation.lastperiod
            currentrow = currentrow + 1
            destsheet.Cells(currentrow, 1).Value = currentCalculation.CalculationType.getFirstPeriodDay(currentdate)
            destsheet.Cells(currentrow, 2).Value = currentCalculation.CalculationType.getLastPeriodDay(currentdate)
            ' Moving to the next period's start means each row's first and last day come from
            ' consecutive periods beginning at firstdate.
            currentdate = currentCalculation.CalculationType.StartOfNextPeriod(currentdate)
            formatdaterange(destsheet.Cells(currentrow, 1))
            formatdaterange(destsheet.Cells(currentrow, 2))


        Next
        ' Records the final data row for the range strings built in assemblegraph.
        lastrow = currentrow
        Return haserrors
    End Function
    ''' <summary>
    ''' Cost per work layout: period headings in C–G, the industry average always in H, cumulative
    ''' headings in I–M. The "Both" option fills both blocks.
    ''' </summary>
    Private Sub costPerWorkHeadingsPROD(ByRef destsheet As Excel.Worksheet)
        If inputForm.optCAWparPeriod.Checked = True Or inputForm.optCAWparBoth.Checked = True Then
            destsheet.Cells(8, 3).Value = "EV\EVW Period"
            destsheet.Cells(8, 4).Value = "AC\AW Period"
            destsheet.Cells(8, 5).Value = "AC\EVW Period"
            destsheet.Cells(8, 6).Value = "ESP\EV Period"
            destsheet.Cells(8, 7).Value = "ESP\AC Period"
        End If

        If inputForm.optCAWparCumulative.Checked = True Or inputForm.optCAWparBoth.Checked = True Then

            destsheet.Cells(8, 9).Value = "EV\EVW Cumulative"
            destsheet.Cells(8, 10).Value = "AC\AW Cumulative"
            destsheet.Cells(8, 11).Value = "AC\EVW Cumulative"
            destsheet.Cells(8, 12).Value = "ESP\EV Cumulative"
            destsheet.Cells(8, 13).Value = "ESP\AC Cumulative"

        End If
        destsheet.Cells(8, 8).Value = "Industry Avg"
    End Sub
    ''' <summary>
    ''' Same layout as the cost per work headings, with quantity in place of work.
    ''' </summary>
    Private Sub costPerQuantityHeadingsPROD(ByRef destsheet As Excel.Worksheet)

        If inputForm.optCAQparPeriod.Checked = True Or inputForm.optCAQparBoth.Checked = True Then
            destsheet.Cells(8, 3).Value = "EV\EVQ Period"
            destsheet.Cells(8, 4).Value = "AC\AQ Period"
            destsheet.Cells(8, 5).Value = "AC\EVQ Period"
            destsheet.Cells(8, 6).Value = "ESP\EVQ Period"
            destsheet.Cells(8, 7).Value = "ESP\ACQ Period"
        End If

        If inputForm.optCAQparCumulative.Checked = True Or inputForm.optCAQparBoth.Checked = True Then

            destsheet.Cells(8, 9).Value = "EV\EVQ Cumulative"
            destsheet.Cells(8, 10).Value = "AC\AQ Cumulative"
            destsheet.Cells(8, 11).Value = "AC\EVQ Cumulative"
            destsheet.Cells(8, 12).Value = "ESP\EVQ Cumulative"
            destsheet.Cells(8, 13).Value = "ESP\ACQ Cumulative"

        End If
        destsheet.Cells(8, 8).Value = "Industry Avg"

    End Sub
    ''' <summary>
    ''' Three-ratio layout: period headings in C–E, the industry average in F, cumulative headings
    ''' in G–I.
    ''' </summary>
    Private Sub quantityPerWorkHeadingsPROD(ByRef destsheet As Excel.Worksheet)


        If inputForm.optQAWparPeriod.Checked = True Or inputForm.optQAWparBoth.Checked = True Then
            destsheet.Cells(8, 3).Value = "EVQ\EVW Period"
            destsheet.Cells(8, 4).Value = "AQ\AW Period"
            destsheet.Cells(8, 5).Value = "AQ\EVW Period"
        End If
        If inputForm.optQAWparCumulative.Checked = True Or inputForm.optQAWparBoth.Checked = True Then

            destsheet.Cells(8, 7).Value = "EVQ\EVW Cumulative"
            destsheet.Cells(8, 8).Value = "AQ\AW Cumulative"
            destsheet.Cells(8, 9).Value = "AQ\EVW Cumulative"
        End If
        destsheet.Cells(8, 6).Value = "Industry Avg"

    End Sub
    ''' <summary>
    ''' Mirrors the quantity per work layout with the ratios inverted; the industry average stays in
    ''' F.
    ''' </summary>
    Private Sub WorkPerQuantityHeadingsPROD(ByRef destsheet As Excel.Worksheet)


        If inputForm.optWAQparPeriod.Checked = True Or inputForm.optWAQparBoth.Checked = True Then
            destsheet.Cells(8, 3).Value = "EVW\EVQ Period"
            destsheet.Cells(8, 4).Value = "AW\AQ Period"
            destsheet.Cells(8, 5).Value = "AW\EVQ Period"
        End If
        If inputForm.optWAQparCumulative.Checked = True Or inputForm.optWAQparBoth.Checked = True Then

            destsheet.Cells(8, 7).Value = "EVW\EVQ Cumulative"
            destsheet.Cells(8, 8).Value = "AW\AQ Cumulative"

            destsheet.Cells(8, 9).Value = "AW\EVQ Cumulative"

        End If
        destsheet.Cells(8, 6).Value = "Industry Avg"

    End Sub
    'printing values 
    Private Sub printvaluesPRODCPW()
        ' Period i goes to row 9 + i, matching the date rows from Initialise, and i is passed as
        ' both range arguments so each cell covers one period. Every column is printed whatever
        ' options were chosen; only the range helpers decide what is charted.
        For i As Integer = 0 To calc.lastperiod
            calc.printEVbyEVrp(valueType.typeCost, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 3)) 'Cost per work EV/EVW
            calc.printACbyACrp(valueType.typeCost, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 4)) 'Cost per work AC/AW
            calc.printACbyEVrp(valueType.typeCost, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 5))  'Cost per work AC/EVW
            ' The ESP ratios take only the denominator type, unlike the ones above, which take
            ' numerator and denominator.
            calc.printESPbyEVrp(valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 6))  'Cost per work ESP/EV
            calc.printESPbyACrp(valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 7))  'Cost per work ESP/AC
            If CAInf IsNot Nothing Then
                ' The same average goes on every row, so it charts as a flat reference line.
                destgraphsheet.Cells(9 + i, 8).Value = CAInf.avgCW
                FormatRange(destgraphsheet.Cells(9 + i, 8), valueType.typeCost)
            End If
            calc.printEVbyEVcum(valueType.typeCost, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 9)) 'Cumulative values
            calc.printACbyACcum(valueType.typeCost, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 10))  'Cumulative values
            calc.printACbyEVcum(valueType.typeCost, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 11))  'Cumulative values
            calc.printESPbyEVcum(valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 12))  'Cumulative values
            calc.printESPbyACcum(valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 13))  'Cumulative values
            progressForm.ProgressBar1.PerformStep()
        Next
        ' Recomputed the same way as in Initialise, so this matches even if the print routine runs
        ' alone.
        lastrow = 9 + calc.lastperiod
    End Sub
    Private Sub printvaluesPRODCPQ()

        For i As Integer = 0 To calc.lastperiod
            calc.printEVbyEVrp(valueType.typeCost, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 3))
            calc.printACbyACrp(valueType.typeCost, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 4))
            calc.printACbyEVrp(valueType.typeCost, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 5))
            calc.printESPbyEVrp(valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 6))
            calc.printESPbyACrp(valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 7))
            If CAInf IsNot Nothing Then
                ' The cost per quantity average fills H, formatted as cost like the ratios beside
                ' it.
                destgraphsheet.Cells(9 + i, 8).Value = CAInf.avgCQ
                FormatRange(destgraphsheet.Cells(9 + i, 8), valueType.typeCost)
            End If
            calc.printEVbyEVcum(valueType.typeCost, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 9))
            calc.printACbyACcum(valueType.typeCost, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 10))
            calc.printACbyEVcum(valueType.typeCost, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 11))
            calc.printESPbyEVcum(valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 12))
            calc.printESPbyACcum(valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 13))
            progressForm.ProgressBar1.PerformStep()
        Next
        lastrow = 9 + calc.lastperiod

    End Sub
    Private Sub printvaluesPRODQPW()

        ' The industry average here sits in F, not H, since there are only three ratios per block.
        For i As Integer = 0 To calc.lastperiod
            calc.printEVbyEVrp(valueType.typeQty, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 3))
            calc.printACbyACrp(valueType.typeQty, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 4))
            calc.printACbyEVrp(valueType.typeQty, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 5))
            If CAInf IsNot Nothing Then
                destgraphsheet.Cells(9 + i, 6).Value = CAInf.avgQW
                FormatRange(destgraphsheet.Cells(9 + i, 6), valueType.typeQty)
            End If
            calc.printEVbyEVcum(valueType.typeQty, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 7))
            calc.printACbyACcum(valueType.typeQty, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 8))
            calc.printACbyEVcum(valueType.typeQty, valueType.typeWork, True, i, i, destgraphsheet.Cells(9 + i, 9))

            progressForm.ProgressBar1.PerformStep()
        Next
        lastrow = 9 + calc.lastperiod
    End Sub
    Private Sub printvaluesPRODWPQ()


        For i As Integer = 0 To calc.lastperiod
            calc.printEVbyEVrp(valueType.typeWork, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 3))
            calc.printACbyACrp(valueType.typeWork, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 4))
            calc.printACbyEVrp(valueType.typeWork, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 5))
            ' The work per quantity average is the reciprocal of the quantity per work average.
            ' For example, avgQW 4 gives 0.25. The zero check keeps the division from failing and
            ' leaves F blank instead.
            If CAInf IsNot Nothing AndAlso CAInf.avgQW <> 0 Then
                destgraphsheet.Cells(9 + i, 6).Value = 1 / CAInf.avgQW
                FormatRange(destgraphsheet.Cells(9 + i, 6), valueType.typeWork)
            End If
            calc.printEVbyEVcum(valueType.typeWork, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 7))
            calc.printACbyACcum(valueType.typeWork, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 8))
            calc.printACbyEVcum(valueType.typeWork, valueType.typeQty, True, i, i, destgraphsheet.Cells(9 + i, 9))

            progressForm.ProgressBar1.PerformStep()
        Next
        lastrow = 9 + calc.lastperiod

    End Sub
    ''' <summary>
    ''' Builds a comma-separated list of absolute ranges from row 8 to lastrow for each ticked ratio
    ''' whose Period or Cumulative flag is set. For example, EV/EVW and the industry average ticked,
    ''' with Period on and lastrow 20, gives "$C$8:$C$20" joined via addRange with "$H$8:$H$20".
    ''' Ranges are appended in column order, which sets the series order in the chart.
    ''' </summary>
    Private Function columnRangesCPW() As String
        columnRangesCPW = ""
        With inputForm

            ' The first entry is assigned directly; later ones go through addRange, which receives
            ' an empty string when earlier boxes were not selected.
            If .chkCAWparEVoverEVW.Checked = True And Period Then columnRangesCPW = "$C$" & 8 & ":$C$" & lastrow
            If .chkCAWparACoverAW.Checked = True And Period Then columnRangesCPW = addRange(columnRangesCPW, "$D$" & 8 & ":$D$" & lastrow)
            If .chkCAWparACoverEVW.Checked = True And Period Then columnRangesCPW = addRange(columnRangesCPW, "$E$" & 8 & ":$E$" & lastrow)
            If .chkCAWparESPoverEVW.Checked = True And Period Then columnRangesCPW = addRange(columnRangesCPW, "$F$" & 8 & ":$F$" & lastrow)
            If .chkCAWparESPoverAW.Checked = True And Period Then columnRangesCPW = addRange(columnRangesCPW, "$G$" & 8 & ":$G$" & lastrow)
            If .chkCAWparIA.Checked = True Then columnRangesCPW = addRange(columnRangesCPW, "$H$" & 8 & ":$H$" & lastrow)
            If .chkCAWparEVoverEVW.Checked = True And Cumulative Then columnRangesCPW = addRange(columnRangesCPW, "$I$" & 8 & ":$I$" & lastrow)
            If .chkCAWparACoverAW.Checked = True And Cumulative Then columnRangesCPW = addRange(columnRangesCPW, "$J$" & 8 & ":$J$" & lastrow)
            If .chkCAWparACoverEVW.Checked = True And Cumulative Then columnRangesCPW = addRange(columnRangesCPW, "$K$" & 8 & ":$K$" & lastrow)
            If .chkCAWparESPoverEVW.Checked = True And Cumulative Then columnRangesCPW = addRange(columnRangesCPW, "$L$" & 8 & ":$L$" & lastrow)
            If .chkCAWparESPoverAW.Checked = True And Cumulative Then columnRangesCPW = addRange(columnRangesCPW, "$M$" & 8 & ":$M$" & lastrow)

        End With
    End Function
    ''' <summary>
    ''' Same checkbox-to-column mapping as columnRangesCPW, with the quantity checkboxes.
    ''' </summary>
    Private Function columnRangesCPQ() As String

        columnRangesCPQ = ""
        With inputForm
            If .chkCAQparEVoverEVQ.Checked = True And Period Then columnRangesCPQ = "$C$" & 8 & ":$C$" & lastrow
            If .chkCAQparACoverAQ.Checked = True And Period Then columnRangesCPQ = addRange(columnRangesCPQ, "$D$" & 8 & ":$D$" & lastrow)
            If .chkCAQparACoverEVQ.Checked = True And Period Then columnRangesCPQ = addRange(columnRangesCPQ, "$E$" & 8 & ":$E$" & lastrow)
            If .chkCAQparESPoverEVQ.Checked = True And Period Then columnRangesCPQ = addRange(columnRangesCPQ, "$F$" & 8 & ":$F$" & lastrow)
            If .chkCAQparESPoverAQ.Checked = True And Period Then columnRangesCPQ = addRange(columnRangesCPQ, "$G$" & 8 & ":$G$" & lastrow)
            If .chkCAQparIA.Checked = True Then columnRangesCPQ = addRange(columnRangesCPQ, "$H$" & 8 & ":$H$" & lastrow)
            If .chkCAQparEVoverEVQ.Checked = True And Cumulative Then columnRangesCPQ = addRange(columnRangesCPQ, "$I$" & 8 & ":$I$" & lastrow)
            If .chkCAQparACoverAQ.Checked = True And Cumulative Then columnRangesCPQ = addRange(columnRangesCPQ, "$J$" & 8 & ":$J$" & lastrow)
            If .chkCAQparACoverEVQ.Checked = True And Cumulative Then columnRangesCPQ = addRange(columnRangesCPQ, "$K$" & 8 & ":$K$" & lastrow)
            If .chkCAQparESPoverEVQ.Checked = True And Cumulative Then columnRangesCPQ = addRange(columnRangesCPQ, "$L$" & 8 & ":$L$" & lastrow)
            If .chkCAQparESPoverAQ.Checked = True And Cumulative Then columnRangesCPQ = addRange(columnRangesCPQ, "$M$" & 8 & ":$M$" & lastrow)
        End With
    End Function
    ''' <summary>
    ''' Three-ratio mapping: period columns C–E, industry average F, cumulative G–I.
    ''' </summary>
    Private Function columnRangesQPW() As String



        columnRangesQPW = ""
        With inputForm
            If .chkQAWparEVQoverEVW.Checked = True And Period Then columnRangesQPW = "$C$" & 8 & ":$C$" & lastrow
            If .chkQAWparAQoverAW.Checked = True And Period Then columnRangesQPW = addRange(columnRangesQPW, "$D$" & 8 & ":$D$" & lastrow)
            If .chkQAWparAQoverEVW.Checked = True And Period Then columnRangesQPW = addRange(columnRangesQPW, "$E$" & 8 & ":$E$" & lastrow)
            If .chkQAWparIA.Checked = True Then columnRangesQPW = addRange(columnRangesQPW, "$F$" & 8 & ":$F$" & lastrow)
            If .chkQAWparEVQoverEVW.Checked = True And Cumulative Then columnRangesQPW = addRange(columnRangesQPW, "$G$" & 8 & ":$G$" & lastrow)
            If .chkQAWparAQoverAW.Checked = True And Cumulative Then columnRangesQPW = addRange(columnRangesQPW, "$H$" & 8 & ":$H$" & lastrow)
            If .chkQAWparAQoverEVW.Checked = True And Cumulative Then columnRangesQPW = addRange(columnRangesQPW, "$I$" & 8 & ":$I$" & lastrow)

        End With
    End Function
    ''' <summary>
    ''' Same column mapping as columnRangesQPW, with the work per quantity checkboxes.
    ''' </summary>
    Private Function columnRangesWPQ() As String
        columnRangesWPQ = ""
        With inputForm
            If .chkWAQparEVWoverEVQ.Checked = True And Period Then columnRangesWPQ = "$C$" & 8 & ":$C$" & lastrow
            If .chkWAQparAWoverAQ.Checked = True And Period Then columnRangesWPQ = addRange(columnRangesWPQ, "$D$" & 8 & ":$D$" & lastrow)
            If .chkWAQparAWoverEVQ.Checked = True And Period Then columnRangesWPQ = addRange(columnRangesWPQ, "$E$" & 8 & ":$E$" & lastrow)
            If .chkWAQparIA.Checked = True Then columnRangesWPQ = addRange(columnRangesWPQ, "$F$" & 8 & ":$F$" & lastrow)
            If .chkWAQparEVWoverEVQ.Checked = True And Cumulative Then columnRangesWPQ = addRange(columnRangesWPQ, "$G$" & 8 & ":$G$" & lastrow)
            If .chkWAQparAWoverAQ.Checked = True And Cumulative Then columnRangesWPQ = addRange(columnRangesWPQ, "$H$" & 8 & ":$H$" & lastrow)
            If .chkWAQparAWoverEVQ.Checked = True And Cumulative Then columnRangesWPQ = addRange(columnRangesWPQ, "$I$" & 8 & ":$I$" & lastrow)
        End With
    End Function

    'printing the values
    Public Sub printvalues()
        If errorStop Then Exit Sub
        ' Exactly one writer runs for a recognised code; an unrecognised code writes no values.
        If UCase(costWorkQty) = "CPW" Then
            printvaluesPRODCPW()
        End If
        If UCase(costWorkQty) = "CPQ" Then
            printvaluesPRODCPQ()
        End If
        If UCase(costWorkQty) = "QPW" Then
            printvaluesPRODQPW()
        End If
        If UCase(costWorkQty) = "WPQ" Then

            printvaluesPRODWPQ()

        End If


    End Sub

    ''' <summary>
    ''' The chart object is supplied by the caller; this routine names, fills and formats it.
    ''' </summary>
    Public Sub assemblegraph(ByRef ch As Excel.Chart)
        If errorStop Then Exit Sub
        destChart = ch


        ' Right(name, Len - 2) drops the first two characters of the data sheet's name, so "ABxyz"
        ' gives "xyz" as the base for the chart name.
        destChart.Name = getBestChartName(DestWB, Right(destgraphsheet.Name, Len(destgraphsheet.Name) - 2))
        If hasSharepoint Then DestWB.ServerViewableItems.Add(destChart)

        'create graph
        If costWorkQty = "CPW" Then

            ' Column B (finish dates) supplies the category axis. The same union of B and the
            ' selected columns goes to removeZeros and then to ChartWizard as a line chart. Series
            ' are plotted by column, with the first column as labels, the first row as names, a
            ' legend, and the heading as title.
            removeZeros(destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesCPW))
            destChart.ChartWizard(destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesCPW), XlChartType.xlLine, 1, XlRowCol.xlColumns, 1, 1, 1, heading, "Period", "Cost/Work", "")
            destChart.ChartTitle.Font.Size = 12
        ElseIf costWorkQty = "CPQ" Then
            removeZeros(destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesCPQ))
            destChart.ChartWizard(destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesCPQ), XlChartType.xlLine, 1, XlRowCol.xlColumns, 1, 1, 1, heading, "Period", "Cost/Quantity", "")
            destChart.ChartTitle.Font.Size = 12
        ElseIf costWorkQty = "QPW" Then
            removeZeros(destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesQPW))
            destChart.ChartWizard(destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesQPW), XlChartType.xlLine, 1, XlRowCol.xlColumns, 1, 1, 1, heading, "Period", "Quantity/Work", "")
            destChart.ChartTitle.Font.Size = 12
        ElseIf costWorkQty = "WPQ" Then
            removeZeros(destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesWPQ))
            destChart.ChartWizard(destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesWPQ), XlChartType.xlLine, 1, XlRowCol.xlColumns, 1, 1, 1, heading, "Period", "Work/Quantity", "")
            destChart.ChartTitle.Font.Size = 12
        End If
        Dim yAxis As Excel.Axes
        ' If the axes cannot be read, execution jumps to L0, skipping the tick orientation,
        ' quarterly spacing and status line while still applying the formatting below.
        On Error GoTo L0
        yAxis = destChart.Axes(, XlAxisGroup.xlPrimary)

        On Error GoTo 0

        Dim xAxis As Excel.Axis = yAxis.Item(XlAxisType.xlCategory, XlAxisGroup.xlPrimary)
        xAxis.TickLabels.Orientation = XlTickLabelOrientation.xlTickLabelOrientationUpward
        ' Quarterly calculations get a minor unit of 3 on the category axis.
        If calc.CalculationType.getcalculation = periodCalculations.CalculationType.Quarterly Then
            destChart.Axes(, XlAxisGroup.xlPrimary).item(XlAxisType.xlCategory).MinorUnit = 3
        End If
        Dim yAx1 As Excel.Axis = yAxis.Item(XlAxisType.xlValue, XlAxisGroup.xlPrimary)
        ' Draws a vertical line across the full value-axis height at a fraction of the category
        ' axis width given by statusDistanceMultiplier. For example, a multiplier of 0.5 places it
        ' mid-axis.
        Dim statusline As Shape = destChart.Shapes.AddLine(xAxis.Left + xAxis.Width * statusDistanceMultiplier(calc, False, False), yAx1.Top, xAxis.Left + xAxis.Width * statusDistanceMultiplier(calc, False, False), yAx1.Top + yAx1.Height)
        statusline.Line.ForeColor.RGB = RGB(255, 0, 0)
        statusline.Line.Weight = 1.5

L0:
        ' L0 is reached both normally and after an axes error, so the formatting below always
        ' runs.
        destChart.Activate()
        'changes the background from gray to white
        With destChart.PlotArea.Interior
            .ColorIndex = 2
            .PatternColorIndex = 1
            .Pattern = Excel.Constants.xlBoth
        End With

        removeYellow(destChart)

        ' Both axes get major gridlines so values can be read against the white plot area.
        destChart.Axes(, XlAxisGroup.xlPrimary).item(XlAxisType.xlCategory).HasMajorGridlines = True
        destChart.Axes(, XlAxisGroup.xlPrimary).item(XlAxisType.xlValue).HasMajorGridlines = True

        addPageHeaders(destChart.PageSetup, calc.projectname, True, Nothing)

        ' The data sheet is hidden once the chart references it; the chart still draws from it.
        destgraphsheet.Visible = Excel.XlSheetVisibility.xlSheetHidden
        destChart.Deselect()
        ' The bar is forced to full before the window is closed through the shared progress window
        ' manager.
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

End Class
