''' <summary>
''' Records period-by-period totals for projects and CAs in a worksheet and reads them back by
''' period. populateHistoricalData builds three Grouping trees from the task tree and unassigned
''' actuals, then populateHistorical writes one date column of 20-row sections: an all-projects
''' total, per-project totals, a blank row, then All Projects/CA sections and project/CA sections.
''' loaddata copies the used sheet area into HistoricalData and validates it. The ForPeriod lookups
''' then map a period to a column and a project/CA to a section row, caching both. They report
''' success through a ByRef havedata flag, with -1, 0 or a default Date for missing values.
''' </summary>
Friend Class historical
    'historical is a class that stores historical data in an excel file, and stores calculations for future historical data calculations

    Protected WeakCalc As Calculation

    ''' <summary>
    ''' Built with CA as its only category, so its children are one Grouping per CA.
    ''' populateHistorical uses the whole grouping for the All Projects total section and its
    ''' children for the All Projects/CA sections.
    ''' </summary>
    Public ByCATotals As Grouping 'Contains Costs for *ALL BASELINES* broken down Each CA Across all projects 
    ''' <summary>
    ''' Its children feed the per-project total sections. They are matched to existing sheet rows by
    ''' trimmed, lower-case project name.
    ''' </summary>
    Public byProjectTotals As Grouping ' Contains COSTS for All baselines broken down by each project, no regard to CA
    ''' <summary>
    ''' Project is pushed after CA, so it sits on top of the category stack. populateHistorical
    ''' reads this grouping's children as projects and each child's children as CAs.
    ''' </summary>
    Public byProjectByCATotals As Grouping 'COntains The costs for all baselines organized by Project/CA
    ''' <summary>
    ''' Cells of the historical sheet from A1 to the last section row and the last date column. Row
    ''' 1 holds dates from column 4, and columns 1 to 3 hold project, CA and row label. loaddata
    ''' fills it, and the ForPeriod lookups use UBound on it, so they need it loaded first.
    ''' </summary>
    Private HistoricalData(,) As Object
    ''' <summary>
    ''' Starts True so the first havehistoricaldata call inspects the sheet. That call clears it,
    ''' and the answer in haveHistoricalDataCache is reused for as long as it stays False.
    ''' </summary>
    Private HaveHistoricalDataDirty As Boolean = True
    Private haveHistoricalDataCache As Boolean = False
    ''' <summary>
    ''' Maps a period to the column chosen by getHistoricalColumnForPeriod. Periods at or after the
    ''' status period are answered 0 without being stored. Entries are keyed only by period, so they
    ''' reflect the HistoricalData and status period in force when they were added.
    ''' </summary>
    Public PeriodCache As New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Maps lowercase trimmed project~ca keys to the first row of the matching section. Misses
    ''' return -1 and are not stored, so a missing pair is searched again on every call.
    ''' </summary>
    Public ProjectCaCache As New Dictionary(Of String, Integer)

#Region "Initialization Functions"
    'these Functions are responsible for setting up the class
    Protected Sub setCalc(ByVal calc As Calculation)
        ' Rejecting Nothing here lets getCalc rely on the field. The public constructor routes
        ' through this method, so an instance built that way starts with a Calculation.
        If calc Is Nothing Then Throw New Exception("Attempting to save Calculation that is Nothing.")
        'MAKE SURE YOU DON'T CAUSE ANY CIRCULAR REFERENCES HERE
        WeakCalc = calc
    End Sub

    ''' <summary>
    ''' Every sheet access and period conversion goes through this accessor, so an unset Calculation
    ''' surfaces as this exception rather than as a null reference further in.
    ''' </summary>
    Protected Function getCalc() As Calculation
        If WeakCalc Is Nothing Then
            Throw New Exception("Stored Calculation is not set")
        Else
            Return WeakCalc
        End If
    End Function
    ''' <summary>
    ''' Returns the workbook wrapper of the stored Calculation, which supplies HistoricalDataSheet
    ''' and CreateHistoricalSheet.
    ''' </summary>
    Protected Function getEVEFile() As evefile
        Return getCalc.datafile
    End Function


#End Region

#Region "PopulateHistoricalData"

    ''' <summary>
    ''' Rebuilds all three groupings from scratch, fills them, then writes the status-date column to
    ''' the sheet. Task totals come from calculateddata.head, while unassigned actuals, the workbook
    ''' and the status period used when writing come from the stored Calculation, so both should be
    ''' the same calculation.
    ''' </summary>
    Public Sub populateHistoricalData(ByVal calculateddata As Calculation)
        Dim categories As Stack(Of CAfieldType)

        ' Each grouping gets its own new stack of category types, and the types pushed decide how
        ' its children are split.
        categories = New Stack(Of CAfieldType)
        categories.Push(CAfieldType.CA)
        ByCATotals = New Grouping(categories, CAfieldType.None, "", 0, Nothing, getEVEFile, calculateddata)

        categories = New Stack(Of CAfieldType)
        categories.Push(CAfieldType.Project)
        byProjectTotals = New Grouping(categories, CAfieldType.None, "", 0, Nothing, getEVEFile, calculateddata)

        categories = New Stack(Of CAfieldType)
        categories.Push(CAfieldType.CA)
        ' Pushing Project last puts it on top of the stack, giving the project-then-CA nesting
        ' that populateHistorical walks in byProjectByCATotals.
        categories.Push(CAfieldType.Project)
        byProjectByCATotals = New Grouping(categories, CAfieldType.None, "", 0, Nothing, getEVEFile, calculateddata)

        'Start populating the datasets by CA and by Project 
        PopulateGroupings(calculateddata.head)
        Dim ag As ActualGrouping
        ' Actuals not attached to any task are added to all three groupings, so each grand total
        ' includes them.
        For Each ag In getCalc.UnassignedGroupedActuals.Values
            ByCATotals.addActualGrouping(ag)
            byProjectTotals.addActualGrouping(ag)
            byProjectByCATotals.addActualGrouping(ag)
        Next

        ' Runs last because it reads the three groupings just filled to write every section.
        populateHistorical(calculateddata)

    End Sub

    ''' <summary>
    ''' Walks the task tree depth first: first the task itself, then its child subtree. Then, only
    ''' when the task's isSibling is False, it walks every task along the GetSibling chain, each
    ''' with its own call. In that call the sibling's own isSibling value decides whether it walks
    ''' the chain again.
    ''' </summary>
    Public Sub PopulateGroupings(ByRef current As task)
        'This Sub runs through every task repetively (recursive Call ) and adds to the appropriate groupings.
        'Create Summary Datasets by CA for total by CA approach and by project for total by project approach
        'We should ***NOT*** include the Summary Take even though it has costs, as this isn't considered
        'If it's the top summary figure, if it is a sub summary figure, hammock, or subproject, then 
        'Include it)
        If current.UseTask Or Not current.Summary Then
            ' The same task goes into all three groupings, so the CA, project and project/CA views
            ' all total one identical task set.
            ByCATotals.addtask(current)
            byProjectTotals.addtask(current)
            byProjectByCATotals.addtask(current)
        End If

        If Not current.Child Is Nothing Then
            PopulateGroupings(current.Child)
        End If
        If Not current.isSibling Then
            Dim sib As task = current.GetSibling
            Do Until sib Is Nothing
                Dim s As task = sib 'because uniqueid is a static property I can't pass it ByRef or it changes ByRef, I have to store it in another variable because sib is then referenced a ByRef, and causes a stack overflow, this was the only bug I couldn't work out with test driven design. 
                PopulateGroupings(s)
                sib = s.GetSibling
            Loop
        End If

    End Sub


