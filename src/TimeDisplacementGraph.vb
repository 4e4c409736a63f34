' Builds a time displacement report and two line charts in an Excel workbook from the curves
' chosen on the cross-tab form. Initialise stores the form, sheet and calculation, writes the
' period date header on row 9 and sets lastrow from the curve count. printvalues then writes one
' row for each curve counted by Misc.CountOfTDCurves below that header, followed by a Curve
' Separation table of formulas that subtract each curve row from the next. assemblegraph charts
' both tables, so the calls must run in that order: its ranges come from lastrow and read the
' cells the earlier steps wrote. A shared progress window opened in Initialise is stepped by
' printvalues and closed either there (report-only runs) or at the end of assemblegraph.
Imports Excel = Microsoft.Office.Interop.Excel

Friend Class TimeDisplacementGraph

    ''' <summary>
    ''' True when only the report is wanted; printvalues then fills and closes the progress window
    ''' itself instead of leaving that to assemblegraph.
    ''' </summary>
    Private isReportOnly As Boolean
    ''' <summary>
    ''' Progress window with four steps, created in Initialise and closed by printvalues or
    ''' assemblegraph.
    ''' </summary>
    Private progressForm As frmProgress
    'starts off in the all data sheet
    Private destgraphsheet As Microsoft.Office.Interop.Excel.Worksheet
    ''' <summary>
    ''' Workbook owning the sheet, taken from its Parent; the separation chart is added to it and
    ''' chart names are chosen within it.
    ''' </summary>
    Private DestWB As Microsoft.Office.Interop.Excel.Workbook
    ''' <summary>
    ''' Chart being formatted: first the displacement chart passed to assemblegraph, then the
    ''' separation chart it creates.
    ''' </summary>
    Private destChart As Microsoft.Office.Interop.Excel.Chart

    ''' <summary>
    ''' Last row of the curve table, 8 + count + 1: header row 9 plus one row per curve. The
    ''' separation table starts on the row after it.
    ''' </summary>
    Private lastrow As Integer
    Private calc As Calculation
    Private graphType As String
    Private costWorkQty As String
    ''' <summary>
    ''' Next row to write: 9 for the date header, then moved past each row written.
    ''' </summary>
    Private currentrow As Integer


    ''' <summary>
    ''' Form whose cboCA, cboCurveField and txtCADescription controls, looked up by name with the
    ''' curve number appended, define each curve.
    ''' </summary>
    Private inputForm As frmCrossTab

    'this function enumerates the curves to be plotted- the user may select a value, then make the selection blank, this
    'would otherwise result in the graph allocating ranges to series inappropriately (one series might be missing).
    'all of the display options on the period pag are only stored as numbers in the treeview and comboboxes- these numbers
    'do not correspond to curve #s, so this routine is necessary.
    Private Function NextTDCurve(ByRef rfrm As frmCrossTab, ByRef CurrentCurveNumber As Integer) As Integer

        'returns the next active curve (CA)
        '0 if there are none

        Dim curveNo As Integer
        ' Curve numbers run 1 to 26, so a current number of 26 or more leaves nothing to find.
        ' Example: current 0, cboCA1 on "None", cboCA2 set to a CA returns 2.
        If CurrentCurveNumber < 26 Then
            For curveNo = CurrentCurveNumber + 1 To 26
                ' A curve is active unless its CA combo's selected item has the value "None";
                ' "~*~" counts as active.
                If CType(CType(rfrm.controlsToName("cboCA" & curveNo), System.Windows.Forms.ComboBox).SelectedItem, CAtwoItemList).Value = "None" Then
                    'look further
                Else
                    Return curveNo
                End If
            Next
            Return 0

        Else
            Return 0
        End If

    End Function

    Public Function Initialise(ByRef inpForm As frmCrossTab, ByRef destsheet As Microsoft.Office.Interop.Excel.Worksheet, ByRef currentCalculation As Calculation, ByRef heading2 As String, ByVal report As Boolean) As Boolean

        Dim curD As Date

        Dim f As Integer

        'sets up the headings, splits the windows and initialises the cost and work ranges

        inputForm = inpForm
        Initialise = False

        'set the destination sheet
        destgraphsheet = destsheet
        DestWB = destgraphsheet.Parent
        ' Row 9 holds the period date header, so the curve rows begin at row 10.
        currentrow = 9
        'current Row is the current active row

        calc = currentCalculation
        isReportOnly = report
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow("Time Displacement Graphs/Report")
        progressForm.Show()
        ' Four steps: printvalues performs two, and the bar is then forced to Maximum by whichever
        ' method closes the window.
        progressForm.ProgressBar1.Maximum = 4
        progressForm.ProgressBar1.Step = 1
        Dim r As Integer 'first row of earned value table
        r = currentrow

        ' One column per period from -1 to lastperiod at column f+3, so with lastperiod 5 the
        ' dates fill columns 2 to 8.
        For f = -1 To currentCalculation.lastperiod
            curD = calc.CalculationType.getLastDateForPeriod(calc.firstdate, f)
            'so now destination cell is got and setup
            If calc.CalculationType.getcalculation = periodCalculations.CalculationType.Quarterly Then
                ' Quarterly headers are text: for month 8, Floor(7/3)=2, plus 1 gives "Q3" and
                ' then the year. Other calculation types write the period end date itself.
                destsheet.Cells(currentrow, f + 3).Value = "Q" & CInt(Math.Floor((Month(curD) - 1) / 3)) + 1 & " " & Year(curD)
            Else
                destsheet.Cells(currentrow, f + 3).Value = curD
            End If
        Next
        Utils.ActivateWorksheet(destsheet)
        ' After the loop f is lastperiod+1, so f+2 is the last header column written.
        Misc.formatdaterange(destsheet.Range(destsheet.Cells(currentrow, 2), destsheet.Cells(currentrow, f + 2)))
        Utils.formatCells((destsheet.Range(destsheet.Cells(currentrow, 2), destsheet.Cells(currentrow, f + 2))), ShadingType.shadingData)
        currentrow += 1
        ' Curves occupy rows 10 to 9+count, so lastrow is the last curve row; getTDCrange and the
        ' separation table both depend on it.
        lastrow = 8 + Misc.CountOfTDCurves(inputForm) + 1  'needed so that we can summarise curve values

    End Function

    ''' <summary>
    ''' Writes the curve rows and the separation table. It needs Initialise to have set currentrow
    ''' to 10, lastrow and the progress window.
    ''' </summary>
    Public Sub printvalues()

        Misc.generateReportHeading("Time Displacement Report", destgraphsheet, calc)

        'does the heading ( starts with destination row of heading - updates it to point to last row printed.)
        destgraphsheet.Cells(9, 1).Value = calc.CAtext & " Curve Selection"

        destgraphsheet.Cells(9, 1).Font.Bold = True
        'this splits the window and sets the upper window to be the one in focus
        Utils.splitWindow(destgraphsheet, 9, 1)

        Dim PC As PeriodDataBase
        Dim i As Integer
        Dim curD As Date
        Dim curveno As Integer
        Dim seriesNo As Integer
        Dim f As Integer
        Dim rightCol As Integer
        Dim cs As Integer

        ' Keeps the first curve row so the separation formulas can later walk adjacent pairs of
        ' curve rows from it.
        rightCol = currentrow
        If Misc.CountOfTDCurves(inputForm) >= 1 Then

            For f = 1 To Misc.CountOfTDCurves(inputForm)
                ' curveno starts at 0, so the first call finds the lowest active curve; each later
                ' call resumes after the previous one and skips curves set back to "None".
                curveno = NextTDCurve(inputForm, curveno) ' finds the next active period CA which
                'isn't derived from time now
                seriesNo = CType(inputForm.controlsToName("cboCurveField" & curveno), System.Windows.Forms.ComboBox).SelectedIndex

                ' "~*~" plots the whole calculation instead of one CA from filteredCACollection;
                ' the row label then carries only the description part, with no CA name.
                If CType(CType(inputForm.controlsToName("cboCA" & curveno), System.Windows.Forms.ComboBox).SelectedItem, CAtwoItemList).Value.ToString = "~*~" Then
                    PC = calc
                    ' The suffix is added only when the text box no longer holds "Description".
                    ' Chr(44) is a comma, so the label reads " text,field".
                    destgraphsheet.Cells(currentrow, 1).Value = IIf(CType(inputForm.controlsToName("txtCADescription" & curveno), TextBox).Text = "Description", "", " " & CType(inputForm.controlsToName("txtCADescription" & curveno), TextBox).Text & Chr(44) & CType(inputForm.controlsToName("cboCurveField" & curveno), ComboBox).SelectedItem)

                Else
                    PC = calc.filteredCACollection(CType(CType(inputForm.controlsToName("cboCA" & curveno), System.Windows.Forms.ComboBox).SelectedItem, CAtwoItemList).Value)
                    destgraphsheet.Cells(currentrow, 1).Value = CType(CType(inputForm.controlsToName("cboCA" & curveno), System.Windows.Forms.ComboBox).SelectedItem, CAtwoItemList).Value & IIf(CType(inputForm.controlsToName("txtCADescription" & curveno), TextBox).Text = "Description", "", " " & CType(inputForm.controlsToName("txtCADescription" & curveno), TextBox).Text & Chr(44) & CType(inputForm.controlsToName("cboCurveField" & curveno), ComboBox).SelectedItem)
                End If
                'this finds the destination cell
                If inputForm.chkTDGUseQty.Checked Then
                    ' With quantities ticked, only indices 0 to 4 are handled, all as quantity
                    ' values. Each Print call fills periods -1 to lastperiod from column 2,
                    ' matching the header columns; other indices leave the row with only its
                    ' label.
                    Select Case seriesNo
                        Case 0 ' BCWP
                            'they are also updated by this function
                            PC.PrintPV(valueType.typeQty, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))

                        Case 1  ' BACWP
                            PC.PrintEV(valueType.typeQty, True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 2 ' EACWP
                            PC.PrintEV(valueType.typeQty, False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 3 ' BACWS
                            PC.PrintAC(valueType.typeQty, True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 4  'EACWS
                            PC.PrintAC(valueType.typeQty, False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                    End Select



                Else
                    ' The index picks a percentage measure: 0-9 cost, 10-16 work and 17-23
                    ' quantity. The work and quantity blocks repeat the cost calls, with
                    ' True/False choosing between paired variants; unmatched indices leave the row
                    ' unfilled.
                    Select Case seriesNo
                        Case 0 'Planned Value
                            'and add in the cell references as required
                            PC.PrintPVpercent(valueType.typeCost, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))

                        Case 1  ' BACWP
                            PC.PrintPercentCompleteBAC(valueType.typeCost, True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 2 ' EACWP
                            PC.PrintPercentCompleteBAC(valueType.typeCost, False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 3 ' BACWS
                            PC.PrintPercentCompleteEAC(valueType.typeCost, True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 4  'EACWS
                            PC.PrintPercentCompleteEAC(valueType.typeCost, False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 5 '% complete BAC
                            PC.PrintPercentSpentBAC(valueType.typeCost, True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 6 '% complete EAC
                            PC.PrintPercentSpentBAC(valueType.typeCost, False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 7 ' PSP% BAC
                            PC.PrintPSPpercent(-1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 8  'ESP% BAC
                            PC.PrintESPpercent(True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 9  'ESP% EAC
                            PC.PrintESPpercent(False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))

                            ' work values
                        Case 10
                            PC.PrintPVpercent(valueType.typeWork, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 11
                            PC.PrintPercentCompleteBAC(valueType.typeWork, True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 12
                            PC.PrintPercentCompleteBAC(valueType.typeWork, False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 13
                            PC.PrintPercentCompleteEAC(valueType.typeWork, True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 14  'EACWS
                            PC.PrintPercentCompleteEAC(valueType.typeWork, False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 15 '% complete BAC
                            PC.PrintPercentSpentBAC(valueType.typeWork, True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 16 '% complete EAC
                            PC.PrintPercentSpentBAC(valueType.typeWork, False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))

                            ' qty values
                        Case 17
                            PC.PrintPVpercent(valueType.typeQty, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 18
                            PC.PrintPercentCompleteBAC(valueType.typeQty, True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 19
                            PC.PrintPercentCompleteBAC(valueType.typeQty, False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 20
                            PC.PrintPercentCompleteEAC(valueType.typeQty, True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 21  'eadwp
                            PC.PrintPercentCompleteEAC(valueType.typeQty, False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 22 '% complete BAC
                            PC.PrintPercentSpentBAC(valueType.typeQty, True, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))
                        Case 23 '% complete EAC
                            PC.PrintPercentSpentBAC(valueType.typeQty, False, -1, calc.lastperiod, destgraphsheet.Cells(currentrow, 2))

                    End Select


                End If

                ' One row per curve, whether or not a Print call filled it.
                currentrow += 1
            Next
        End If
        Dim bottomrow As Integer

        ' Last curve row written; it matches lastrow because both come from the same curve count.
        bottomrow = currentrow - 1

        'here we add a second table which is the difference between the curves

        'create a heading

        progressForm.ProgressBar1.PerformStep()


        ' The separation heading goes directly under the last curve row.
        currentrow = lastrow + 1

        'Do the tables of dates

        destgraphsheet.Cells(currentrow, 1).Value = "Curve Separation"
        destgraphsheet.Cells(currentrow, 1).Font.Bold = True
        Dim theColumn As Integer


        ' Same header layout as Initialise, so the difference columns line up with the curve
        ' columns.
        For i = -1 To calc.lastperiod
            'for each column
            curD = calc.CalculationType.getLastDateForPeriod(calc.firstdate, i)
            If calc.CalculationType.getcalculation = periodCalculations.CalculationType.Quarterly Then
                destgraphsheet.Cells(currentrow, i + 3).Value = "Q" & CInt(Math.Floor((Month(curD) - 1) / 3)) + 1 & " " & Year(curD)
            Else
                destgraphsheet.Cells(currentrow, i + 3).Value = curD
            End If

        Next
        Misc.formatdaterange(destgraphsheet.Range(destgraphsheet.Cells(currentrow, 2), destgraphsheet.Cells(currentrow, i + 2)))
        Utils.formatCells((destgraphsheet.Range(destgraphsheet.Cells(currentrow, 2), destgraphsheet.Cells(currentrow, i + 2))), ShadingType.shadingData)
        'for each row
        currentrow += 1
        ' One difference row for each adjacent pair of curve rows. With 3 curves in rows 10-12 and
        ' the heading on row 13, rows 14 and 15 get =B10-B11 and =B11-B12 across the columns; a
        ' single curve gives no rows.
        For cs = rightCol To bottomrow - 1
            destgraphsheet.Cells(currentrow, 1) = CStr(destgraphsheet.Cells(cs, 1).Value) & " - " & CStr(destgraphsheet.Cells(cs + 1, 1).Value)
            For theColumn = 0 To calc.lastperiod + 1
                ' theColumn 0 is column 2, so the formulas span the same periods -1 to lastperiod
                ' as the curve rows; col2Str supplies the column reference.
                destgraphsheet.Cells(currentrow, theColumn + 2).Formula = "=" & Utils.col2Str(theColumn + 2) & cs & "-" & Utils.col2Str(theColumn + 2) & cs + 1
                ' Differences follow the curve table's units: quantity format when quantities are
                ' shown, percent otherwise.
                If inputForm.chkTDGUseQty.Checked Then
                    Misc.FormatQtyRange(destgraphsheet.Cells(currentrow, theColumn + 2))
                Else
                    Misc.formatPercentRange(destgraphsheet.Cells(currentrow, theColumn + 2))
                End If

            Next
            curveno = NextTDCurve(inputForm, curveno)

            currentrow += 1
        Next

        progressForm.ProgressBar1.PerformStep()
        ' A report-only run ends here, so the bar is filled and the window closed; otherwise
        ' assemblegraph closes it.
        If isReportOnly Then
            progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
            progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
        End If
        destgraphsheet.Columns.AutoFit()

        'adds footers etc
        Misc.addPageHeaders(destgraphsheet.PageSetup, calc.projectname(), True, Nothing)

    End Sub

    'the following are the functions to form the graph
    Private Function getTDCrange() As Microsoft.Office.Interop.Excel.Range

        ' Spans header row 9 through lastrow and columns 1 to lastperiod+3, so column 1 names the
        ' series and the header row gives the categories.
        getTDCrange = destgraphsheet.Range(destgraphsheet.Cells(9, 1), destgraphsheet.Cells(lastrow, 2 + calc.lastperiod + 1))

    End Function

    Private Function getTDVrange() As Microsoft.Office.Interop.Excel.Range

        ' Starts at the separation heading row lastrow+1 and adds count-1 difference rows; for 3
        ' curves with lastrow 12 that is rows 13 to 15.
        getTDVrange = destgraphsheet.Range(destgraphsheet.Cells(lastrow + 1, 1), destgraphsheet.Cells(lastrow + 1 + Int(Misc.CountOfTDCurves(inputForm) - 1), 2 + calc.lastperiod + 1))

    End Function

    ''' <summary>
    ''' Must follow printvalues, since both chart ranges read its tables. ch is ByRef and is rebound
    ''' to the new separation chart, so the caller's variable changes too.
    ''' </summary>
    Public Sub assemblegraph(ByRef ch As Microsoft.Office.Interop.Excel.Chart)

        ' Stays True only if the first chart's axes cannot be read; both charts then skip axis,
        ' gridline, plot area and status line formatting.
        Dim smallChart As Boolean = True

        Dim chartTitle As String
        Dim cm As Microsoft.Office.Interop.Excel.Axes
        destChart = ch
        'sets the cht acording to the details of the spreadsheet

        Dim dataTypeStr As String

        ' The value axis title is the scaled quantity unit when quantities are shown, otherwise
        ' "Percent".
        If inputForm.chkTDGUseQty.Checked Then
            dataTypeStr = strlDataType(valueType.typeQty, calc.GetScaling(valueType.typeQty), calc)
        Else
            dataTypeStr = "Percent"
        End If
        chartTitle = Misc.GenerateGraphHeading("Time Displacement Curve ", calc)
        ' Plots by rows, with one header row as category labels and one label column as series
        ' names, and shows a legend.
        ch.ChartWizard(getTDCrange, Excel.XlChartType.xlLine, 1, Excel.XlRowCol.xlRows, 1, 1, 1, chartTitle, "Period", dataTypeStr, "")
        Utils.ActivateChart(ch)
        ch.Name = Utils.getBestChartName(DestWB, "TSG")
        ch.ChartTitle.Font.Size = 12
        ch.Legend.Position = Excel.XlLegendPosition.xlLegendPositionBottom
        ' If the axes cannot be read, control jumps to L0 past all axis-dependent formatting,
        ' leaving smallChart True.
        On Error GoTo L0
        cm = CType(ch.Axes, Excel.Axes)
        Dim xAxis As Microsoft.Office.Interop.Excel.Axis
        Dim yAxis As Microsoft.Office.Interop.Excel.Axis
        xAxis = cm.Item(Excel.XlAxisType.xlCategory)
        ' Error trapping is off again from here, so later failures raise normally.
        On Error GoTo 0

        xAxis.TickLabels.Orientation = Microsoft.Office.Interop.Excel.XlTickLabelOrientation.xlTickLabelOrientationUpward

        ' Monthly, yearly and quarterly charts get month-year tick labels.
        If calc.CalculationType.getcalculation = periodCalculations.CalculationType.Monthly Or calc.CalculationType.getcalculation = periodCalculations.CalculationType.Yearly Or calc.CalculationType.getcalculation = periodCalculations.CalculationType.Quarterly Then
            xAxis.TickLabels.NumberFormat = "mmm-yyyy"
        End If
        ' Reached only when the axes were read, so the separation chart is formatted the same way.
        smallChart = False

        With ch.PlotArea.Interior
            .ColorIndex = 2
            .PatternColorIndex = 1
            .Pattern = Excel.Constants.xlBoth
        End With

        ch.Axes(Excel.XlAxisType.xlCategory).HasMajorGridlines = True
        ch.Axes(Excel.XlAxisType.xlValue).HasMajorGridlines = True


        yAxis = cm.Item(Excel.XlAxisType.xlValue)
        Dim newvLine As Microsoft.Office.Interop.Excel.Shape
        'here we add a line to show the status date
        newvLine = ch.Shapes.AddLine(xAxis.Left + xAxis.Width * statusDistanceMultiplier(calc, False, False), yAxis.Top, xAxis.Left + xAxis.Width * statusDistanceMultiplier(calc, False, False), yAxis.Top + yAxis.Height)
        newvLine.Line.ForeColor.RGB = RGB(255, 0, 0)
        newvLine.Line.Weight = 1.5

' Both paths rejoin here; destChart is still the first chart, so these headers go on it.
L0:
        'page and table set-up stuff

        Misc.addPageHeaders(destChart.PageSetup, calc.projectname(), True, Nothing)

        Err.Clear()
        ' Failures of Select and Deselect are ignored.
        On Error Resume Next
        ch.Select()
        ch.Deselect()
        On Error GoTo 0
        Err.Clear()

        ' The separation chart goes before the first sheet, gets a "TSD" name and uses the same
        ' axis title as the first chart.
        ch = DestWB.Charts.Add(Before:=DestWB.Sheets(1))
        Utils.ActivateChart(ch)
        destChart = ch
        ch.Name = Utils.getBestChartName(DestWB, "TSD")
        chartTitle = Misc.GenerateGraphHeading("Time Separation Displacement", calc)
        ch.ChartWizard(getTDVrange, Excel.XlChartType.xlLine, 1, Excel.XlRowCol.xlRows, 1, 1, 1, chartTitle, "Period", dataTypeStr, "")
        ch.ChartTitle.Font.Size = 12
        ch.Legend.Position = Excel.XlLegendPosition.xlLegendPositionBottom
        Err.Clear()
        ' destChart now refers to the separation chart, so removeYellow and the later page headers
        ' apply to it.
        Misc.removeYellow(destChart)
        ' The first chart's formatting is repeated only when its axes could be read.
        If smallChart = True Then
        Else

            cm = CType(ch.Axes, Excel.Axes)

            On Error GoTo 0

            xAxis = cm.Item(Excel.XlAxisType.xlCategory)
            xAxis.TickLabels.Orientation = Microsoft.Office.Interop.Excel.XlTickLabelOrientation.xlTickLabelOrientationUpward
            yAxis = cm.Item(Excel.XlAxisType.xlValue)
            newvLine = ch.Shapes.AddLine(xAxis.Left + xAxis.Width * statusDistanceMultiplier(calc, False, False), yAxis.Top, xAxis.Left + xAxis.Width * statusDistanceMultiplier(calc, False, False), yAxis.Top + yAxis.Height)
            newvLine.Line.ForeColor.RGB = RGB(255, 0, 0)
            newvLine.Line.Weight = 1.5

            With ch.PlotArea.Interior
                .ColorIndex = 2
                .PatternColorIndex = 1
                .Pattern = Excel.Constants.xlBoth
            End With


            ch.Axes(Excel.XlAxisType.xlCategory).HasMajorGridlines = True
            ch.Axes(Excel.XlAxisType.xlValue).HasMajorGridlines = True
        End If

        'page and table set-up stuff
        Misc.addPageHeaders(destChart.PageSetup, calc.projectname(), True, Nothing)

        Err.Clear()

        ' Fills and closes the progress window opened in Initialise.
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum

        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)

    End Sub


End Class
