' Loads actual cost, work and quantity rows from a worksheet, validates each row against the
' project data, and stores them per project and as overall totals. LoadActuals reads the sheet
' into an array and filters and validates each row. It clamps or rejects dates outside the project
' range, converts the row to a period index, and adds it to both the per-project ActualCollection
' and the shared totals. If any row lands within the status period, it then walks the task tree
' and the per-project CA lists so that tasks and CAs roll up the matching actuals. Read-only
' properties expose the totals afterwards, so they are only meaningful once LoadActuals has run.
Option Explicit On


Friend Class ActualsContainer
    Public LastActualDate As Date
    Public FirstActualDate As Date
    ''' <summary>
    ''' Highest period index among loaded actuals that fell on or before the calculation's status
    ''' period; it is passed to every rollup call.
    ''' </summary>
    Public LastActualsPeriod As Integer
    ''' <summary>
    ''' Keyed by project name with a case-insensitive comparer, and callers also lowercase and trim
    ''' the key, so " Alpha " and "alpha" share one collection.
    ''' </summary>
    Private actualsByProject As Dictionary(Of String, ActualCollection)
    ''' <summary>
    ''' Receives every accepted actual alongside the per-project collection, so the period totals
    ''' below span all projects.
    ''' </summary>
    Private actualTotals As ActualCollection
    ''' <summary>
    ''' Set only when at least one unfiltered row maps to a period on or before the status period;
    ''' it gates the rollup step at the end of LoadActuals.
    ''' </summary>
    Public hasActuals As Boolean
    ''' <summary>
    ''' The three type flags are set only by a non-zero parsed value, so a column that holds only
    ''' zeros leaves its flag false.
    ''' </summary>
    Public hasCostActuals As Boolean = False
    Public hasWorkActuals As Boolean = False
    Public hasQtyActuals As Boolean = False
    Public MissingCA As Boolean
    Public MissingWBS As Boolean
    ''' <summary>
    ''' Counts rows that pass the filter, including rows that later fail validation.
    ''' </summary>
    Public actualscount As Integer
    ''' <summary>
    ''' Maps each lowercased, trimmed project name to the lowercased, trimmed reporting-field values
    ''' of its CAs, so actual rows can be checked even for CAs with no tasks.
    ''' </summary>
    Private ProjectDataCAbyProject As New Dictionary(Of String, List(Of String))
    ''' <summary>
    ''' Holds "project~wbs" keys, lowercased and trimmed, of tasks already matched to an actual
    ''' during the tree walk; LoadActuals recreates it on each load.
    ''' </summary>
    Private SeenWBS As List(Of String)

    ''' <summary>
    ''' Default property, so container(3) returns the total actual cost for period 3 across all
    ''' projects.
    ''' </summary>
    Default Public ReadOnly Property TotalActualCost(ByVal Period As Integer) As Double
        Get
            Return actualTotals.TotalActualcost(Period)
        End Get
    End Property

    Public ReadOnly Property TotalActualwork(ByVal Period As Integer) As Double
        Get
            Return actualTotals.TotalActualwork(Period)
        End Get
    End Property

    Public ReadOnly Property TotalActualqty(ByVal Period As Integer) As Double
        Get
            Return actualTotals.TotalActualqty(Period)
        End Get
    End Property

    Public ReadOnly Property ActualsByBoth() As Dictionary(Of String, Actual)
        Get
            Return actualTotals.actualsByBoth
        End Get
    End Property

    Public ReadOnly Property ActualsByCA() As Dictionary(Of String, Actual)
        Get
            Return actualTotals.actualsByCA
        End Get
    End Property

    ''' <summary>
    ''' Returns the totals entry stored under the "~*~" WBS key.
    ''' </summary>
    Public ReadOnly Property ActualsWithoutWBS() As Actual
        Get
            Return actualTotals.actualsByWBS.Item("~*~")
        End Get
    End Property

    Private Sub CreateProjectCAlist(ByVal calc As Calculation)
        'This sub creates a list of all projects and the CAs and reporting fields in that project
        'so that actuals can be checked to see if they exist when lloading data, even if there are 
        'no tasks that use them

        For Each myCADict As SortedDictionary(Of String, CATask) In calc.CAByProject.Values
            ' The dictionary is created with the instance and not cleared here, so each load
            ' appends to the existing lists, and a value can appear more than once.
            For Each myCA As CATask In myCADict.Values
                Dim projlist As List(Of String)
                If Not ProjectDataCAbyProject.ContainsKey(LCase(Trim(myCA.Project))) Then
                    ProjectDataCAbyProject.Add(LCase(Trim(myCA.Project)), New List(Of String))
                End If
                projlist = ProjectDataCAbyProject.Item(LCase(Trim(myCA.Project)))
                projlist.Add(LCase(Trim(myCA.ReportingField)))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns Nothing, not an empty ErrorList, when the source has no actuals sheet. Each
    ''' validation failure adds a fatal error and returns at once unless options.continueOnError is
    ''' set; otherwise the row carries on with whatever values it has.
    ''' </summary>
    Public Function LoadActuals(ByRef SourceFile As evefile, ByRef startdate As Date, ByRef calculateddata As Calculation, ByVal options As CalculationOptions, ByRef CalculationType As periodCalculations, ByRef projtotals As ProjectTotals, ByVal byProjectTotals As SortedDictionary(Of String, CATask), ByVal totalCAes As SortedDictionary(Of String, CATask), ByVal byprojectCAes As SortedDictionary(Of String, SortedDictionary(Of String, CATask))) As ErrorList
        Dim RetVal As New ErrorList
        CreateProjectCAlist(calculateddata)
        SeenWBS = New List(Of String)
        Dim actualData(,) As Object
        Dim CAValue As String
        Dim OBSValue As String
        Dim ResourceValue As String
        Dim actualproject As String
        Dim projstring As String
        Dim actualvaluestring As String
        Dim actualcaptype As String
        Dim actualObj As ActualCollection
        Dim myCA As CATask
        Dim i As Integer = 1
        Dim startdatevalue As Date
        Dim movefirstActualdate As Boolean = False
        Dim movelastActualdate As Boolean = False
        actualscount = 0
        hasActuals = False
        ' Both collections are rebuilt on every load, so earlier actuals are discarded.
        actualsByProject = New Dictionary(Of String, ActualCollection)(StringComparer.CurrentCultureIgnoreCase)
        actualTotals = New ActualCollection
        Dim MyCAObj As CACollection = Nothing
        ' With CashPosition on, a CA container is fetched so that each actual date can later be
        ' shifted by its CA's eacterms days.
        If options.CashPosition Then
            If TypeOf calculateddata.GetCACollection Is CACollection Then
                MyCAObj = CType(OBSCollection.CAContainerFactory(CAfieldType.CA), CACollection)
            End If
        End If
        With SourceFile.ActualDataSheet
            If SourceFile.ActualDataSheet Is Nothing Then
                Return Nothing
            End If
            ' Skips a header row when row 1 column 2 is not a date, then scans down column 2 until
            ' the first empty cell to find the last data row.
            If Not IsDate(.Cells(i, 2)) Then i = i + 1
            Do Until .Cells(i, 2).Value Is Nothing
                i = i + 1
            Loop
            ' Range.Value gives a 1-based two-dimensional array, so actualData(r, c) matches sheet
            ' row r and column c. Columns 1 to 5 are project, date, cost, work and quantity; 6
            ' holds the value checked with the CA in the WBS/CA error; 7 to 13 are the reporting
            ' fields.
            actualData = .Range(.Cells(1, 1), .Cells(i - 1, 14)).Value
            Dim actualtype As Integer
            Dim actualrow As Integer = 1
            ' Repeats the header test on the array so that data starts at row 2 when row 1 was a
            ' header.
            If IsDate(actualData(actualrow, 2)) = False Then
                actualrow += 1
            End If
            ' Picks the column that supplies the CA key for the chosen reporting field; CAResource
            ' uses column 7 here and appends column 9 below.
            Select Case options.ReportingField
                Case CAfieldType.CA
                    actualtype = 7
                Case CAfieldType.OBS
                    actualtype = 8
                Case CAfieldType.Resource
                    actualtype = 9
                Case CAfieldType.CAResource
                    actualtype = 7
                Case CAfieldType.Stage
                    actualtype = 10
                Case CAfieldType.Area
                    actualtype = 11
                Case CAfieldType.User1
                    actualtype = 12
                Case CAfieldType.User2
                    actualtype = 13
            End Select
            Do While actualrow <= UBound(actualData) AndAlso Not actualData(actualrow, 2) Is Nothing
                Dim ActualPeriod As Integer
                Dim actualCostValue As Double = 0.0
                Dim actualWorkValue As Double = 0.0
                Dim actualQtyValue As Double = 0.0
                ' For CAResource the key is the CA and resource joined with "-", e.g. "A1" and
                ' "R7" give "A1-R7", or just "A1" when the resource cell is empty.
                If options.ReportingField <> CAfieldType.CAResource Then
                    If actualData(actualrow, actualtype) Is Nothing Then
                        CAValue = ""
                    Else
                        CAValue = Trim(Utils.stripApostrophy(actualData(actualrow, actualtype).ToString))
                    End If
                Else
                    If actualData(actualrow, 7) Is Nothing Then
                        CAValue = ""
                    Else
                        CAValue = Trim(Utils.stripApostrophy(actualData(actualrow, 7).ToString))
                    End If
                    If Not actualData(actualrow, 9) Is Nothing Then
                        CAValue = CAValue & "-" & Trim(Utils.stripApostrophy(actualData(actualrow, 9).ToString))
                    End If
                End If
                ' The rollup mapping is applied after the key is composed, so the stored and
                ' validated CA is the rolled-up value.
                CAValue = options.rollup.Rollup(CAValue)
                If actualData(actualrow, 6) Is Nothing Then
                    actualcaptype = ""
                Else
                    actualcaptype = Trim(Utils.stripApostrophy(actualData(actualrow, 6).ToString))
                End If
                ' A missing project is reported, and the row then continues with an empty project
                ' name when continuing on error.
                If actualData(actualrow, 1) Is Nothing Then
                    RetVal.AddError(New EVEError("Actuals must have a project specified", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 1))
                    If RetVal.HasErrors And Not options.continueOnError Then
                        Return RetVal
                    End If
                    actualproject = ""
                Else
                    actualproject = Trim(actualData(actualrow, 1).ToString)
                End If
                ' projstring is the raw reporting-field cell, trimmed but with no apostrophe
                ' stripping or rollup. For CAResource it is column 7 alone. It feeds the filter
                ' and the grouping lookup.
                If actualData(actualrow, actualtype) Is Nothing Then
                    projstring = ""
                Else
                    projstring = Trim(actualData(actualrow, actualtype).ToString)
                End If
                If actualData(actualrow, 8) Is Nothing Then
                    OBSValue = ""
                Else
                    OBSValue = Trim(actualData(actualrow, 8).ToString)
                End If
                If actualData(actualrow, 9) Is Nothing Then
                    ResourceValue = ""
                Else
                    ResourceValue = Trim(actualData(actualrow, 9).ToString)
                End If
                Dim StageValue As String
                Dim AreaValue As String
                Dim User1Value As String
                Dim User2Value As String
                If actualData(actualrow, 10) Is Nothing Then
                    StageValue = ""
                Else
                    StageValue = Trim(actualData(actualrow, 10).ToString)
                End If
                If actualData(actualrow, 11) Is Nothing Then
                    AreaValue = ""
                Else
                    AreaValue = Trim(actualData(actualrow, 11).ToString)
                End If
                If actualData(actualrow, 12) Is Nothing Then
                    User1Value = ""
                Else
                    User1Value = Trim(actualData(actualrow, 12).ToString)
                End If
                If actualData(actualrow, 13) Is Nothing Then
                    User2Value = ""
                Else
                    User2Value = Trim(actualData(actualrow, 13).ToString)
                End If
                ' Do not load the actualvalue if it is filtered out
                Dim isfiltered As Boolean
                ' Rows the filter excludes are skipped entirely: they are not counted, validated
                ' or stored.
                If options.Filter.FilterIncludes(actualproject, actualcaptype, projstring, OBSValue, ResourceValue, StageValue, AreaValue, User1Value, User2Value, Nothing, Nothing, options.ReportingField, options) Then
                    isfiltered = False
                Else
                    isfiltered = True
                End If
                If isfiltered = False Then
                    actualscount = actualscount + 1
                    'Check Actuals hacve either WBS or CAs
                    If UCase(CAValue) = "" And UCase(actualcaptype) = "" Then
                        RetVal.AddError(New EVEError("Actuals must have either WBS, CA or both specified", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, System.Math.Min(6, 7)))
                        If RetVal.HasErrors And Not options.continueOnError Then
                            Return RetVal
                        End If
                    End If
                    'Check project exists in actual data
                    If Not ProjectDataCAbyProject.ContainsKey(LCase(Trim(actualproject))) Then
                        RetVal.AddError(New EVEError("The project specified in the actuals does not match a project in the EVE Data", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 1))
                        If RetVal.HasErrors And Not options.continueOnError Then
                            Return RetVal
                        End If
                    ElseIf Not ProjectDataCAbyProject(LCase(Trim(actualproject))).Contains(LCase(Trim(CAValue))) Then
                        RetVal.AddError(New EVEError("Actuals contain a " & calculateddata.CAtext & " of " & CAValue & " which is not in the EVE Data for project " & actualproject, EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, actualtype))
                        If RetVal.HasErrors And Not options.continueOnError Then
                            Return RetVal
                        End If
                    End If
                    ' Dictionary.Item throws on a missing key. Resume Next turns that into a
                    ' non-zero Err.Number, so the branch below creates the project's collection on
                    ' first sight.
                    Err.Clear()
                    On Error Resume Next
                    actualObj = actualsByProject.Item(LCase(Trim(actualproject)))
                    On Error GoTo 0
                    If Err.Number <> 0 Or actualObj Is Nothing Then
                        ' Checked only the first time a project is seen in this load, against the
                        ' calculation's own project list.
                        If Not calculateddata.projectExists(LCase(Trim(actualproject))) Then
                            RetVal.AddError(New EVEError("The project specified in the actuals does not match a project in the EVE Data", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 1))
                            If RetVal.HasErrors And Not options.continueOnError Then
                                Return RetVal
                            End If
                        End If
                        actualObj = New ActualCollection
                        actualObj.projectname = actualproject
                        actualsByProject.Add(LCase(Trim(actualproject)), actualObj)
                    End If
                    ' A row whose date cell is not a date is skipped, but a project collection
                    ' created above stays in the dictionary.
                    If Not IsDate(actualData(actualrow, 2).ToString) Then
                        RetVal.AddError(New EVEError("Actual Date is not a valid date", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 2))
                        If RetVal.HasErrors And Not options.continueOnError Then
                            Return RetVal
                        End If
                        actualObj = Nothing
                        actualrow = actualrow + 1
                        Continue Do
                    End If
                    startdatevalue = actualData(actualrow, 2).ToString
                    ' Example: a 1 March actual whose CA has eacterms 30 becomes 31 March before
                    ' the range checks.
                    If options.CashPosition And MyCAObj IsNot Nothing Then
                        startdatevalue = DateAdd(DateInterval.Day, DirectCast(MyCAObj, CACollection).getRealCADetails(CAValue).eacterms, startdatevalue)
                    End If
                    ' The user is asked once per load. After a Yes, every later early date is
                    ' moved to firstdate without asking. After a No the flag stays false, so each
                    ' later early row asks again and adds an error if the answer is still No.
                    If startdatevalue < calculateddata.firstdate Then
                        If calculateddata.GetFilter.HasFilter Then
                            Dim msg As MsgBoxResult
                            If Not movefirstActualdate Then
                                msg = MsgBox("The filtered actual date is before the first date in the filtered project. Do you wish to change the date on all such actuals to the start date of the filtered data?", MsgBoxStyle.YesNo)
                                If msg = MsgBoxResult.Yes Then
                                    movefirstActualdate = True
                                End If
                            End If
                            If movefirstActualdate Then
                                startdatevalue = calculateddata.firstdate
                            Else
                                RetVal.AddError(New EVEError("The filtered actual date is before the first date in the filtered project.", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 2))
                                If RetVal.HasErrors And Not options.continueOnError Then
                                    Return RetVal
                                End If
                            End If
                        Else
                            Dim msg As MsgBoxResult
                            If Not movefirstActualdate Then
                                msg = MsgBox("The actual date is before the Project Start Date. Do you wish to change the date on all such actuals to the Project start date?", MsgBoxStyle.YesNo)
                                If msg = MsgBoxResult.Yes Then
                                    movefirstActualdate = True
                                End If
                            End If
                            If movefirstActualdate Then
                                startdatevalue = calculateddata.firstdate
                            Else
                                RetVal.AddError(New EVEError("Actual date is before project start date.", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 2))
                                If RetVal.HasErrors And Not options.continueOnError Then
                                    Return RetVal
                                End If
                            End If
                        End If
                    End If
                    ' Mirrors the first-date handling for dates after lastdate, with its own
                    ' prompt flag.
                    If startdatevalue > calculateddata.lastdate Then
                        If calculateddata.GetFilter.HasFilter Then
                            Dim msg As MsgBoxResult
                            If Not movelastActualdate Then
                                msg = MsgBox("The filtered actual date is after the last date in the filtered project. Do you wish to change the date on all such actuals to the finish date of the filtered data?", MsgBoxStyle.YesNo)
                                If msg = MsgBoxResult.Yes Then
                                    movelastActualdate = True
                                End If
                            End If
                            If movelastActualdate Then
                                startdatevalue = calculateddata.lastdate
                            Else
                                RetVal.AddError(New EVEError("The filtered actual date is after the last date in the filtered project.", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 2))
                                If RetVal.HasErrors And Not options.continueOnError Then
                                    Return RetVal
                                End If
                            End If
                        Else
                            Dim msg As MsgBoxResult
                            If Not movelastActualdate Then
                                msg = MsgBox("The actual date is after the Project Finish Date. Do you wish to change the date on all such actuals to the Project finish date?", MsgBoxStyle.YesNo)
                                If msg = MsgBoxResult.Yes Then
                                    movelastActualdate = True
                                End If
                            End If
                            If movelastActualdate Then
                                startdatevalue = calculateddata.lastdate
                            Else
                                RetVal.AddError(New EVEError("Actual date is after project finish date.", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 2))
                                If RetVal.HasErrors And Not options.continueOnError Then
                                    Return RetVal
                                End If
                            End If
                        End If
                    End If
                    ' Converts the date into a period index counted from startdate using the
                    ' calculation type's period length. Only periods up to statusPeriod are stored
                    ' as actuals.
                    ActualPeriod = CalculationType.calculateGap(startdate, startdatevalue)
                    If ActualPeriod <= calculateddata.statusPeriod Then
                        If ActualPeriod > LastActualsPeriod Then LastActualsPeriod = ActualPeriod
                        hasActuals = True
                        On Error Resume Next
                        ' Used only to test that the CA key exists in the filtered CA collection;
                        ' the result is discarded just after. The "~*~" key is exempt from the
                        ' error.
                        myCA = calculateddata.filteredCACollection.Item(CAValue)
                        Dim caLookupErr As Integer = Err.Number
                        On Error GoTo 0
                        If caLookupErr <> 0 And CAValue <> "~*~" Then
                            RetVal.AddError(New EVEError("An CA exists in the actual data that is not in the Project", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 7))
                            If RetVal.HasErrors And Not options.continueOnError Then
                                Return RetVal
                            End If
                        End If
                        On Error GoTo 0
                        myCA = Nothing
                        If Not actualData(actualrow, 3) Is Nothing Then
                            actualvaluestring = Trim(actualData(actualrow, 3).ToString)
                            ' CDec then CDbl turns the trimmed text into a Double. Blank text adds
                            ' no error, and a non-numeric value leaves the amount at 0.0. The
                            ' parsed amount goes through CalculateUnitsByType for its value type
                            ' before storage.
                            If (IsNumeric(actualvaluestring)) Then
                                If Not isZero(CDbl(CDec(actualvaluestring))) Then
                                    hasCostActuals = True
                                End If
                                actualCostValue = CalculateUnitsByType(CDbl(CDec(actualvaluestring)), options, valueType.typeCost)
                            Else
                                If actualvaluestring <> "" Then
                                    RetVal.AddError(New EVEError("Actual Cost is not a valid numeric value", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 3))
                                    If RetVal.HasErrors And Not options.continueOnError Then
                                        Return RetVal
                                    End If
                                End If
                            End If
                        End If
                        If Not actualData(actualrow, 4) Is Nothing Then
                            ' stripUnits removes a unit suffix such as "w", so "40w" is read as
                            ' 40.
                            actualvaluestring = Trim(Misc.stripUnits(actualData(actualrow, 4).ToString)) 'stripping the w in case actuals have been copied ffrom EVE CA Data, which has w appended to work Values
                            If (IsNumeric(actualvaluestring)) Then
                                If Not isZero(CDbl(CDec(actualvaluestring))) Then
                                    hasWorkActuals = True
                                End If
                                actualWorkValue = CalculateUnitsByType(CDbl(CDec(actualvaluestring)), options, valueType.typeWork)
                            Else
                                If actualvaluestring <> "" Then
                                    RetVal.AddError(New EVEError("Actual Work is not a valid numeric or work value", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 4))
                                    If RetVal.HasErrors And Not options.continueOnError Then
                                        Return RetVal
                                    End If
                                End If
                            End If
                        End If
                        If Not actualData(actualrow, 5) Is Nothing Then
                            actualvaluestring = Trim(actualData(actualrow, 5).ToString)
                            If (IsNumeric(actualvaluestring)) Then
                                If Not isZero(CDbl(CDec(actualvaluestring))) Then
                                    hasQtyActuals = True
                                End If
                                actualQtyValue = CalculateUnitsByType(CDbl(CDec(actualvaluestring)), options, valueType.typeQty)
                            Else
                                If actualvaluestring <> "" Then
                                    RetVal.AddError(New EVEError("Actual Quantity is not a valid numeric value", EVEError.ErrorLevel.FatalError, SourceFile.ActualDataSheet, actualrow, 5))
                                    If RetVal.HasErrors And Not options.continueOnError Then
                                        Return RetVal
                                    End If
                                End If
                            End If
                        End If
                        ' Each actual is recorded twice, once in its project's collection and once
                        ' in the overall totals; both calls receive this container.
                        RetVal.AddErrorList(actualObj.addActual(CAValue, actualcaptype, actualproject, actualCostValue, actualWorkValue, actualQtyValue, ActualPeriod, actualrow, SourceFile.ActualDataSheet, Me, options))
                        If RetVal.HasErrors And Not options.continueOnError Then Return RetVal
                        RetVal.AddErrorList(actualTotals.addActual(CAValue, actualcaptype, actualproject, actualCostValue, actualWorkValue, actualQtyValue, ActualPeriod, actualrow, SourceFile.ActualDataSheet, Me, options))
                        If RetVal.HasErrors And Not options.continueOnError Then Return RetVal
                    End If
                    ' Rows with an empty column 6 also feed the calculation's grouping for their
                    ' project and reporting fields. This runs even when the period is past the
                    ' status period; the three amounts are then still 0.0, since they reset on
                    ' each pass and are parsed only inside the status-period branch.
                    If actualcaptype = "" Then
                        Dim mygrouping As ActualGrouping
                        mygrouping = calculateddata.getActualGrouping(actualproject, projstring, OBSValue, ResourceValue, StageValue, AreaValue, User1Value, User2Value)
                        mygrouping.addActual(ActualPeriod, actualCostValue, valueType.typeCost)
                        mygrouping.addActual(ActualPeriod, actualQtyValue, valueType.typeQty)
                        mygrouping.addActual(ActualPeriod, actualWorkValue, valueType.typeWork)
                    End If
                End If
                ' Cleared on every row so the next row's dictionary lookup cannot reuse this row's
                ' collection.
                actualObj = Nothing
                actualrow = actualrow + 1
            Loop
            ' Order matters: the task tree walk runs first and reports unmatched WBS actuals, then
            ' the CA-level rollup runs. Neither runs when no actual fell within the status period.
            If hasActuals Then
                RetVal.AddErrorList(rollupActualsByTask(calculateddata.head, projtotals, byProjectTotals, totalCAes, byprojectCAes, SourceFile.ActualDataSheet, options))
                If RetVal.HasErrors And Not options.continueOnError Then Return RetVal
                rollupActualsByCAAndProject(calculateddata.CAByProject, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            End If
        End With
        Return RetVal
    End Function

    ''' <summary>
    ''' For each CA in each project, finds that project's CA-only actual and rolls it into the CA
    ''' and the totals, then marks it as added to the project total. A missing project or CA leaves
    ''' myActual as Nothing through Resume Next, and that CA is skipped.
    ''' </summary>
    Private Sub rollupActualsByCAAndProject(ByRef CAByProject As SortedDictionary(Of String, SortedDictionary(Of String, CATask)), ByRef projtotals As ProjectTotals, ByVal byProjectTotals As SortedDictionary(Of String, CATask), ByVal totalCAes As SortedDictionary(Of String, CATask), ByVal byprojectCAes As SortedDictionary(Of String, SortedDictionary(Of String, CATask)))
        For Each myCAList As SortedDictionary(Of String, CATask) In CAByProject.Values
            For Each myCa As CATask In myCAList.Values
                Dim myActual As Actual

                myActual = Nothing
                On Error Resume Next
                ' The project key is used untrimmed here; the dictionary's comparer ignores case
                ' but not surrounding spaces.
                myActual = Me.actualsByProject.Item(myCa.Project).actualsByCAOnly.Item(myCa.ReportingField)
                On Error GoTo 0
                If myActual IsNot Nothing Then
                    myCa.rollupActuals(myActual, Me.LastActualsPeriod, projtotals, byProjectTotals, totalCAes, byprojectCAes)
                    myActual.AddedToProjectTotal = True
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Walks the whole task tree from the given head, then reports every per-project WBS actual
    ''' whose WBSSeen flag is still false. Those errors use row and column -1 because they are not
    ''' tied to a single cell.
    ''' </summary>
    Private Function rollupActualsByTask(ByRef myTask As task, ByRef projtotals As ProjectTotals, ByVal byProjectTotals As SortedDictionary(Of String, CATask), ByVal totalCAes As SortedDictionary(Of String, CATask), ByVal byprojectCAes As SortedDictionary(Of String, SortedDictionary(Of String, CATask)), ByVal actualsSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal options As CalculationOptions) As ErrorList
        Dim RetVal As New ErrorList
        RetVal.AddErrorList(internalRollupActualsByTask(myTask, projtotals, byProjectTotals, totalCAes, byprojectCAes, actualsSheet, options))
        If RetVal.HasErrors And Not options.continueOnError Then Return RetVal
        For Each myActualsByProject As ActualCollection In Me.actualsByProject.Values
            For Each myActualByWBS As Actual In myActualsByProject.actualsByWBS.Values
                If myActualByWBS.WBSSeen = False Then
                    RetVal.AddError(New EVEError("Actual with WBS " & myActualByWBS.WBS & " for project " & myActualByWBS.project & " does not match any task in the project data.", EVEError.ErrorLevel.FatalError, actualsSheet, -1, -1))
                    If RetVal.HasErrors And Not options.continueOnError Then Return RetVal
                End If
            Next
        Next
        Return RetVal
    End Function

    ''' <summary>
    ''' Depth-first walk: the child subtree is handled before the task itself, and the sibling chain
    ''' after it. A task with a matching project/WBS actual rolls it up; a task without one calls
    ''' rollupEmptyActuals so its totals still cover the same periods.
    ''' </summary>
    Private Function internalRollupActualsByTask(ByRef myTask As task, ByRef projtotals As ProjectTotals, ByVal byProjectTotals As SortedDictionary(Of String, CATask), ByVal totalCAes As SortedDictionary(Of String, CATask), ByVal byprojectCAes As SortedDictionary(Of String, SortedDictionary(Of String, CATask)), ByVal actualsSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal options As CalculationOptions) As ErrorList
        Dim RetVal As New ErrorList
        Dim myActual As Actual
        Dim mySibling As task
        If Not myTask.Child Is Nothing Then
            RetVal.AddErrorList(internalRollupActualsByTask(myTask.Child, projtotals, byProjectTotals, totalCAes, byprojectCAes, actualsSheet, options))
            If RetVal.HasErrors And Not options.continueOnError Then Return RetVal
        End If
        myActual = Nothing
        On Error Resume Next
        ' Either lookup can fail when the project or WBS has no actuals; Resume Next leaves
        ' myActual as Nothing in that case.
        myActual = actualsByProject.Item(LCase(Trim(myTask.Project))).actualsByWBS.Item(LCase(Trim(myTask.WBS)))
        On Error GoTo 0
        If Not myActual Is Nothing Then
            ' Example: project "Alpha" with WBS " 1.2 " gives the key "alpha~1.2". A second task
            ' with the same key is an error, because one WBS actual cannot be assigned to two
            ' tasks. The error points at the row where the actual was first seen.
            If SeenWBS.Contains(LCase(Trim(myTask.Project)) & "~" & LCase(Trim(myTask.WBS))) Then
                RetVal.AddError(New EVEError("You can not assign an Actual to WBS " & myTask.WBS & ", Project " & myTask.Project & ", because there is more than one task with that WBS", EVEError.ErrorLevel.FatalError, actualsSheet, myActual.CAfirstseen, -1))
                If RetVal.HasErrors And Not options.continueOnError Then Return RetVal
            End If
            SeenWBS.Add(LCase(Trim(myTask.Project)) & "~" & LCase(Trim(myTask.WBS)))
            myActual.TaskAdded = True
            ' A CA of "~*~" skips the check. Otherwise the task's reporting field must equal the
            ' actual's CA exactly, including case.
            If myActual.CA <> "~*~" And myTask.ReportingField <> myActual.CA Then
                RetVal.AddError(New EVEError("The CA specified for this WBS does not match the Project data", EVEError.ErrorLevel.FatalError, actualsSheet, myActual.CAfirstseen, 7))
                If RetVal.HasErrors And Not options.continueOnError Then Return RetVal
            End If
            myTask.rollupActuals(myActual, Me.LastActualsPeriod, projtotals, byProjectTotals, totalCAes, byprojectCAes)
        Else
            myTask.rollupEmptyActuals(Me.LastActualsPeriod, projtotals, byProjectTotals, totalCAes, byprojectCAes, Me)
        End If
        ' Only a task whose isSibling is false walks the sibling chain, which keeps any sibling
        ' from walking it again. The next sibling is read before recursing, and each sibling
        ' brings its own child subtree.
        If Not myTask.isSibling Then
            mySibling = myTask.GetSibling
            Do Until mySibling Is Nothing
                Dim mytmptask As task = mySibling
                mySibling = mytmptask.GetSibling
                RetVal.AddErrorList(internalRollupActualsByTask(mytmptask, projtotals, byProjectTotals, totalCAes, byprojectCAes, actualsSheet, options))
                If RetVal.HasErrors And Not options.continueOnError Then Return RetVal
            Loop
        End If
        Return RetVal
    End Function

    Public Sub New()
    End Sub
End Class
