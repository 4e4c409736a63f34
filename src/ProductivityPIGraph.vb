' Builds a worksheet table of productivity indices and a line chart from it, for one of four ratio
' modes: CPW, CPQ, QPW or WPQ. Initialise must run first. It stores the form, sheet, calculation
' and mode flags, opens a progress window, and writes the header row and each period's start and
' finish dates from row 9 down. printvalues then has the calculation write each period's PI values
' into the mode's columns, advancing the progress bar. assemblegraph charts column B against the
' selected PI columns, formats the chart, hides the data sheet and closes the progress window.
Imports Microsoft.Office.Interop.Excel

Friend Class ProductivityPIGraph

    Private progressForm As frmProgress
    Private destgraphsheet As Microsoft.Office.Interop.Excel.Worksheet
    Private DestWB As Microsoft.Office.Interop.Excel.Workbook
    Private destChart As Microsoft.Office.Interop.Excel.Chart
    ''' <summary>
    ''' Last worksheet row holding period data, which equals 9 plus the calculation's last period.
    ''' It is the end row of every chart source range.
    ''' </summary>
    Private lastrow As Integer
    Private heading As String
    Private calc As Calculation
    Private lastperiod As Integer
    Private graphType As String
    ''' <summary>
    ''' Mode code. Initialise and printvalues compare it after UCase, while the heading suffix and
    ''' assemblegraph compare it exactly.
    ''' </summary>
    Private costWorkQty As String
    Private currentrow As Integer
    Private inputForm As frmCrossTab
    ''' <summary>
    ''' Set by the caller, not read from the form; they alone decide which PI columns columnRanges*
    ''' passes to the chart.
    ''' </summary>
    Private Cumulative, Period As Boolean
    ''' <summary>
    ''' When set, printvalues and assemblegraph return at once without touching the sheet or chart.
    ''' </summary>
    Private errorStop As Boolean

    ''' <summary>
    ''' Must be called before printvalues and assemblegraph, because it sets every field they read.
    ''' The returned flag starts as False and nothing here changes it.
    ''' </summary>
    Public Function Initialise(ByRef inpForm As frmCrossTab, ByRef destsheet As Microsoft.Office.Interop.Excel.Worksheet, ByRef currentCalculation As Calculation, ByRef heading2 As String, ByRef cwq As String, ByRef byPeriod As Boolean, ByRef cumul As Boolean) As Boolean

        Dim Busyyellowed As Boolean = False

        inputForm = inpForm
        destgraphsheet = destsheet
        DestWB = destsheet.Parent
        currentrow = 9
        heading = heading2
        calc = currentCalculation

        If cwq = "CPW" Then
            heading = heading & " (Cost Per Work)"
        End If

        If cwq = "CPQ" Then
            heading = heading & " (Cost Per Quantity)"
        End If

        If cwq = "QPW" Then
            heading = heading & " (Quantity Per Work)"
        End If

        If cwq = "WPQ" Then
            heading = heading & " (Work Per Quantity)"
        End If

        ' The progress window title uses the heading with its mode suffix but before
        ' generateGraphHeading rewrites it.
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(heading)
        progressForm.Show()
        ' There is one progress step per period printed by printvalues, so a last period of 11
        ' gives a maximum of 12.
        progressForm.ProgressBar1.Maximum = calc.lastperiod + 1
        progressForm.ProgressBar1.Step = 1

        heading = generateGraphHeading(heading, calc)

        lastperiod = currentCalculation.lastperiod
        costWorkQty = cwq
        Cumulative = cumul
        Period = byPeriod

        ' Row 8 is the header row. Chart sources start at row 8, so these texts become series
        ' names.
        destsheet.Cells(8, 1).Value = "Start Date"
        destsheet.Cells(8, 2).Value = "Finish Date"


        ' Cost modes put Industry Avg in H and the PI columns in N and O; the quantity and work
        ' modes use F, J and K.
        If UCase(cwq) = "CPW" Then
            costPerWorkHeadingsPROD(destsheet)
        ElseIf UCase(cwq) = "CPQ" Then
            costPerQuantityHeadingsPROD(destsheet)
        ElseIf UCase(cwq) = "QPW" Then
            quantityPerWorkHeadingsPROD(destsheet)
        ElseIf UCase(cwq) = "WPQ" Then
            WorkPerQuantityHeadingsPROD(destsheet)
        End If

        Dim i As Integer = currentrow
        Dim startingdatetobereported As Date = currentCalculation.firstdate
        Dim periodnumber As Integer

        ' Reset to 8 and incremented before each write, so period 0 lands on row 9. For example, a
        ' last period of 3 fills rows 9 to 12 and leaves lastrow at 12.
        currentrow = 8
        For periodnumber = 0 To currentCalculation.lastperiod
            currentrow = currentrow + 1

            'set the beginning and ending dates for the period to be reported

            destsheet.Cells(currentrow, 1).Value = currentCalculation.CalculationType.getFirstPeriodDay(startingdatetobereported)
            destsheet.Cells(currentrow, 2).Value = currentCalculation.CalculationType.getLastPeriodDay(startingdatetobereported)
            ' Both cells are filled from the current date before it advances, so each row holds
            ' the bounds of its own period.
            startingdatetobereported = currentCalculation.CalculationType.StartOfNextPeriod(startingdatetobereported)

            'format between - after the desired period has been put into the appropriate fields
            formatdaterange(CType(destsheet.Cells(currentrow, 1), Microsoft.Office.Interop.Excel.Range))
            formatdaterange(CType(destsheet.Cells(currentrow, 2), Microsoft.Office.Interop.Excel.Range))

        Next periodnumber

        lastrow = currentrow

        Return Busyyellowed

    End Function

    ''' <summary>
    ''' A Both option writes both PI headings. Industry Avg is written whatever option is chosen.
    ''' </summary>
    Private Sub costPerWorkHeadingsPROD(ByRef destsheet As Microsoft.Office.Interop.Excel.Worksheet)
        If inputForm.optCAWparPeriod.Checked Or inputForm.optCAWparBoth.Checked Then
            destsheet.Cells(8, 14).Value = "PI Period"
        End If

        If inputForm.optCAWparCumulative.Checked Or inputForm.optCAWparBoth.Checked Then
            destsheet.Cells(8, 15).Value = "PI Cumulative"
        End If
        destsheet.Cells(8, 8).Value = "Industry Avg"

    End Sub

    Private Sub costPerQuantityHeadingsPROD(ByRef destsheet As Microsoft.Office.Interop.Excel.Worksheet)
        If inputForm.optCAQparPeriod.Checked Or inputForm.optCAQparBoth.Checked Then
            destsheet.Cells(8, 14).Value = "PI Period"
        End If

        If inputForm.optCAQparCumulative.Checked Or inputForm.optCAQparBoth.Checked Then
            destsheet.Cells(8, 15).Value = "PI Cumulative"
        End If
        destsheet.Cells(8, 8).Value = "Industry Avg"

    End Sub

    Private Sub quantityPerWorkHeadingsPROD(ByRef destsheet As Microsoft.Office.Interop.Excel.Worksheet)

        ' Same pattern as the cost modes, shifted to columns J and K, with Industry Avg in F.
        If inputForm.optQAWparPeriod.Checked Or inputForm.optQAWparBoth.Checked Then destsheet.Cells(8, 10).Value = "PI Period"

        If inputForm.optQAWparCumulative.Checked Or inputForm.optQAWparBoth.Checked Then
            destsheet.Cells(8, 11).Value = "PI Cumulative"
        End If
        destsheet.Cells(8, 6).Value = "Industry Avg"

    End Sub

    Private Sub WorkPerQuantityHeadingsPROD(ByRef destsheet As Microsoft.Office.Interop.Excel.Worksheet)

        If inputForm.optWAQparPeriod.Checked Or inputForm.optWAQparBoth.Checked Then
            destsheet.Cells(8, 10).Value = "PI Period"

        End If
        If inputForm.optWAQparCumulative.Checked Or inputForm.optWAQparBoth.Checked Then
            destsheet.Cells(8, 11).Value = "PI Cumulative"
        End If
        destsheet.Cells(8, 6).Value = "Industry Avg"

    End Sub

    ''' <summary>
    ''' For period p, printPIrp fills N(9+p) and printPIavg fills O(9+p) with cost against work,
    ''' using p as both the start and end period.
    ''' </summary>
    Private Sub printvaluesPRODCPW()
        Dim periodnumber As Integer

        For periodnumber = 0 To calc.lastperiod
            calc.printPIrp(valueType.typeCost, valueType.typeWork, True, periodnumber, periodnumber, CType(destgraphsheet.Cells(9 + periodnumber, 14), Microsoft.Office.Interop.Excel.Range))
            calc.printPIavg(valueType.typeCost, valueType.typeWork, True, periodnumber, periodnumber, CType(destgraphsheet.Cells(9 + periodnumber, 15), Microsoft.Office.Interop.Excel.Range))
            progressForm.ProgressBar1.PerformStep()

        Next


        ' Gives the same value Initialise already stored, so the chart range is unchanged.
        lastrow = 9 + calc.lastperiod

    End Sub

    ''' <summary>
    ''' Same as printvaluesPRODCPW but with cost against quantity.
    ''' </summary>
    Private Sub printvaluesPRODCPQ()
        Dim periodnumber As Integer

        For periodnumber = 0 To calc.lastperiod
            calc.printPIrp(valueType.typeCost, valueType.typeQty, True, periodnumber, periodnumber, CType(destgraphsheet.Cells(9 + periodnumber, 14), Microsoft.Office.Interop.Excel.Range))
            calc.printPIavg(valueType.typeCost, valueType.typeQty, True, periodnumber, periodnumber, CType(destgraphsheet.Cells(9 + periodnumber, 15), Microsoft.Office.Interop.Excel.Range))
            progressForm.ProgressBar1.PerformStep()
        Next periodnumber

        lastrow = 9 + calc.lastperiod

    End Sub

    ''' <summary>
    ''' Quantity against work, written to columns J and K instead of N and O.
    ''' </summary>
    Private Sub printvaluesPRODQPW()
        Dim periodnumber As Integer

        For periodnumber = 0 To calc.lastperiod
            calc.printPIrp(valueType.typeQty, valueType.typeWork, True, periodnumber, periodnumber, CType(destgraphsheet.Cells(9 + periodnumber, 10), Microsoft.Office.Interop.Excel.Range))
            calc.printPIavg(valueType.typeQty, valueType.typeWork, True, periodnumber, periodnumber, CType(destgraphsheet.Cells(9 + periodnumber, 11), Microsoft.Office.Interop.Excel.Range))
            progressForm.ProgressBar1.PerformStep()
        Next periodnumber

        lastrow = 9 + calc.lastperiod

    End Sub

    ''' <summary>
    ''' Work against quantity, written to columns J and K.
    ''' </summary>
    Private Sub printvaluesPRODWPQ()
        Dim periodnumber As Integer

        For periodnumber = 0 To calc.lastperiod
            calc.printPIrp(valueType.typeWork, valueType.typeQty, True, periodnumber, periodnumber, CType(destgraphsheet.Cells(9 + periodnumber, 10), Microsoft.Office.Interop.Excel.Range))
            calc.printPIavg(valueType.typeWork, valueType.typeQty, True, periodnumber, periodnumber, CType(destgraphsheet.Cells(9 + periodnumber, 11), Microsoft.Office.Interop.Excel.Range))
            progressForm.ProgressBar1.PerformStep()
        Next periodnumber

        lastrow = 9 + calc.lastperiod

    End Sub

    ''' <summary>
    ''' Builds the PI part of the chart source. With lastrow 12 and only Period set, it returns
    ''' "$N$8:$N$12". With Cumulative also set, addRange merges in "$O$8:$O$12". It returns an empty
    ''' string when neither flag is set.
    ''' </summary>
    Private Function columnRangesCPW() As String
        With inputForm
            Dim Total As String = ""
            If Period Then
                Total = "$N$" & 8 & ":$N$" & lastrow
            End If

            If Cumulative Then
                Total = addRange(Total, "$O$" & 8 & ":$O$" & lastrow)
            End If
            columnRangesCPW = Total
        End With

    End Function

    Private Function columnRangesCPQ() As String
        With inputForm
            Dim Total As String = ""
            If Period Then
                Total = "$N$" & 8 & ":$N$" & lastrow
            End If

            If Cumulative Then
                Total = addRange(Total, "$O$" & 8 & ":$O$" & lastrow)
            End If
            columnRangesCPQ = Total
        End With

    End Function

    ''' <summary>
    ''' Same as the cost versions but over columns J and K, matching where printvaluesPRODQPW and
    ''' printvaluesPRODWPQ write.
    ''' </summary>
    Private Function columnRangesQPW() As String
        With inputForm
            Dim Total As String = ""
            If Period Then
                Total = "$J$" & 8 & ":$J$" & lastrow
            End If

            If Cumulative Then
                Total = addRange(Total, "$K$" & 8 & ":$K$" & lastrow)
            End If
            columnRangesQPW = Total
        End With

    End Function

    Private Function columnRangesWPQ() As String
        With inputForm
            Dim Total As String = ""
            If Period Then
                Total = "$J$" & 8 & ":$J$" & lastrow
            End If

            If Cumulative Then
                Total = addRange(Total, "$K$" & 8 & ":$K$" & lastrow)
            End If
            columnRangesWPQ = Total
        End With

    End Function

    ''' <summary>
    ''' Runs at most one printer. An unrecognised code writes nothing and leaves the progress bar
    ''' where it is.
    ''' </summary>
    Public Sub printvalues()
        If errorStop Then Exit Sub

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
    ''' The caller supplies the chart object. This routine names it, fills it, formats it and closes
    ''' the progress window that Initialise opened.
    ''' </summary>
    Public Sub assemblegraph(ByRef ch As Microsoft.Office.Interop.Excel.Chart)
        If errorStop Then Exit Sub

        Dim pageset As Microsoft.Office.Interop.Excel.PageSetup
        Dim XAxes As Microsoft.Office.Interop.Excel.Axes
        Dim scheduleStatusline As Microsoft.Office.Interop.Excel.Shape
        Dim xaxis, yaxis As Microsoft.Office.Interop.Excel.Axis
        Dim bt As String

        destChart = ch
        With destChart
            ' The chart name passed to getBestChartName is the data sheet name with its first two
            ' characters removed.
            .Name = getBestChartName(DestWB, Right(destgraphsheet.Name, Len(destgraphsheet.Name) - 2))

            If hasSharepoint Then DestWB.ServerViewableItems.Add(destChart)

            If costWorkQty = "CPW" Then ' COSTPERWORK
                ' Category labels come from column B, the finish dates. The first row supplies
                ' series names because CategoryLabels and SeriesLabels are 1, and the value
                ' columns are the selected PI ranges.
                .ChartWizard(Source:=destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesCPW()), Gallery:=XlChartType.xlLine, Format:=1, PlotBy:=XlRowCol.xlColumns, CategoryLabels:=1, SeriesLabels:=1, HasLegend:=1, Title:=heading, _
                    CategoryTitle:="Period", ValueTitle:="Index", ExtraTitle:="")
            ElseIf costWorkQty = "CPQ" Then  ' COSTPERQuantity
                .ChartWizard(Source:=destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesCPQ()), Gallery:=XlChartType.xlLine, Format:=1, PlotBy:=XlRowCol.xlColumns, CategoryLabels:=1, SeriesLabels:=1, HasLegend:=1, Title:=heading, _
                    CategoryTitle:="Period", ValueTitle:="Index", ExtraTitle:="")
            ElseIf costWorkQty = "QPW" Then ' QUANTITY PER WORK
                .ChartWizard(Source:=destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesQPW()), Gallery:=XlChartType.xlLine, Format:=1, PlotBy:=XlRowCol.xlColumns, CategoryLabels:=1, SeriesLabels:=1, HasLegend:=1, Title:=heading, _
                    CategoryTitle:="Period", ValueTitle:="Index", ExtraTitle:="")
            ElseIf costWorkQty = "WPQ" Then ' WORK PER QUANTITY
                .ChartWizard(Source:=destgraphsheet.Range("$B$" & 8 & ":$B$" & lastrow & "," & columnRangesWPQ()), Gallery:=XlChartType.xlLine, Format:=1, PlotBy:=XlRowCol.xlColumns, CategoryLabels:=1, SeriesLabels:=1, HasLegend:=1, Title:=heading, _
                    CategoryTitle:="Period", ValueTitle:="Index", ExtraTitle:="")
            End If

            .ChartTitle.Font.Size = 12

            ' Only fetching the axes collection is trapped. If it fails, control skips the axis
            ' formatting and status line and resumes at Activate. The next line turns trapping off
            ' again, so errors after it are not caught.
            On Error GoTo skipschedulestatusline

            XAxes = CType(.Axes(, XlAxisGroup.xlPrimary), Microsoft.Office.Interop.Excel.Axes)
            On Error GoTo 0
            xaxis = CType(XAxes.Item(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, XlAxisGroup.xlPrimary), Microsoft.Office.Interop.Excel.Axis)

            xaxis.TickLabels.Orientation = Microsoft.Office.Interop.Excel.XlTickLabelOrientation.xlTickLabelOrientationUpward

            ' For quarterly calculations the category axis minor unit is set to 3.
            If calc.CalculationType.getcalculation = periodCalculations.CalculationType.Quarterly Then

                destChart.Axes(, XlAxisGroup.xlPrimary).Item(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory).MinorUnit = 3

            End If
            yaxis = XAxes.Item(XlAxisType.xlValue, XlAxisGroup.xlPrimary)

            ' Draws a vertical line at axis left plus width times the status multiplier, running
            ' the full height of the value axis. For example, Left 50, Width 400 and a multiplier
            ' of 0.5 put it at x = 250.
            scheduleStatusline = .Shapes.AddLine(CSng(xaxis.Left + xaxis.Width * statusDistanceMultiplier(calc, False, False)), CSng(yaxis.Top), CSng(xaxis.Left + xaxis.Width * statusDistanceMultiplier(calc, False, False)), CSng(yaxis.Top + yaxis.Height))
            scheduleStatusline.Line.ForeColor.RGB = RGB(255, 0, 0)
            scheduleStatusline.Line.Weight = 1.5

skipschedulestatusline:
            .Activate()

            With destChart.PlotArea.Interior
                .ColorIndex = 2
                .PatternColorIndex = 1
                .Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
            End With

            removeYellow(destChart)

            .Axes(, XlAxisGroup.xlPrimary).Item(XlAxisType.xlCategory).HasMajorGridlines = True
            .Axes(, XlAxisGroup.xlPrimary).Item(XlAxisType.xlValue).HasMajorGridlines = True

            pageset = destChart.PageSetup
            bt = calc.projectname
            addPageHeaders(pageset, bt, True, Nothing)

            ' The data sheet is hidden only after the chart has been built from it. The chart
            ' still references its ranges.
            destgraphsheet.Visible = Microsoft.Office.Interop.Excel.XlSheetVisibility.xlSheetHidden

            .Deselect()
        End With
        ' The bar is filled to its maximum before closing, whether or not every step was
        ' performed.
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

End Class