#End Region

    'This fuction will open and validate the historical data stored in the excel file
    Public Function loaddata(ByVal options As CalculationOptions) As ErrorList
        ' Finds the used area of the historical sheet, loads it into HistoricalData, then
        ' validates it. The last date column is found by scanning row 1 from column 4 while cells
        ' parse as dates. The last row is found by stepping 20-row sections down column 1: through
        ' the project-total block, past its single blank row, then through the CA block.
        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet = getCalc.datafile.HistoricalDataSheet, colindex As Integer = 4, currentdate As String, RowEndIndex As Integer
        Dim errors As ErrorList
        ' With no historical sheet the result is Nothing rather than an empty ErrorList, and
        ' HistoricalData keeps whatever it held before.
        If destsheet Is Nothing Then Return Nothing

        'Load the data into an array 'From Cells(1,1) to Cells(row end (column BB), last column with data(found))
        If destsheet.Cells(1, colindex).Value Is Nothing Then
            currentdate = ""
        Else
            currentdate = destsheet.Cells(1, colindex).Value.ToString
        End If
        ' IsDate on the cell text decides where the date columns stop; the first blank or non-date
        ' header ends the scan.
        While IsDate(currentdate)
            colindex = colindex + 1
            If destsheet.Cells(1, colindex).Value Is Nothing Then
                currentdate = ""
            Else
                currentdate = destsheet.Cells(1, colindex).Value.ToString
            End If
        End While
        ' Steps back from the first non-date column to the last date column. With no dates at all
        ' this leaves column 3.
        colindex = colindex - 1
        ' Example: project sections at rows 2 and 22 leave row 42 blank. The scan resumes at 43,
        ' CA sections at 43 and 63 leave row 83 empty, and the range read ends at row 82.
        RowEndIndex = 2
        Do While Not destsheet.Cells(RowEndIndex, 1).Value Is Nothing
            RowEndIndex = RowEndIndex + HistoricalOffsets.SectionHeight
        Loop
        ' Skips the single blank row that separates the project-total block from the CA block.
        RowEndIndex = RowEndIndex + 1
        Do While Not destsheet.Cells(RowEndIndex, 1).Value Is Nothing
            RowEndIndex = RowEndIndex + HistoricalOffsets.SectionHeight
        Loop
        ' Moves back from the first empty section start to the last row of the final section.
        RowEndIndex = RowEndIndex - 1

        ' Range.Value on a multi-cell range yields a 1-based two-dimensional array, so
        ' HistoricalData(row, col) uses the same numbers as the worksheet cells.
        HistoricalData = destsheet.Range(destsheet.Cells(1, 1), destsheet.Cells(RowEndIndex, colindex)).Value
        ' Validation reads the array just loaded, not the sheet, so it must follow the assignment.
        errors = myvalidateHistoricalData(options)
        Return errors
    End Function

    ''' <summary>
    ''' Checks each date column in two passes that mirror the sheet layout. The first covers
    ''' project-total sections from row 2 while column 1 is filled; the second, after the blank row,
    ''' covers CA sections while column 2 is filled. Number rows must be numeric, with empty cells
    ''' counted as 0, and finish-date rows must be empty or dates. Each bad cell adds a fatal error
    ''' pointing at its sheet row and column, and unless continueOnError is set the first one
    ''' returns at once.
    ''' </summary>
    Private Function myvalidateHistoricalData(ByVal options As CalculationOptions) As ErrorList
        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet, colindex As Integer, validatedValue As String,
            currentdate As String, Row As Integer, historicalcolumn As HistoricalOffsets
        Dim errors As New ErrorList
        destsheet = getCalc.datafile.HistoricalDataSheet

        colindex = 4
        ' The bound check ends the scan when the array has no column 4, as happens when the sheet
        ' held no dates and loaddata stopped at column 3.
        If colindex > UBound(HistoricalData, 2) OrElse HistoricalData(1, colindex) Is Nothing Then
            currentdate = ""
        Else
            currentdate = HistoricalData(1, colindex).ToString
        End If
        While IsDate(currentdate)
            Row = 2
            Do
                ' The range runs up to SectionHeight, but offset 20 matches no Case, so the row
                ' after a section is never read here.
                For historicalcolumn = HistoricalOffsets.BAC To HistoricalOffsets.SectionHeight
                    Select Case historicalcolumn
                        Case HistoricalOffsets.BAC, HistoricalOffsets.EAC, HistoricalOffsets.SP, HistoricalOffsets.BACW,
                             HistoricalOffsets.EACW, HistoricalOffsets.BACQ, HistoricalOffsets.EACQ, HistoricalOffsets.PercentEVC,
                             HistoricalOffsets.PercentEVW, HistoricalOffsets.PercentEVQ, HistoricalOffsets.PercentACC, HistoricalOffsets.PercentACW,
                             HistoricalOffsets.PercentACQ, HistoricalOffsets.PercentESP, HistoricalOffsets.Critical,
                             HistoricalOffsets.NearCritical, HistoricalOffsets.nonCritical
                            ' An empty number cell is treated as 0 and passes.
                            If HistoricalData(Row + historicalcolumn, colindex) Is Nothing Then
                                validatedValue = "0"
                            Else
                                validatedValue = HistoricalData(Row + historicalcolumn, colindex).ToString
                            End If
                            If Not IsNumeric(validatedValue) Then
                                errors.AddError(New EVEError("By Project Historical values are not valid numeric values", EVEError.ErrorLevel.FatalError, destsheet, Row + historicalcolumn, colindex))
                                If errors.HasErrors And Not options.continueOnError Then Return errors
                            End If
                        Case HistoricalOffsets.EF, HistoricalOffsets.BF, HistoricalOffsets.LF
                            ' Empty finish dates are allowed; only a filled cell must parse as a
                            ' date.
                            If HistoricalData(Row + historicalcolumn, colindex) Is Nothing Then
                                validatedValue = ""
                            Else
                                validatedValue = HistoricalData(Row + historicalcolumn, colindex).ToString
                                If Not IsDate(validatedValue) Then
                                    errors.AddError(New EVEError("By Project Historical values are not valid Date values", EVEError.ErrorLevel.FatalError, destsheet, Row + historicalcolumn, colindex))
                                    If errors.HasErrors And Not options.continueOnError Then Return errors
                                End If
                            End If
                    End Select
                Next
                ' Another section is checked only if all 20 of its rows fit in the array (Row + 19
                ' within the bound) and its first row names a project. Because the test sits at
                ' the loop's end, row 2 is validated without it. With 82 rows, row 22 passes (41
                ' is within 82) and row 42 stops on its blank cell.
                Row = Row + HistoricalOffsets.SectionHeight
            Loop While Row + HistoricalOffsets.LastRow <= UBound(HistoricalData, 1) AndAlso Not HistoricalData(Row, 1) Is Nothing
            ' Leaving the project loop because the array ran out, rather than at a blank row,
            ' means no CA block follows. This is reported as fatal regardless of continueOnError.
            ' In the example, Row ends at 42, and 42 + 19 = 61 fits within 82.
            If Row + HistoricalOffsets.LastRow > UBound(HistoricalData, 1) Then
                errors.AddError(New EVEError("Historical data has unexpectedly ended", EVEError.ErrorLevel.FatalError, destsheet, -1, -1))
                Return errors
            End If
            Row = Row + 1
            ' CA sections continue while column 2 holds a CA and the whole section fits. With 82
            ' rows, sections at 43 and 63 are checked and 83 ends the loop.
            Do While Row + HistoricalOffsets.LastRow <= UBound(HistoricalData, 1) AndAlso Not HistoricalData(Row, 2) Is Nothing
                For historicalcolumn = HistoricalOffsets.BAC To HistoricalOffsets.SectionHeight
                    Select Case historicalcolumn
                        Case HistoricalOffsets.BAC, HistoricalOffsets.EAC, HistoricalOffsets.SP, HistoricalOffsets.BACW, HistoricalOffsets.EACW,
                         HistoricalOffsets.BACQ, HistoricalOffsets.EACQ, HistoricalOffsets.PercentEVC, HistoricalOffsets.PercentEVW,
                         HistoricalOffsets.PercentEVQ, HistoricalOffsets.PercentACC, HistoricalOffsets.PercentACW,
                         HistoricalOffsets.PercentACQ, HistoricalOffsets.PercentESP, HistoricalOffsets.Critical,
                        HistoricalOffsets.NearCritical, HistoricalOffsets.nonCritical
                            If HistoricalData(Row + historicalcolumn, colindex) Is Nothing Then
                                validatedValue = "0"
                            Else
                                validatedValue = HistoricalData(Row + historicalcolumn, colindex).ToString
                            End If
                            If Not IsNumeric(validatedValue) Then
                                errors.AddError(New EVEError("By Project Historical values are not valid numeric values", EVEError.ErrorLevel.FatalError, destsheet, Row + historicalcolumn, colindex))
                                If errors.HasErrors And Not options.continueOnError Then Return errors
                            End If
                        Case HistoricalOffsets.EF, HistoricalOffsets.BF ' With Unspecified CA, the Late Finish Date doesn't exist or is ignored
                            If HistoricalData(Row + historicalcolumn, colindex) Is Nothing Then
                                validatedValue = ""
                            Else
                                validatedValue = HistoricalData(Row + historicalcolumn, colindex).ToString
                                If Not IsDate(validatedValue) Then
                                    errors.AddError(New EVEError("By Project Historical values are not valid Date values", EVEError.ErrorLevel.FatalError, destsheet, Row + historicalcolumn, colindex))
                                    If errors.HasErrors And Not options.continueOnError Then Return errors
                                End If
                            End If
                    End Select
                Next
                Row = Row + HistoricalOffsets.SectionHeight
            Loop
            ' Moves to the next date column; both passes restart from row 2 for it.
            colindex = colindex + 1
            If colindex > UBound(HistoricalData, 2) OrElse HistoricalData(1, colindex) Is Nothing Then
                currentdate = ""
            Else
                currentdate = HistoricalData(1, colindex).ToString
            End If
        End While
        Return errors
    End Function

    ''' <summary>
    ''' Reports whether the historical sheet exists and its D1 cell holds any value. It inspects the
    ''' sheet, not HistoricalData, so True does not mean loaddata has filled the array.
    ''' </summary>
    Public Function havehistoricaldata() As Boolean
        'Use the Cache only if data is clean
        If Not HaveHistoricalDataDirty Then
            Return haveHistoricalDataCache
        End If
        'If data isn't clean, recalc and cache the results
        HaveHistoricalDataDirty = False

        Dim datafile As evefile = getCalc.datafile
        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet = datafile.HistoricalDataSheet
        If destsheet Is Nothing Then
            haveHistoricalDataCache = False
            Return False
        End If
        ' Only D1 is tested, and any value there counts, even one that is not a date.
        If destsheet.Cells(1, 4).Value Is Nothing Then
            haveHistoricalDataCache = False
            Return False
        Else
            haveHistoricalDataCache = True
            Return True
        End If
    End Function

#Region "LastHistoricalPeriod"
    ''' <summary>
    ''' Converts the header date of the last column loaded into HistoricalData to a period using the
    ''' Calculation. HistoricalData must already be loaded, and that last header must convert with
    ''' CDate.
    ''' </summary>
    Public Function lastHistoricalPeriod() As Integer
        Dim mycalc As Calculation = getCalc(), lastperiod As Integer, period As Integer, currenttime As Integer

        lastperiod = mycalc.statusPeriod
        currenttime = UBound(HistoricalData, 2)
        Dim currentdate As String
        currentdate = HistoricalData(1, currenttime).ToString
        period = mycalc.ConvertDateToPeriod(CDate(currentdate))
        lastperiod = period
        Return lastperiod
    End Function
#End Region

#Region "HistoricalDataForPeriod"


    ''' <summary>
    ''' Picks the column whose data applies to period: the last column dated at or before it, or the
    ''' first column when every column is later. A column dated after the status period ends the
    ''' scan with the best match so far, and 0 means no usable column. A period at or after the
    ''' status period gives 0 without caching; other results are stored in PeriodCache.
    ''' </summary>
    Protected Function getHistoricalColumnForPeriod(ByVal period As Integer) As Integer
        If PeriodCache.ContainsKey(period) Then
            Return PeriodCache(period)
        Else

            Dim currenttime As Integer, bestmatch As Integer = 0, currentperiod As Integer, mycalc As Calculation = getCalc(), lastperiod As Integer, currentdate As String

            lastperiod = mycalc.statusPeriod
            If period >= lastperiod Then
                Return 0
            Else

                currenttime = 4
                If HistoricalData(1, currenttime) Is Nothing Then
                    currentdate = ""
                Else
                    currentdate = HistoricalData(1, currenttime).ToString
                End If
                While IsDate(currentdate)
                    ' Example with status period 12 and columns 4, 5 and 6 in periods 3, 6 and 9.
                    ' Period 7 sets bestmatch to 4, then 5, and column 6 returns 5. Period 2 meets
                    ' period 3 with bestmatch still 0 and returns 4. Period 10 finds no later
                    ' column and returns 6 after the loop.
                    currentperiod = mycalc.ConvertDateToPeriod(CDate(currentdate))
                    'if the target is beyond the last period then we should be using lastperiod for this calculation
                    'otherwise forcast will get hosed
                    If currentperiod > lastperiod Then
                        PeriodCache.Add(period, bestmatch)
                        Return bestmatch
                    End If
                    'if the CurrentPeriod is before or equal to the target period then we want to catch the last 
                    'one that matches this case
                    If currentperiod <= period Then bestmatch = currenttime
                    'if current period is beyond the target then we have the best match unless best match is needs to be 
                    'set from a column to the right of the target to the left of the target
                    If currentperiod > period And bestmatch = 0 Then
                        ' The target lies before the first stored date, so the earliest column is
                        ' used rather than 0.
                        PeriodCache.Add(period, currenttime)
                        Return currenttime
                    End If
                    If currentperiod > period Then
                        PeriodCache.Add(period, bestmatch)
                        Return bestmatch
                    End If
                    currenttime = currenttime + 1
                    ' The bound check lets the scan stop at the array edge as well as at a blank
                    ' or non-date header.
                    If currenttime > UBound(HistoricalData, 2) OrElse Nothing Is HistoricalData(1, currenttime) Then
                        currentdate = ""
                    Else
                        currentdate = HistoricalData(1, currenttime).ToString
                    End If
                End While
                ' Also reached when there are no date columns at all, in which case 0 is cached
                ' for this period.
                PeriodCache.Add(period, bestmatch)
                'if we reach this code this means that we never reach a current period which is beyond the target
                'in this case, we can't use data becasue the last period is less than the current date and we 
                'can never calculate data for what hasn't yet occured! (to forcast we need to set historical limit
                'at the last period!
                Return bestmatch
            End If
        End If
    End Function

    ''' <summary>
    ''' Cumulative EV is the stored total chosen by datafield times the stored percent-EV value for
    ''' the same section and column. The total comes from HistoricalProjectDataForPeriod when CA is
    ''' empty, otherwise from HistoricalCADataForPeriod, both converted by CalculateUnitsByType. The
    ''' percentage is used as stored. Example: a BAC of 1000 and a cell holding 0.4 return 400.
    ''' </summary>
    Public Function HistoricalCumEVdataForPeriod(ByVal Period As Integer, ByVal project As String, ByVal CA As String, ByVal datatype As valueType, ByVal datafield As offsetConstantEnum, ByVal options As CalculationOptions, ByRef havedata As Boolean) As Double
        'This function will return the Historical Cumulative Earned Value for the requested period
        havedata = False
        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet, datafile As evefile, mycolumn As Integer, fieldrowoffset As Integer,
        projectrow As Integer
        Dim mycalc As Calculation = getCalc(), fieldmultiplier As Double

        If havehistoricaldata() = False Then Return -1

        'Only Get the appropriate field
        If CA = "" Then
            fieldmultiplier = HistoricalProjectDataForPeriod(Period, project, datatype, datafield, options, havedata)
        Else
            fieldmultiplier = HistoricalCADataForPeriod(Period, project, CA, datatype, datafield, options, havedata)
        End If
        ' The row and column are then looked up again with the same project and CA, normally
        ' answered from the caches the total lookup just filled.
        If havedata = False Then Return -1

        ' An empty project means the all-projects sections, whose column 1 reads All Projects.
        If project = "" Then project = "All Projects"

        CA = LCase(Trim(CA))
        project = LCase(Trim(project))
        projectrow = getHistoricalRowForProjectCA(project, CA)
        If projectrow = -1 Then
            havedata = False
            Return -1
        End If
        mycolumn = getHistoricalColumnForPeriod(Period)
        If mycolumn = 0 Then
            havedata = False
            Return -1
        End If

        If datatype = valueType.typeCost Then
            fieldrowoffset = HistoricalOffsets.PercentEVC
        ElseIf datatype = valueType.typeWork Then
            fieldrowoffset = HistoricalOffsets.PercentEVW
        ElseIf datatype = valueType.typeQty Then
            fieldrowoffset = HistoricalOffsets.PercentEVQ
        End If
        ' From here havedata stays True even when the cell is empty and -1 is returned, so callers
        ' must check the value as well as the flag.
        havedata = True
        If HistoricalData(projectrow + fieldrowoffset, mycolumn) Is Nothing Then
            Return -1
        End If
        Return fieldmultiplier * CDbl(HistoricalData(projectrow + fieldrowoffset, mycolumn))
    End Function


    ''' <summary>
    ''' Follows the cumulative EV pattern, but it always takes the cost total for datafield and the
    ''' single %ESP Complete row, which has no work or quantity variant.
    ''' </summary>
    Public Function HistoricalCumESPdataForPeriod(ByVal Period As Integer, ByVal project As String, ByVal CA As String, ByVal datafield As offsetConstantEnum, ByVal options As CalculationOptions, ByRef havedata As Boolean) As Double
        'This function will return the Historical Cumulative ESP for the requested period
        havedata = False
        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet, datafile As evefile, mycolumn As Integer, fieldrowoffset As Integer,
        projectrow As Integer
        Dim mycalc As Calculation = getCalc(), fieldmultiplier As Double

        If havehistoricaldata() = False Then Return -1

        'Only Get the appropriate field
        If CA = "" Then
            fieldmultiplier = HistoricalProjectDataForPeriod(Period, project, valueType.typeCost, datafield, options, havedata)
        Else
            fieldmultiplier = HistoricalCADataForPeriod(Period, project, CA, valueType.typeCost, datafield, options, havedata)
        End If
        If havedata = False Then Return -1

        If project = "" Then project = "All Projects"

        CA = LCase(Trim(CA))
        project = LCase(Trim(project))
        projectrow = getHistoricalRowForProjectCA(project, CA)
        If projectrow = -1 Then
            havedata = False
            Return -1
        End If
        mycolumn = getHistoricalColumnForPeriod(Period)
        If mycolumn = 0 Then
            havedata = False
            Return -1
        End If

        fieldrowoffset = HistoricalOffsets.PercentESP
        havedata = True
        If HistoricalData(projectrow + fieldrowoffset, mycolumn) Is Nothing Then
            Return -1
        Else
            Return fieldmultiplier * CDbl(HistoricalData(projectrow + fieldrowoffset, mycolumn))
        End If
    End Function

    ''' <summary>
    ''' Follows the cumulative EV pattern, pairing the datafield total with the %AC Complete row for
    ''' the value type. AddHistoricalData fills those rows through PrintPercentCompleteEAC.
    ''' </summary>
    Public Function HistoricalCumACdataForPeriod(ByVal Period As Integer, ByVal project As String, ByVal CA As String, ByVal datatype As valueType, ByVal datafield As offsetConstantEnum, ByVal options As CalculationOptions, ByRef havedata As Boolean) As Double
        'this Function will return the Historical Cumulative Actual Cost for the requested period
        havedata = False
        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet, mycolumn As Integer, fieldrowoffset As Integer,
         projectrow As Integer
        Dim mycalc As Calculation = getCalc(), fieldmultiplier As Double

        If havehistoricaldata() = False Then Return -1

        'Only Get the appropriate field
        If CA = "" Then
            fieldmultiplier = HistoricalProjectDataForPeriod(Period, project, datatype, datafield, options, havedata)
        Else
            fieldmultiplier = HistoricalCADataForPeriod(Period, project, CA, datatype, datafield, options, havedata)
        End If
        If havedata = False Then Return -1

        If project = "" Then project = "All Projects"

        CA = LCase(Trim(CA))
        project = LCase(Trim(project))
        projectrow = getHistoricalRowForProjectCA(project, CA)
        If projectrow = -1 Then
            havedata = False
            Return -1
        End If
        mycolumn = getHistoricalColumnForPeriod(Period)
        If mycolumn = 0 Then
            havedata = False
            Return -1
        End If

        If datatype = valueType.typeCost Then
            fieldrowoffset = HistoricalOffsets.PercentACC
        ElseIf datatype = valueType.typeWork Then
            fieldrowoffset = HistoricalOffsets.PercentACW
        ElseIf datatype = valueType.typeQty Then
            fieldrowoffset = HistoricalOffsets.PercentACQ
        End If
        havedata = True
        If HistoricalData(projectrow + fieldrowoffset, mycolumn) Is Nothing Then
            Return -1
        Else
            Return fieldmultiplier * CDbl(HistoricalData(projectrow + fieldrowoffset, mycolumn))
        End If
    End Function

    ''' <summary>
    ''' Returns the first row of the section for project and ca, or -1. Both arguments are trimmed
    ''' and lowercased here, so callers may pass any case. With ca empty, only the project-total
    ''' block is searched by column 1, and a stored Entire Project counts as All Projects. With a
    ''' CA, the CA block is searched for a section whose column 1 and apostrophe-stripped column 2
    ''' both match.
    ''' </summary>
    Private Function getHistoricalRowForProjectCA(ByVal project As String, ByVal ca As String) As Integer
        Dim foundproject As String, projectrow As Integer, caromwise As Integer = 0
        ca = LCase(Trim(ca))
        project = LCase(Trim(project))
        Dim pkey As String = project + "~" + ca
        If ProjectCaCache.ContainsKey(pkey) Then Return ProjectCaCache(pkey)

        projectrow = 2
        ' This first walk also serves the CA case: it leaves projectrow on the blank row that ends
        ' the project-total block.
        Do While projectrow <= UBound(HistoricalData, 1) AndAlso Not HistoricalData(projectrow, 1) Is Nothing
            'IF that's the CA Data
            If ca = "" Then
                foundproject = LCase(Trim(HistoricalData(projectrow, 1).ToString))
                If foundproject = "entire project" Then foundproject = LCase(Trim("All Projects"))
                If project = foundproject Then
                    caromwise = projectrow
                    ProjectCaCache.Add(pkey, caromwise)
                    Return caromwise
                End If
            End If
            projectrow = projectrow + HistoricalOffsets.SectionHeight
        Loop
        ' An unmatched project total returns -1 here instead of going on to search the CA block.
        If ca = "" And caromwise = 0 Then
            Return -1
        End If

        ' Steps over the blank separator into the CA block. There, a project of all projects
        ' matches the All Projects CA sections.
        projectrow = projectrow + 1
        Do While projectrow <= UBound(HistoricalData, 1) AndAlso Not HistoricalData(projectrow, 1) Is Nothing
            'IF that's the CA Data
            If ca = LCase(Trim(Utils.stripApostrophy(HistoricalData(projectrow, 2).ToString))) And
                 project = LCase(Trim(HistoricalData(projectrow, 1).ToString)) Then
                caromwise = projectrow
                ProjectCaCache.Add(pkey, caromwise)
                Return caromwise
            End If
            projectrow = projectrow + HistoricalOffsets.SectionHeight
        Loop

        Return -1

    End Function

    ''' <summary>
    ''' Reads one stored total (BAC, EAC or SP for cost; BAC or EAC for work and quantity) from the
    ''' project/CA section and converts it with CalculateUnitsByType. An empty CA selects the
    ''' Unspecified section. With SPasBAC set, BAC requests are served from the SP row, and SP
    ''' requests return -1 with havedata True.
    ''' </summary>
    Public Function HistoricalCADataForPeriod(ByVal period As Integer, ByVal project As String, ByVal CA As String, ByVal dataType As valueType, ByVal datafield As offsetConstantEnum, ByVal options As CalculationOptions, ByRef havedata As Boolean) As Double
        'This returns the Historical Data for the requested period and project/CA
        'if Null is given for project or ca then it will return totals for the project/ca
        havedata = False
        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet, datafile As evefile, mycolumn As Integer, fieldrowoffset As Integer,
        projectrow As Integer
        Dim mycalc As Calculation = getCalc

        If havehistoricaldata() = False Then Return -1

        ' In this one-line nested If the Else belongs to the inner If, so nothing changes when
        ' SPasBAC is False.
        If options.SPasBAC Then If datafield = offsetConstantEnum.DataBAC Or datafield = offsetConstantEnum.EVECalculatedRowOffBACEarly _
            Or datafield = offsetConstantEnum.EVECalculatedRowOffBACLate Or datafield = offsetConstantEnum.EVECalculatedRowOffBACBaseline _
            Then datafield = offsetConstantEnum.DataSP Else If datafield = offsetConstantEnum.DataSP Or datafield = offsetConstantEnum.EVECalculatedRowOffSPEarly Or
            datafield = offsetConstantEnum.EVECalculatedRowOffSPLate Or datafield = offsetConstantEnum.EVECalculatedRowOffSPBaseline Then _
            havedata = True : Return -1
        If project = "" Then project = "All Projects"

        CA = LCase(Trim(CA))
        project = LCase(Trim(project))

        ' An empty CA selects the section written as Unspecified, which populateHistorical fills
        ' from the grouping keyed by an empty CA.
        If CA = "" Then CA = "Unspecified"
        projectrow = getHistoricalRowForProjectCA(project, CA)
        If projectrow = -1 Then
            havedata = False
            Return -1
        End If
        mycolumn = getHistoricalColumnForPeriod(period)
        If mycolumn = 0 Then
            havedata = False
            Return -1
        End If

        If dataType = valueType.typeCost Then
            If datafield = offsetConstantEnum.DataBAC Or datafield = offsetConstantEnum.EVECalculatedRowOffBACEarly _
            Or datafield = offsetConstantEnum.EVECalculatedRowOffBACLate Or datafield = offsetConstantEnum.EVECalculatedRowOffBACBaseline _
            Then
                fieldrowoffset = HistoricalOffsets.BAC
            ElseIf datafield = offsetConstantEnum.DataEAC Or
                datafield = offsetConstantEnum.EVECalculatedRowOffEACEarly Or datafield = offsetConstantEnum.EVECalculatedRowOffEACLate Then
                fieldrowoffset = HistoricalOffsets.EAC
            ElseIf datafield = offsetConstantEnum.DataSP Or
                datafield = offsetConstantEnum.EVECalculatedRowOffSPEarly Or datafield = offsetConstantEnum.EVECalculatedRowOffSPLate _
                     Or datafield = offsetConstantEnum.EVECalculatedRowOffSPBaseline Then
                fieldrowoffset = HistoricalOffsets.SP
            End If
        ElseIf dataType = valueType.typeWork Then
            If datafield = offsetConstantEnum.DataBAC Or datafield = offsetConstantEnum.EVECalculatedRowOffBACEarly _
            Or datafield = offsetConstantEnum.EVECalculatedRowOffBACLate Or datafield = offsetConstantEnum.EVECalculatedRowOffBACBaseline _
            Then
                fieldrowoffset = HistoricalOffsets.BACW
            ElseIf datafield = offsetConstantEnum.DataEAC Or
                 datafield = offsetConstantEnum.EVECalculatedRowOffEACEarly Or datafield = offsetConstantEnum.EVECalculatedRowOffEACLate Then
                fieldrowoffset = HistoricalOffsets.EACW
            End If

        ElseIf dataType = valueType.typeQty Then
            If datafield = offsetConstantEnum.DataBAC Or datafield = offsetConstantEnum.EVECalculatedRowOffBACEarly _
            Or datafield = offsetConstantEnum.EVECalculatedRowOffBACLate Or datafield = offsetConstantEnum.EVECalculatedRowOffBACBaseline _
            Then
                fieldrowoffset = HistoricalOffsets.BACQ
            ElseIf datafield = offsetConstantEnum.DataEAC Or
                 datafield = offsetConstantEnum.EVECalculatedRowOffEACEarly Or datafield = offsetConstantEnum.EVECalculatedRowOffEACLate Then
                fieldrowoffset = HistoricalOffsets.EACQ
            End If
        End If

        havedata = True
        ' An empty cell returns -1 with havedata True. A filled cell is converted by
        ' CalculateUnitsByType according to options and dataType.
        If HistoricalData(projectrow + fieldrowoffset, mycolumn) Is Nothing Then
            Return -1
        Else
            Return Misc.CalculateUnitsByType(CDbl(HistoricalData(projectrow + fieldrowoffset, mycolumn)), options, dataType)
        End If
    End Function

    ''' <summary>
    ''' Returns the stored early, late or baseline finish date for the project/CA section, with an
    ''' empty CA meaning Unspecified. Misses return Nothing, which in a Date function is the default
    ''' Date value, with havedata False. An empty cell returns the same value with havedata True.
    ''' </summary>
    Public Function HistoricalCADateForPeriod(ByVal period As Integer, ByVal project As String, ByVal CA As String, ByVal datafield As DateType, ByRef havedata As Boolean) As Date
        havedata = False

        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet, datafile As evefile, mycolumn As Integer, fieldrowoffset As Integer,
         projectrow As Integer
        Dim mycalc As Calculation = getCalc

        If havehistoricaldata() = False Then Return Nothing

        If project = "" Then project = "All Projects"

        CA = LCase(Trim(CA))
        project = LCase(Trim(project))

        If CA = "" Then CA = "Unspecified"
        projectrow = getHistoricalRowForProjectCA(project, CA)
        If projectrow = -1 Then
            havedata = False
            Return Nothing
        End If
        mycolumn = getHistoricalColumnForPeriod(period)
        If mycolumn = 0 Then
            havedata = False
            Return Nothing
        End If

        If datafield = DateType.Baseline Then
            fieldrowoffset = HistoricalOffsets.BF
        ElseIf datafield = DateType.Early Then
            fieldrowoffset = HistoricalOffsets.EF
        ElseIf datafield = DateType.Late Then
            fieldrowoffset = HistoricalOffsets.LF
        End If

        havedata = True
        If HistoricalData(projectrow + fieldrowoffset, mycolumn) Is Nothing Then
            Return Nothing
        Else
            Return CDate(HistoricalData(projectrow + fieldrowoffset, mycolumn))
        End If
    End Function

    ''' <summary>
    ''' Reads the critical, near-critical or non-critical task count for the section. Unlike the
    ''' project version, an empty cell gives 0. CInt rounds any fractional stored value to the
    ''' nearest integer, with halves going to the even one.
    ''' </summary>
    Public Function HistoricalCAFloatForPeriod(ByVal period As Integer, ByVal project As String, ByVal CA As String, ByVal datafield As floatType, ByRef havedata As Boolean) As Integer
        havedata = False

        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet, datafile As evefile, mycolumn As Integer, fieldrowoffset As Integer,
         projectrow As Integer
        Dim mycalc As Calculation = getCalc

        If havehistoricaldata() = False Then Return -1

        If project = "" Then project = "All Projects"

        CA = LCase(Trim(CA))
        project = LCase(Trim(project))

        If CA = "" Then CA = "Unspecified"
        projectrow = getHistoricalRowForProjectCA(project, CA)
        If projectrow = -1 Then
            havedata = False
            Return -1
        End If
        mycolumn = getHistoricalColumnForPeriod(period)
        If mycolumn = 0 Then
            havedata = False
            Return -1
        End If

        If datafield = floatType.Critical Then
            fieldrowoffset = HistoricalOffsets.Critical
        ElseIf datafield = floatType.NearCritical Then
            fieldrowoffset = HistoricalOffsets.NearCritical
        ElseIf datafield = floatType.NonCritical Then
            fieldrowoffset = HistoricalOffsets.nonCritical
        End If

        havedata = True
        If HistoricalData(projectrow + fieldrowoffset, mycolumn) Is Nothing Then
            Return 0
        Else
            Return CInt(HistoricalData(projectrow + fieldrowoffset, mycolumn))
        End If
    End Function

    ''' <summary>
    ''' Project-total counterpart of HistoricalCADataForPeriod, with the same SPasBAC handling and
    ''' datafield-to-row mapping but the row taken from the project-total block. Row or column
    ''' misses return -1 with havedata still False from the start.
    ''' </summary>
    Public Function HistoricalProjectDataForPeriod(ByVal currentperiod As Integer, ByVal project As String, ByVal dataType As valueType, ByVal datafield As offsetConstantEnum, ByVal options As CalculationOptions, ByRef havedata As Boolean) As Double
        'this function will return the historical data for a project(no work package)
        havedata = False


        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet, datafile As evefile, mycolumn As Integer, fieldrowoffset As Integer,
        projectrow As Integer
        Dim mycalc As Calculation = getCalc

        If havehistoricaldata() = False Then Return -1

        If project = "" Then project = "All Projects"

        If options.SPasBAC Then
            If datafield = offsetConstantEnum.DataBAC Or datafield = offsetConstantEnum.EVECalculatedRowOffBACEarly _
            Or datafield = offsetConstantEnum.EVECalculatedRowOffBACLate Or datafield = offsetConstantEnum.EVECalculatedRowOffBACBaseline _
            Then
                datafield = offsetConstantEnum.DataSP
            ElseIf datafield = offsetConstantEnum.DataSP Or
                    datafield = offsetConstantEnum.EVECalculatedRowOffSPEarly Or datafield = offsetConstantEnum.EVECalculatedRowOffSPLate _
                     Or datafield = offsetConstantEnum.EVECalculatedRowOffSPBaseline Then
                havedata = True
                Return -1
            End If
        End If

        ' Only the project name matters here; getHistoricalRowForProjectCA normalises it again
        ' and, given an empty CA, searches only the project-total block.
        project = LCase(Trim(project))
        projectrow = getHistoricalRowForProjectCA(project, "")
        If projectrow = -1 Then Return -1
        mycolumn = getHistoricalColumnForPeriod(currentperiod)
        If mycolumn = 0 Then Return -1

        If dataType = valueType.typeCost Then
            If datafield = offsetConstantEnum.DataBAC Or datafield = offsetConstantEnum.EVECalculatedRowOffBACEarly _
            Or datafield = offsetConstantEnum.EVECalculatedRowOffBACLate Or datafield = offsetConstantEnum.EVECalculatedRowOffBACBaseline _
            Then
                fieldrowoffset = HistoricalOffsets.BAC
            ElseIf datafield = offsetConstantEnum.DataEAC Or
                datafield = offsetConstantEnum.EVECalculatedRowOffEACEarly Or datafield = offsetConstantEnum.EVECalculatedRowOffEACLate Then
                fieldrowoffset = HistoricalOffsets.EAC
            ElseIf datafield = offsetConstantEnum.DataSP Or
                datafield = offsetConstantEnum.EVECalculatedRowOffSPEarly Or datafield = offsetConstantEnum.EVECalculatedRowOffSPLate _
                     Or datafield = offsetConstantEnum.EVECalculatedRowOffSPBaseline Then
                fieldrowoffset = HistoricalOffsets.SP
            End If
        ElseIf dataType = valueType.typeWork Then
            If datafield = offsetConstantEnum.DataBAC Or datafield = offsetConstantEnum.EVECalculatedRowOffBACEarly _
           Or datafield = offsetConstantEnum.EVECalculatedRowOffBACLate Or datafield = offsetConstantEnum.EVECalculatedRowOffBACBaseline _
           Then
                fieldrowoffset = HistoricalOffsets.BACW
            ElseIf datafield = offsetConstantEnum.DataEAC Or
                datafield = offsetConstantEnum.EVECalculatedRowOffEACEarly Or datafield = offsetConstantEnum.EVECalculatedRowOffEACLate Then
                fieldrowoffset = HistoricalOffsets.EACW
            End If
        ElseIf dataType = valueType.typeQty Then
            If datafield = offsetConstantEnum.DataBAC Or datafield = offsetConstantEnum.EVECalculatedRowOffBACEarly _
           Or datafield = offsetConstantEnum.EVECalculatedRowOffBACLate Or datafield = offsetConstantEnum.EVECalculatedRowOffBACBaseline _
           Then
                fieldrowoffset = HistoricalOffsets.BACQ
            ElseIf datafield = offsetConstantEnum.DataEAC Or
                datafield = offsetConstantEnum.EVECalculatedRowOffEACEarly Or datafield = offsetConstantEnum.EVECalculatedRowOffEACLate Then
                fieldrowoffset = HistoricalOffsets.EACQ
            End If
        End If
        havedata = True
        If HistoricalData(projectrow + fieldrowoffset, mycolumn) Is Nothing Then
            Return -1
        Else
            Return Misc.CalculateUnitsByType(CDbl(HistoricalData(projectrow + fieldrowoffset, mycolumn)), options, dataType)
        End If
    End Function

    ''' <summary>
    ''' Reads a finish date from the project-total section. Misses return Nothing, the default Date,
    ''' with havedata False.
    ''' </summary>
    Public Function HistoricalDateForPeriod(ByVal currentperiod As Integer, ByVal project As String, ByVal datafield As historical.DateType, ByRef havedata As Boolean) As Date
        'this function will return the historical data for a project(no work package)
        havedata = False

        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet, datafile As evefile, mycolumn As Integer, fieldrowoffset As Integer,
        projectrow As Integer
        Dim mycalc As Calculation = getCalc

        If havehistoricaldata() = False Then Return Nothing

        If project = "" Then project = "All Projects"

        project = LCase(Trim(project))
        projectrow = getHistoricalRowForProjectCA(project, "")
        If projectrow = -1 Then Return Nothing

        mycolumn = getHistoricalColumnForPeriod(currentperiod)
        If mycolumn = 0 Then Return Nothing

        If datafield = DateType.Baseline Then
            fieldrowoffset = HistoricalOffsets.BF
        ElseIf datafield = DateType.Early Then
            fieldrowoffset = HistoricalOffsets.EF
        ElseIf datafield = DateType.Late Then
            fieldrowoffset = HistoricalOffsets.LF
        End If

        havedata = True
        If HistoricalData(projectrow + fieldrowoffset, mycolumn) Is Nothing Then
            Return Nothing
        Else
            Return CDate(HistoricalData(projectrow + fieldrowoffset, mycolumn))
        End If
    End Function

    ''' <summary>
    ''' Reads a task count from the project-total section. Here an empty cell returns -1, where the
    ''' CA version returns 0.
    ''' </summary>
    Public Function HistoricalFloatForPeriod(ByVal currentperiod As Integer, ByVal project As String, ByVal datafield As floatType, ByRef havedata As Boolean) As Integer
        'this function will return the historical data for a project(no work package)
        havedata = False

        Dim destsheet As Microsoft.Office.Interop.Excel.Worksheet, datafile As evefile, mycolumn As Integer, fieldrowoffset As Integer,
        projectrow As Integer
        Dim mycalc As Calculation = getCalc

        If havehistoricaldata() = False Then Return -1

        If project = "" Then project = "All Projects"

        project = LCase(Trim(project))
        projectrow = getHistoricalRowForProjectCA(project, "")
        If projectrow = -1 Then Return -1

        mycolumn = getHistoricalColumnForPeriod(currentperiod)
        If mycolumn = 0 Then Return -1

        If datafield = floatType.Critical Then
            fieldrowoffset = HistoricalOffsets.Critical
        ElseIf datafield = floatType.NearCritical Then
            fieldrowoffset = HistoricalOffsets.NearCritical
        ElseIf datafield = floatType.NonCritical Then
            fieldrowoffset = HistoricalOffsets.nonCritical
        End If

        havedata = True
        If HistoricalData(projectrow + fieldrowoffset, mycolumn) Is Nothing Then
            Return -1
        Else
            Return CInt(HistoricalData(projectrow + fieldrowoffset, mycolumn))
        End If
    End Function


#End Region

#Region "PopulateHistoricalData"


    ''' <summary>
    ''' Writes the status date's column into the historical sheet, creating the sheet if needed and
    ''' keeping the existing layout. It reuses a column already holding the status date, inserts one
    ''' before the first later date, or appends after the last date. Existing sections are updated
    ''' in place and new ones are inserted at the end of their block. Sections for projects or CAs
    ''' absent from this calculation are left untouched in this column.
    ''' </summary>
    Protected Sub populateHistorical(ByVal calc As Calculation)

        'This function needs to be called to populate historical data into the sheet
        'This Sub now updates the Historical data and doesnt Clear it anymore 
        '(Before it would always delete everything and start over)
        'now if data is found for the current period then it oUpdates it. (add new column if nesessary)
        Dim datafile As evefile, _
        destsheet As Microsoft.Office.Interop.Excel.Worksheet

        Dim catgroupings As New Dictionary(Of String, Grouping), _
        projectgroupings As New Dictionary(Of String, Dictionary(Of String, Grouping)),
        projectCAgroupings As Dictionary(Of String, Grouping), ca As String,
            project As String, rowindex As Integer, datecolindex As Integer, colindex As Integer,
            g As Grouping, g2 As Grouping
        Dim DateMode As Boolean
        Dim projectsummary As New Dictionary(Of String, Grouping)
        datafile = getEVEFile()
        destsheet = datafile.HistoricalDataSheet
        If destsheet Is Nothing Then destsheet = datafile.CreateHistoricalSheet()
        ' A blank or non-date D1 means no stored dates, so column 4 is used directly.
        If Not IsDate(destsheet.Cells(1, 4).Value) Then
            'table is empty, so Date Mode has to be true
            DateMode = True
        End If
        If Not DateMode Then
            Dim nowdate As Date = calc.statusdate
            colindex = 4
            ' Example: D and E hold dates, and the status date falls between them. At E the later
            ' date triggers an insert, the old E moves to F, the scan continues through F and
            ' stops at G, and the new column is 5. A column equal to the status date is reused
            ' instead.
            Do While IsDate(destsheet.Cells(1, colindex).Value)
                If CDate(destsheet.Cells(1, colindex).Value) = nowdate And datecolindex = 0 Then
                    'This is the case where we are recalculating historical data and the status date exists already 
                    'we simply want to repopulate this date
                    'capture which column this is! 
                    datecolindex = colindex
                ElseIf CDate(destsheet.Cells(1, colindex).Value) > nowdate And datecolindex = 0 Then
                    'This is the case where we want to add historical data because the date was found
                    'we find the first column with a date greater than the status date and insert a column here 
                    datecolindex = colindex
                    ' Inserting shifts this and later columns right, which keeps the header dates
                    ' in order. datecolindex is now set, so the rest of the scan only walks to the
                    ' end.
                    destsheet.Columns(colindex).Insert()
                End If
                colindex = colindex + 1
            Loop
            ' we have reached the last filled in historical data column
            ' we will utilize this column as a place to add new data
            If datecolindex = 0 Then datecolindex = colindex
        Else
            datecolindex = 4
        End If

        ' The date header goes in first, so later loads and validation treat this column as a date
        ' column.
        destsheet.Cells(1, datecolindex).value = calc.statusdate
        Misc.formatdaterange(destsheet.Cells(1, datecolindex))

        'the date row is now captured. 
        'next we insert the total row data
        rowindex = 2
        ' Row 2 always holds the all-projects total, taken from the whole of ByCATotals and
        ' overwritten in place.
        AddHistoricalData(destsheet, rowindex, ByCATotals, "All Projects", "Project Total", datecolindex)
        rowindex = rowindex + HistoricalOffsets.SectionHeight
        'Then we make 2 loops, the first one is to go through the data set from the previous period 
        'ANd add or update with all of the projects from the previous period, keeping track of projects
        'Which do not exist in the latest period and adding these at the end, so that old data is not lost.

        For Each g In byProjectTotals.children.Values
            ' Keys are trimmed and lowercased, so matching against sheet rows ignores case and
            ' spacing. Add throws if two projects differ only in case or spacing.
            projectsummary.Add(LCase(Trim(g.Project)), g)
        Next
        'first we go through every row in the historcal data page which already has data, we add the project total here
        Do While Not destsheet.Cells(rowindex, 1).Value Is Nothing
            project = destsheet.Cells(rowindex, 1).Value.ToString
            If projectsummary.ContainsKey(LCase(Trim(project))) Then
                g = projectsummary(LCase(Trim(project)))
                AddHistoricalData(destsheet, rowindex, g, g.Project, "Project Total", datecolindex)
                projectsummary.Remove(LCase(Trim(project)))
            End If
            rowindex = rowindex + HistoricalOffsets.SectionHeight
        Loop
        'Then we go through any data we haven't added yet and add it after the last row
        For Each g In projectsummary.Values
            ' New project sections are inserted at the blank separator row, which pushes the
            ' separator and the CA block down by 20 rows instead of overwriting them.
            destsheet.Range(destsheet.Rows(rowindex), destsheet.Rows(rowindex + HistoricalOffsets.SectionHeight - 1)).Insert()
            AddHistoricalData(destsheet, rowindex, g, g.Project, "Project Total", datecolindex)
            rowindex = rowindex + HistoricalOffsets.SectionHeight
        Next

        ' rowindex now points past the separator at the first CA section.
        rowindex = rowindex + 1 'Add a Blank Row    

        ' CA keys are used exactly as the groupings hold them, without trimming or case folding,
        ' and are compared with column 2 in the same way.
        For Each g In ByCATotals.children.Values
            catgroupings.Add(g.CA, g)
        Next
        ca = ""
        g = Nothing
        If catgroupings.ContainsKey(ca) Then
            g = catgroupings(ca)
            catgroupings.Remove(ca)
        End If
        ' The first CA section is always written as All Projects/Unspecified, from the empty-CA
        ' grouping, or zeros when there is none.
        AddHistoricalData(destsheet, rowindex, g, "All Projects", "Unspecified", datecolindex)
        rowindex = rowindex + HistoricalOffsets.SectionHeight
        Do While Not destsheet.Cells(rowindex, 1).Value Is Nothing
            ' The All Projects run ends at the first section whose column 1 is not exactly All
            ' Projects, compared with case. A section whose CA has no grouping now is skipped and
            ' left as it was.
            If destsheet.Cells(rowindex, 1).Value.ToString <> "All Projects" Then Exit Do Else g = Nothing
            ca = destsheet.Cells(rowindex, 2).Value.ToString
            If catgroupings.ContainsKey(ca) Then
                g = catgroupings(ca)
                catgroupings.Remove(ca)
                AddHistoricalData(destsheet, rowindex, g, "All Projects", g.CA, datecolindex)
            End If
            rowindex = rowindex + HistoricalOffsets.SectionHeight
        Loop
        For Each g In catgroupings.Values
            ' New CAs are inserted at the end of the All Projects run, pushing the project/CA
            ' sections down.
            destsheet.Range(destsheet.Rows(rowindex), destsheet.Rows(rowindex + HistoricalOffsets.SectionHeight - 1)).Insert(Microsoft.Office.Interop.Excel.XlDirection.xlDown)
            AddHistoricalData(destsheet, rowindex, g, "All Projects", g.CA, datecolindex)
            rowindex = rowindex + HistoricalOffsets.SectionHeight
        Next

        'find the row in historical data for project+CA and if the CA doesn't exist, create a new set of rows after the 
        'project total row which correspond with this project and CA and set the total for the first and
        'total and leave the subtask empty. 
        For Each g In byProjectByCATotals.children.Values
            ' projectgroupings maps each project name to a dictionary of its CA groupings. Entries
            ' are removed as they are written, so whatever remains is appended afterwards.
            catgroupings = New Dictionary(Of String, Grouping)
            For Each g2 In g.children.Values
                catgroupings.Add(g2.CA, g2)
            Next
            projectgroupings.Add(g.Project, catgroupings)
        Next
        ' The outer loop handles one project's run of consecutive sections at a time, and the
        ' inner loop stops when column 1 changes, compared without case.
        Do Until destsheet.Cells(rowindex, 1).Value Is Nothing
            project = Trim(destsheet.Cells(rowindex, 1).Value.ToString)
            Do Until destsheet.Cells(rowindex, 1).Value Is Nothing
                If LCase(Trim(destsheet.Cells(rowindex, 1).Value.ToString)) <> LCase(Trim(project)) Then Exit Do
                ' This lookup uses the trimmed sheet name with its case, so a name that differs
                ' only in case from a grouping's project is stepped over without writing.
                If projectgroupings.ContainsKey(project) Then
                    catgroupings = projectgroupings(project)
                    If destsheet.Cells(rowindex, 2).Value Is Nothing Then ca = "" Else _
                                  ca = destsheet.Cells(rowindex, 2).Value.ToString
                    ' Unspecified on the sheet maps back to the grouping keyed by an empty CA.
                    If ca = "Unspecified" Then ca = ""
                    g = Nothing
                    If catgroupings.ContainsKey(ca) Then
                        g = catgroupings(ca)
                        catgroupings.Remove(ca)
                    End If
                    ' Empty labels make AddHistoricalData write only the value column. With no
                    ' grouping for this CA the column gets zeros and the calculation's finish
                    ' dates.
                    AddHistoricalData(destsheet, rowindex, g, "", "", datecolindex)
                End If
                rowindex = rowindex + HistoricalOffsets.SectionHeight
            Loop


            If projectgroupings.ContainsKey(project) Then


                For Each g In projectgroupings(project).Values
                    ' This project's remaining CAs are inserted right after its last section,
                    ' keeping its sections together.
                    destsheet.Range(destsheet.Rows(rowindex), destsheet.Rows(rowindex + HistoricalOffsets.SectionHeight - 1)).Insert()
                    AddHistoricalData(destsheet, rowindex, g, project, g.CA, datecolindex)
                    rowindex = rowindex + HistoricalOffsets.SectionHeight
                Next
                projectgroupings.Remove(project)

            End If

        Loop
        ' Projects with no sections yet are written from the first empty row, without inserting
        ' rows. Each gets its Unspecified section first, using zeros when there is no empty-CA
        ' grouping, then one section per remaining CA.
        For Each project In projectgroupings.Keys
            catgroupings = projectgroupings(project)
            ca = ""
            g = Nothing
            If catgroupings.ContainsKey(ca) Then
                g = catgroupings(ca)
                AddHistoricalData(destsheet, rowindex, g, g.Project, "Unspecified", datecolindex)
                catgroupings.Remove(ca)
            Else 'if the total project row didn't exist so the project should be added
                AddHistoricalData(destsheet, rowindex, g, project, "Unspecified", datecolindex)
            End If
            rowindex = rowindex + HistoricalOffsets.SectionHeight
            'now for the unspecified row has been handled, we add the rest of the project/CA items
            For Each g In catgroupings.Values
                AddHistoricalData(destsheet, rowindex, g, g.Project, g.CA, datecolindex)
                rowindex = rowindex + HistoricalOffsets.SectionHeight
            Next
        Next
        destsheet.Columns.AutoFit()

    End Sub


    ''' <summary>
    ''' Fills one 20-row section starting at currentrow. When a project or CA label is given, it
    ''' rewrites columns 1 to 3 of every row, then writes the values for column datecol and formats
    ''' each cell by kind. The filled column 1 on the section's first row is what every scan in this
    ''' class tests to find sections. All parameters are ByRef, so the Trim also changes a variable
    ''' the caller passed as projectname.
    ''' </summary>
    Protected Sub AddHistoricalData(ByRef destsheet As Microsoft.Office.Interop.Excel.Worksheet, ByRef currentrow As Integer,
    ByRef j As Grouping, ByRef projectname As String, ByRef CA As String, ByRef datecol As Integer)
        'this function adds the results for the selected project and category at daterow 

        If projectname <> "" Or CA <> "" Then
            'we want tp insert a project name if it exists, or "total " is a ca wasnt' specified
            projectname = Trim(projectname)

            'if we want to add / calc the CA row then we insert CA in column b
            destsheet.Cells(currentrow + HistoricalOffsets.BAC, 3).Value = "BAC"
            ' Column 3 labels name each row's offset; the lookups never read them and rely on the
            ' offsets alone.
            destsheet.Cells(currentrow + HistoricalOffsets.EAC, 3).Value = "EAC"
            destsheet.Cells(currentrow + HistoricalOffsets.SP, 3).Value = "SP"
            destsheet.Cells(currentrow + HistoricalOffsets.BACW, 3).Value = "BACW"
            destsheet.Cells(currentrow + HistoricalOffsets.EACW, 3).Value = "EACW"
            destsheet.Cells(currentrow + HistoricalOffsets.BACQ, 3).Value = "BACQ"
            destsheet.Cells(currentrow + HistoricalOffsets.EACQ, 3).Value = "EACQ"
            destsheet.Cells(currentrow + HistoricalOffsets.EF, 3).Value = "Early Finish"
            destsheet.Cells(currentrow + HistoricalOffsets.BF, 3).Value = "Baseline Finish"

            destsheet.Cells(currentrow + HistoricalOffsets.LF, 3).Value = "Late Finish"
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVC, 3).Value = "%EV Complete (C)"
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVW, 3).Value = "%EV Complete (W)"
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVQ, 3).Value = "%EV Complete (Q)"
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACC, 3).Value = "%AC Complete (C)"
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACW, 3).Value = "%AC Complete (W)"
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACQ, 3).Value = "%AC Complete (Q)"
            destsheet.Cells(currentrow + HistoricalOffsets.PercentESP, 3).Value = "%ESP Complete"

            destsheet.Cells(currentrow + HistoricalOffsets.Critical, 3).Value = "Critical"
            destsheet.Cells(currentrow + HistoricalOffsets.NearCritical, 3).Value = "Near Critical"
            destsheet.Cells(currentrow + HistoricalOffsets.nonCritical, 3).Value = "Non Critical"

            'if the row exists then simply add   
            'if this is the project total, or the unspecified row then add the project name
            destsheet.Cells(currentrow + HistoricalOffsets.BAC, 1).Value = projectname
            ' The project name is repeated on every row of the section, not just the first.
            destsheet.Cells(currentrow + HistoricalOffsets.EAC, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.SP, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.BACW, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.EACW, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.BACQ, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.EACQ, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.EF, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.BF, 1).Value = projectname

            destsheet.Cells(currentrow + HistoricalOffsets.LF, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVC, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVW, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVQ, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACC, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACW, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACQ, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.PercentESP, 1).Value = projectname

            destsheet.Cells(currentrow + HistoricalOffsets.Critical, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.NearCritical, 1).Value = projectname
            destsheet.Cells(currentrow + HistoricalOffsets.nonCritical, 1).Value = projectname


            ' Column 2 gets the CA through addApostrophe; getHistoricalRowForProjectCA applies
            ' stripApostrophy before comparing.
            destsheet.Cells(currentrow + HistoricalOffsets.BAC, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.EAC, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.SP, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.BACW, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.EACW, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.BACQ, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.EACQ, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.EF, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.BF, 2).Value = Utils.addApostrophe(CA)

            destsheet.Cells(currentrow + HistoricalOffsets.LF, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVC, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVW, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVQ, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACC, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACW, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACQ, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.PercentESP, 2).Value = Utils.addApostrophe(CA)

            destsheet.Cells(currentrow + HistoricalOffsets.Critical, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.NearCritical, 2).Value = Utils.addApostrophe(CA)
            destsheet.Cells(currentrow + HistoricalOffsets.nonCritical, 2).Value = Utils.addApostrophe(CA)
        End If

        ' Totals and finish dates come straight from the grouping. The percent and task-count
        ' cells are filled by the grouping's Print methods, which receive the target cell and the
        ' status period as both period arguments.
        If Not j Is Nothing Then
            destsheet.Cells(currentrow + HistoricalOffsets.BAC, datecol).Value = j.TotalData(valueType.typeCost, offsetConstantEnum.DataBAC)
            destsheet.Cells(currentrow + HistoricalOffsets.EAC, datecol).Value = j.TotalData(valueType.typeCost, offsetConstantEnum.DataEAC)
            destsheet.Cells(currentrow + HistoricalOffsets.SP, datecol).Value = j.TotalData(valueType.typeCost, offsetConstantEnum.DataSP)
            destsheet.Cells(currentrow + HistoricalOffsets.BACW, datecol).Value = j.TotalData(valueType.typeWork, offsetConstantEnum.DataBAC)
            destsheet.Cells(currentrow + HistoricalOffsets.EACW, datecol).Value = j.TotalData(valueType.typeWork, offsetConstantEnum.DataEAC)
            destsheet.Cells(currentrow + HistoricalOffsets.BACQ, datecol).Value = j.TotalData(valueType.typeQty, offsetConstantEnum.DataBAC)
            destsheet.Cells(currentrow + HistoricalOffsets.EACQ, datecol).Value = j.TotalData(valueType.typeQty, offsetConstantEnum.DataEAC)
            destsheet.Cells(currentrow + HistoricalOffsets.EF, datecol).Value = j.EndDate
            destsheet.Cells(currentrow + HistoricalOffsets.BF, datecol).Value = j.baselineEndDate
            destsheet.Cells(currentrow + HistoricalOffsets.LF, datecol).Value = j.lateEndDate
            j.PrintPercentCompleteBAC(valueType.typeCost, True, (getCalc.statusPeriod), (getCalc.statusPeriod), destsheet.Cells(currentrow + HistoricalOffsets.PercentEVC, datecol))
            j.PrintPercentCompleteBAC(valueType.typeWork, True, (getCalc.statusPeriod), (getCalc.statusPeriod), destsheet.Cells(currentrow + HistoricalOffsets.PercentEVW, datecol))

            j.PrintPercentCompleteBAC(valueType.typeQty, True, (getCalc.statusPeriod), (getCalc.statusPeriod), destsheet.Cells(currentrow + HistoricalOffsets.PercentEVQ, datecol))
            j.PrintPercentCompleteEAC(valueType.typeCost, True, (getCalc.statusPeriod), (getCalc.statusPeriod), destsheet.Cells(currentrow + HistoricalOffsets.PercentACC, datecol))
            j.PrintPercentCompleteEAC(valueType.typeWork, True, (getCalc.statusPeriod), (getCalc.statusPeriod), destsheet.Cells(currentrow + HistoricalOffsets.PercentACW, datecol))
            j.PrintPercentCompleteEAC(valueType.typeQty, True, (getCalc.statusPeriod), (getCalc.statusPeriod), destsheet.Cells(currentrow + HistoricalOffsets.PercentACQ, datecol))
            j.PrintPercentCompleteSP(True, (getCalc.statusPeriod), (getCalc.statusPeriod), destsheet.Cells(currentrow + HistoricalOffsets.PercentESP, datecol))
            j.PrintCriticalTasks(getCalc.statusPeriod, getCalc.statusPeriod, destsheet.Cells(currentrow + HistoricalOffsets.Critical, datecol))
            j.PrintNearCriticalTasks(getCalc.statusPeriod, getCalc.statusPeriod, destsheet.Cells(currentrow + HistoricalOffsets.NearCritical, datecol))
            j.PrintNonCriticalTasks(getCalc.statusPeriod, getCalc.statusPeriod, destsheet.Cells(currentrow + HistoricalOffsets.nonCritical, datecol))
        Else
            ' Without a grouping every value is 0 and the finish dates are the whole
            ' calculation's, so the section still passes the numeric and date validation.
            destsheet.Cells(currentrow + HistoricalOffsets.BAC, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.EAC, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.SP, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.BACW, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.EACW, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.BACQ, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.EACQ, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.EF, datecol).Value = getCalc.EndDate
            destsheet.Cells(currentrow + HistoricalOffsets.BF, datecol).Value = getCalc.baselineEndDate
            destsheet.Cells(currentrow + HistoricalOffsets.LF, datecol).Value = getCalc.lateEndDate
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVC, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVW, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.PercentEVQ, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACC, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACW, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.PercentACQ, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.PercentESP, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.Critical, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.NearCritical, datecol).Value = 0
            destsheet.Cells(currentrow + HistoricalOffsets.nonCritical, datecol).Value = 0
        End If
        ' Formatting is applied in both branches, so a reused or newly inserted column gets the
        ' same number formats.
        Misc.formatcostrange(destsheet.Cells(currentrow + HistoricalOffsets.BAC, datecol))
        Misc.formatcostrange(destsheet.Cells(currentrow + HistoricalOffsets.EAC, datecol))
        Misc.formatcostrange(destsheet.Cells(currentrow + HistoricalOffsets.SP, datecol))
        Misc.FormatWorkRange(destsheet.Cells(currentrow + HistoricalOffsets.BACW, datecol))
        Misc.FormatWorkRange(destsheet.Cells(currentrow + HistoricalOffsets.EACW, datecol))
        Misc.FormatQtyRange(destsheet.Cells(currentrow + HistoricalOffsets.BACQ, datecol))
        Misc.FormatQtyRange(destsheet.Cells(currentrow + HistoricalOffsets.EACQ, datecol))
        Misc.formatdaterange(destsheet.Cells(currentrow + HistoricalOffsets.EF, datecol))
        Misc.formatdaterange(destsheet.Cells(currentrow + HistoricalOffsets.BF, datecol))
        Misc.formatdaterange(destsheet.Cells(currentrow + HistoricalOffsets.LF, datecol))
        Misc.formatPercentRange(destsheet.Cells(currentrow + HistoricalOffsets.PercentEVC, datecol))
        Misc.formatPercentRange(destsheet.Cells(currentrow + HistoricalOffsets.PercentEVW, datecol))
        Misc.formatPercentRange(destsheet.Cells(currentrow + HistoricalOffsets.PercentEVQ, datecol))
        Misc.formatPercentRange(destsheet.Cells(currentrow + HistoricalOffsets.PercentACC, datecol))
        Misc.formatPercentRange(destsheet.Cells(currentrow + HistoricalOffsets.PercentACW, datecol))
        Misc.formatPercentRange(destsheet.Cells(currentrow + HistoricalOffsets.PercentACQ, datecol))
        Misc.formatPercentRange(destsheet.Cells(currentrow + HistoricalOffsets.PercentESP, datecol))
        Misc.formatIntegerRange(destsheet.Cells(currentrow + HistoricalOffsets.Critical, datecol))
        Misc.formatIntegerRange(destsheet.Cells(currentrow + HistoricalOffsets.NearCritical, datecol))
        Misc.formatIntegerRange(destsheet.Cells(currentrow + HistoricalOffsets.nonCritical, datecol))
    End Sub


#End Region

    ''' <summary>
    ''' Public construction requires a Calculation; setCalc throws on Nothing.
    ''' </summary>
    Public Sub New(ByVal mycalc As Calculation)
        setCalc(mycalc)
    End Sub

#Region "Historical Data Enumerations"
    Private Sub New()

        'have to tell the program not to use it unless initialized with a calculation. 
        'not going to give it something by accident. 
    End Sub
    ''' <summary>
    ''' Row offsets of each value within a 20-row section, in the order AddHistoricalData writes
    ''' them. SectionHeight is the step between sections. LastRow is the final offset, used to test
    ''' that a whole section fits in the array.
    ''' </summary>
    Private Enum HistoricalOffsets
        BAC = 0
        EAC = 1
        SP = 2
        BACW = 3
        EACW = 4
        BACQ = 5
        EACQ = 6
        EF = 7
        BF = 8
        LF = 9
        PercentEVC = 10
        PercentEVW = 11
        PercentEVQ = 12
        PercentACC = 13
        PercentACW = 14
        PercentACQ = 15
        PercentESP = 16
        Critical = 17
        NearCritical = 18
        nonCritical = 19
        SectionHeight = 20
        LastRow = 19
    End Enum

    ''' <summary>
    ''' Selects the finish-date row: Early reads EF, Late reads LF and Baseline reads BF.
    ''' </summary>
    Public Enum DateType
        Early = 0
        Late = 1
        Baseline = 2
    End Enum

    ''' <summary>
    ''' Selects which task-count row is read: Critical, NearCritical or nonCritical.
    ''' </summary>
    Public Enum floatType
        Critical = 0
        NearCritical = 1
        NonCritical = 2
    End Enum
#End Region

End Class
