Imports System.Collections.Specialized
''' <summary>
''' One task row and its node in the task tree. Child points to the first task one outline level
''' down. The other tasks at that level are chained from that first child through Siblings, and
''' every task in the chain except the first has isSibling set. The tree walks in this class recurse
''' into Child and let only a task whose isSibling is False walk the chain, so each task is visited
''' once.
''' </summary>
Friend Class task
    Inherits PeriodDataBase

    ''' <summary>
    ''' Filled through AddSummaryPeriodValue with this task's own values and every descendant's, so
    ''' at the rollup level it can stand in for the whole subtree.
    ''' </summary>
    Private ChildTotals As New ProjectTotals
    Public line As Integer
    ''' <summary>
    ''' EAC values as loaded, or after a summary split. transpose restores eacValue, eacwValue and
    ''' eacqValue from these, because the actuals rollup adds to and subtracts from the live values.
    ''' </summary>
    Protected eacOrig As Double
    Protected eacwOrig As Double
    Protected eacqOrig As Double

    Protected myHasCost As Boolean
    Protected myHasWork As Boolean
    Protected myHasQty As Boolean
    Protected myHasSP As Boolean
    Protected myhasEVCost As Boolean
    Protected myChildrenHaveCost As Boolean
    Protected myChildrenHaveWork As Boolean
    Protected myChildrenHaveQty As Boolean
    Protected myChildrenHaveSP As Boolean

    ''' <summary>
    ''' Set by CalculateData; a Nothing parent ends the upward walk in AddSummaryPeriodValue.
    ''' </summary>
    Protected parent As task   'The parent task
    Protected ESperiod As Integer   'Carries the index of the period in which the current Earliest start time occurs
    Protected EFperiod As Integer   'Carries the index of the period in which the current earliest finish occurs
    Protected LSperiod As Integer   'Carries the index of the period in which the current late start occurs
    Protected LFperiod As Integer   'Carries the index of the period in which the current late finish occurs
    Protected BSperiod As Integer   'Carries the index of the period in which the current earliest start time occurs
    Protected BFperiod As Integer   'Carries the index of the period in which the current earliest finish occurs
    ''' <summary>
    ''' Set once period values have been spread for this task, by CalculateData or an actuals
    ''' rollup. transpose and rollupEmptyActuals do nothing while it is False.
    ''' </summary>
    Protected Calculated As Boolean
    Public ToBeCalculated As Boolean 'This is set if the row has an EAC but no BAC and needs to be calculated
    ''' <summary>
    ''' Marks the tasks written out by FilteredDataDumpTree. Set when the task is calculated or
    ''' receives actuals, and cleared by performWBSRollup for rows below the rollup level.
    ''' </summary>
    Public UseTask As Boolean
    Protected rollupLevel As Integer    'This stores the rollup value
    Protected ChildrenHaveCost As Boolean
    Protected ChildrenHaveWork As Boolean
    Protected ChildrenHaveQuantity As Boolean
    Protected ChildrenHaveSP As Boolean
    Protected childrenHaveEVCost As Boolean
    ''' <summary>
    ''' An excluded task stays in the tree so outline levels still line up. It gets no has* flags,
    ''' is not added to the CA and project aggregates, and is not calculated.
    ''' </summary>
    Protected selfIsExcluded As Boolean
    Public GUID As String     'Sotres the Global Unique ID for the task
    Public DataRow As Integer  'Stores the Physical row of the task in the input file
    ''' <summary>
    ''' First task one level down; later tasks at that level are reached through its Siblings chain.
    ''' </summary>
    Public Child As task
    ''' <summary>
    ''' Next task at the same level under the same parent, or Nothing at the end of the chain.
    ''' </summary>
    Protected Siblings As task
    ''' <summary>
    ''' True for every task in a sibling chain except the first; such a task never walks Siblings
    ''' itself.
    ''' </summary>
    Public isSibling As Boolean

    Public Overrides ReadOnly Property hasCost() As Boolean
        Get
            Return myHasCost
        End Get
    End Property
    Public Overrides ReadOnly Property hasEVCost() As Boolean
        Get
            Return myhasEVCost
        End Get
    End Property
    Public Overrides ReadOnly Property hasWork() As Boolean
        Get
            Return myHasWork
        End Get
    End Property
    Public Overrides ReadOnly Property hasQty() As Boolean
        Get
            Return myHasQty
        End Get

    End Property
    Public Overrides ReadOnly Property hasSP() As Boolean
        Get
            Return myHasSP
        End Get
    End Property

    ''' <summary>
    ''' Writes the task in the same column layout that ReadSpreadsheetLine reads, so an exported
    ''' sheet can be loaded again. Percent complete is written as the stored fraction from 0 to 1,
    ''' which is the form the reader accepts.
    ''' </summary>
    Public Sub dumpTask(ByVal row As Integer, ByVal destsheet As Microsoft.Office.Interop.Excel.Worksheet)
        destsheet.Cells(row, 1).Value = Project
        destsheet.Cells(row, 2).Value = UID
        destsheet.Cells(row, 3).Value = Level
        destsheet.Cells(row, 4).Value = IIf(Summary, "Yes", "No")
        destsheet.Cells(row, 5).Value = task_Renamed
        destsheet.Cells(row, 6).Value = StartDate()
        formatdaterange(destsheet.Cells(row, 6))
        destsheet.Cells(row, 7).Value = EndDate()
        formatdaterange(destsheet.Cells(row, 7))
        destsheet.Cells(row, 8).Value = baselineStartDate()
        formatdaterange(destsheet.Cells(row, 8))
        destsheet.Cells(row, 9).Value = baselineEndDate()
        formatdaterange(destsheet.Cells(row, 9))
        destsheet.Cells(row, 10).Value = baseline2StartDate()
        formatdaterange(destsheet.Cells(row, 10))
        destsheet.Cells(row, 11).Value = baseline2EndDate()
        formatdaterange(destsheet.Cells(row, 11))
        destsheet.Cells(row, 12).Value = lateStartDate()
        formatdaterange(destsheet.Cells(row, 12))
        destsheet.Cells(row, 13).Value = lateEndDate()
        formatdaterange(destsheet.Cells(row, 13))
        destsheet.Cells(row, 14).Value = RealPercentCompleteC
        formatPercentRange(destsheet.Cells(row, 14))
        destsheet.Cells(row, 15).Value = bacValue
        formatcostrange(destsheet.Cells(row, 15))
        destsheet.Cells(row, 16).Value = BAC2Value
        formatcostrange(destsheet.Cells(row, 16))
        destsheet.Cells(row, 17).Value = eacValue
        formatcostrange(destsheet.Cells(row, 17))
        destsheet.Cells(row, 18).Value = spValue
        formatcostrange(destsheet.Cells(row, 18))
        ' Variation amounts are written only when non-zero; a blank cell reads back as 0.
        If Not isZero(CostVariation) Then
            destsheet.Cells(row, 19).Value = CostVariation
            formatcostrange(destsheet.Cells(row, 19))
        End If
        If Not isZero(SPVariation) Then
            destsheet.Cells(row, 20).Value = SPVariation
            formatcostrange(destsheet.Cells(row, 20))
        End If
        destsheet.Cells(row, 21).Value = RealPercentCompleteW
        formatPercentRange(destsheet.Cells(row, 21))
        destsheet.Cells(row, 22).Value = bacwValue
        FormatWorkRange(destsheet.Cells(row, 22))
        destsheet.Cells(row, 23).Value = BACW2value
        FormatWorkRange(destsheet.Cells(row, 23))
        destsheet.Cells(row, 24).Value = eacwValue
        FormatWorkRange(destsheet.Cells(row, 24))
        If Not isZero(WorkVariation) Then
            destsheet.Cells(row, 25).Value = WorkVariation
            FormatWorkRange(destsheet.Cells(row, 25))
        End If
        destsheet.Cells(row, 26).Value = RealPercentCompleteQ
        formatPercentRange(destsheet.Cells(row, 26))
        destsheet.Cells(row, 27).Value = bacqValue
        FormatQtyRange(destsheet.Cells(row, 27))
        destsheet.Cells(row, 28).Value = BACQ2value
        FormatQtyRange(destsheet.Cells(row, 28))
        destsheet.Cells(row, 29).Value = eacqValue
        FormatQtyRange(destsheet.Cells(row, 29))
        If Not isZero(QtyVariation) Then
            destsheet.Cells(row, 30).Value = QtyVariation
            FormatQtyRange(destsheet.Cells(row, 30))
        End If

        ' Column 32 is left blank for VariationType.None, which reads back as None.
        Select Case Variation
            Case VariationType.Approved
                destsheet.Cells(row, 32).Value = "Approved"
            Case VariationType.notApproved
                destsheet.Cells(row, 32).Value = "Not Approved"
        End Select

        destsheet.Cells(row, 31).Value = QtyUnit
        ' Paired with stripApostrophy when the WBS is read back.
        destsheet.Cells(row, 33).Value = addApostrophe(WBS)
        destsheet.Cells(row, 34).Value = CA
        destsheet.Cells(row, 35).Value = OBS
        destsheet.Cells(row, 36).Value = Resource
        destsheet.Cells(row, 37).Value = Stage
        destsheet.Cells(row, 38).Value = Area
        destsheet.Cells(row, 39).Value = userdefined1
        destsheet.Cells(row, 40).Value = userdefined2
        destsheet.Cells(row, 41).Value = Milestone
        destsheet.Cells(row, 42).Value = profile_Renamed
        destsheet.Cells(row, 43).Value = GUID
    End Sub

    ''' <summary>
    ''' Reads the row at currentrow into this task, then keeps reading. A deeper outline level
    ''' becomes this task's child subtree, the same level becomes a sibling, and a shallower level
    ''' ends the call. currentrow is advanced past every row consumed, so on return it points at the
    ''' first row that does not belong to this task, its descendants or, for a first child, its
    ''' siblings. The Cum* outputs return the totals carried on those rows. The Have* outputs report
    ''' whether any of those tasks carries each kind of value.
    ''' </summary>
    Public Function LoadData(ByVal calc As Calculation, ByVal inputdata(,) As Object, ByRef currentrow As Integer, ByRef HaveCost As Boolean, ByRef HaveEVCost As Boolean, ByRef HaveWork As Boolean, ByRef HaveQuantity As Boolean, ByRef HaveSP As Boolean, ByRef ProjectStart As Date, ByRef ProjectEnd As Date, ByVal FirstChild As Boolean, ByRef FilteredCACollection As SortedDictionary(Of String, CATask), ByRef UnfilteredCACollection As StringCollection, ByRef CAByProject As SortedDictionary(Of String, SortedDictionary(Of String, CATask)), ByRef ByProjectTotals As SortedDictionary(Of String, CATask), ByRef CumBAC As Double, ByRef CumBAC2 As Double, ByRef CumEAC As Double, ByRef CumSP As Double, ByRef CumBACW As Double, ByRef CumBACW2 As Double, ByRef CumEACW As Double, ByRef CumBACQ As Double, ByRef CumBACQ2 As Double, ByRef CumEACQ As Double, ByVal options As CalculationOptions, ByRef myOBSes As SortedDictionary(Of String, String), ByVal metadata As MetaDataList, ByVal DupeTaskList As Dictionary(Of String, PeriodDataBase), ByVal infocollection As OBSCollection, ByRef QtyUnitType As String, ByRef NewGuids() As String, ByVal progressBar As System.Windows.Forms.ProgressBar, ByVal progressTotalRows As Integer, ByVal progressIncludesCalc As Boolean) As ErrorList

        Dim ChildBAC, ChildBAC2, ChildEAC, ChildSP, ChildBACW, ChildBACW2, ChildEACW, ChildBACQ, ChildBACQ2, ChildEACQ As Double
        Dim SiblingHaveEVCost As Boolean
        Dim temp As String
        Dim temp2 As CATask
        Dim mytemp As CATask
        Dim myprogramtemp As CATask
        Dim info As SortedDictionary(Of String, CATask)
        LoadData = New ErrorList

        'Transfer the Physical row number to the task objecty
        setCalc(calc)
        DataRow = currentrow

        'If the self is excluded then initialise the values in BAC, EAC, SP etc. If there is a child 
        'then these will be calculated by adding the values of the children, otherwise they stay at
        'zero
        CumBAC = 0
        CumBAC2 = 0
        CumEAC = 0
        CumSP = 0
        CumBACW = 0
        CumBACW2 = 0
        CumEACW = 0
        CumBACQ = 0
        CumBACQ2 = 0
        CumEACQ = 0

        'this checks for the first line of data in M$P. In M$P the first line is blank
        'In primavera this line is the root line and will contain data
        'If this line is being considered, but the project filter is excluding it then
        'the type of project is unknown and we cannot predict what type of data is being
        'recieved.
        If DataRow = 2 AndAlso getCalc.datafile(DataRow) = False Then
            selfIsExcluded = True
            Return LoadData
        End If

        'This function reads data from the spreadsheet into the user defined variables
        LoadData.AddErrorList(ReadSpreadsheetLine(inputdata, currentrow, options, DupeTaskList, NewGuids, calc))
        ' Every fatal check in this file follows the same rule. It returns at once unless
        ' options.continueOnError is set; in that case a usable default has already been put in
        ' place and loading goes on.
        If LoadData.HasErrors And Not options.continueOnError Then Return LoadData

        'Process the metadata from the line
        metadata.addMetadata(Project, CA, OBS, Resource, Stage, Area, userdefined1, userdefined2, Milestone, WBS, EndDate, lateEndDate)

        'This section of code picks the value of the reporting key variable from the
        'relevent CA, OBS etc field.
        'Also it makes sure that if the reporting CA field is Resource
        'that its record is also updated
        'It also populates the CA, OBS etc value with this fields information to make
        'Further processing easier. Note "Resource" will not change as it is 
        'automatically updated
        Select Case options.ReportingField
            Case CAfieldType.CA
                ReportingField = CA
            Case CAfieldType.OBS
                ReportingField = OBS
            Case CAfieldType.Resource
                ReportingField = Resource
            Case CAfieldType.CAResource
                ReportingField = CAResource
            Case CAfieldType.Stage
                ReportingField = Stage
            Case CAfieldType.Area
                ReportingField = Area
            Case CAfieldType.User1
                ReportingField = userdefined1
            Case CAfieldType.User2
                ReportingField = userdefined2
            Case CAfieldType.Milestone
                ReportingField = Milestone
        End Select

        ' StringCollection.Contains compares exactly, so values differing only in case or spacing
        ' are listed separately here, unlike the upper-cased, trimmed dictionary keys used below.
        ' This collection and the CA details take the value before any rollup.
        If Not UnfilteredCACollection.Contains(ReportingField) Then
            UnfilteredCACollection.Add(ReportingField)
        End If
        additionalinfo = infocollection.getCADetails(ReportingField)

        'Now we implement the rollup on the value. This must be done AFTER the the additioanl information
        'has been extracted and also after the unfiltered CA collection has been populated
        ReportingField = options.rollup.Rollup(ReportingField)

        'Again the value of the CA, resouce etc is replaced to reflect any rollup that has occured
        'This is so that when it comes to tranposing the individual rows the points to 
        'the rolled value
        Select Case options.ReportingField
            Case CAfieldType.CA
                CA = ReportingField
            Case CAfieldType.OBS
                OBS = ReportingField
            Case CAfieldType.Resource
                Resource = ReportingField
            Case CAfieldType.CAResource
                CAResource = ReportingField
            Case CAfieldType.Stage
                Stage = ReportingField
            Case CAfieldType.Area
                Area = ReportingField
            Case CAfieldType.User1
                userdefined1 = ReportingField
            Case CAfieldType.User2
                userdefined2 = ReportingField
            Case CAfieldType.Milestone
                Milestone = ReportingField
        End Select

        'We will use this to initialise all values to zero which will allow neat
        'filtering throughout the system to work with less checking code
        selfIsExcluded = Not options.Filter.FilterIncludes(Project, WBS, CA, OBS, Resource, Stage, Area, userdefined1, userdefined2, EndDate, lateEndDate, options.ReportingField, options)
        ' The filter sees the rolled-up reporting value, because the field was overwritten just
        ' above. An excluded task reports no kind of value at all, whatever its columns hold.
        If selfIsExcluded Or spValue = 0 Then
            myHasSP = False
        Else
            myHasSP = True
        End If

        'Modified on the 19th May to ignore tasks where the value is excluded from the filter
        If Not selfIsExcluded And (bacValue <> 0 Or BAC2Value <> 0 Or eacValue <> 0) Then
            myhasEVCost = True
        Else
            myhasEVCost = False
        End If

        myHasCost = myhasEVCost Or myHasSP

        'Modified on the 19th May to ignore tasks where the value is excluded from the filter
        If selfIsExcluded Or (bacqValue = 0 And BACQ2value = 0 And eacqValue = 0) Then
            myHasQty = False
        Else
            myHasQty = True
        End If

        'Modified on the 19th May to ignore tasks where the value is excluded from the filter
        If selfIsExcluded Or (bacwValue = 0 And BACW2value = 0 And eacwValue = 0) Then
            myHasWork = False
        Else
            myHasWork = True
        End If

        ' Every task keeps its own copy of the rollup level. A value of -1 or less disables the
        ' rollup tests below and in performWBSRollup.
        rollupLevel = options.WBSRollupLevel
        HaveCost = hasCost
        HaveWork = hasWork
        HaveQuantity = hasQty
        HaveSP = hasSP

        ' The Have* outputs start as this task's own flags; children and siblings OR theirs in
        ' later.
        HaveEVCost = hasEVCost

        'At this point we know that the data has been read in correctly. The task object will now
        'Attempt to open up the next row in the data file and read in the data object for the
        'next task.
        'We make a distinction here because we
        'check if the line has valid data or not. If it does
        'then there are two clear options. If the new row is number of outline levels
        'above the current row then the object will attempt to fill  in a task object
        'for its child. Otherwise it will attempt to fill in a task object as a siblings
        'of the current object. The recursion will take care of the rest. Note that the
        'parent should only fill in a task as a child if it itself is not a summary task.
        'If summary tasks are allowed to have the children then the sum total of the values
        'will not work properly. 

        If Not selfIsExcluded Then

            'Modified 29th July 2010 to stop tasks being added to the sorted dictionaries if 
            'the task is excluded. It doesn't make sense to iclude it in, for example the list
            'of Cost Accounts if it is excluded form the output.

            'We only perform datachecks on cost status if we are looking at actuals. If we aren't
            'looking at actual data then this is irrelevent.

            If Not options.EstimateData Then
                'Check if there is a possible input error
                If hasCost Then
                    ' Status-date consistency checks, made only when the run uses actual dates
                    ' rather than EstimateData. Percent complete is a fraction, so 0.999999 and
                    ' 0.000001 stand for 100% and 0% with room for rounding. At most one warning
                    ' from each pair is raised per kind, and the column number points the message
                    ' at the percent cell.
                    If StartDate() > calc.statusdate() And RealPercentCompleteC > 0 Then
                        LoadData.AddError(New EVEError("A task not yet started had a cost %c greater than zero", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 14))
                    ElseIf EndDate() > calc.statusdate() And RealPercentCompleteC > 0.999999 Then
                        LoadData.AddError(New EVEError("A task that has not been completed has a cost %c of 100%", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 14))
                    End If
                    If EndDate() < calc.statusdate() And RealPercentCompleteC <= 0.999999 Then
                        LoadData.AddError(New EVEError("A completed task had a cost %c of less than 100%", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 14))
                    ElseIf StartDate() < calc.statusdate() And RealPercentCompleteC < 0.000001 Then
                        LoadData.AddError(New EVEError("A task that has started has a cost %c of zero", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 14))
                    End If
                End If

                If hasWork Then
                    If StartDate() > calc.statusdate() And RealPercentCompleteW > 0 Then
                        LoadData.AddError(New EVEError("A task not yet started had a work %c greater than zero", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 21))
                    ElseIf EndDate() > calc.statusdate() And RealPercentCompleteW > 0.999999 Then
                        LoadData.AddError(New EVEError("A task that has not been completed has a work %c of 100%", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 21))
                    End If
                    If EndDate() < calc.statusdate() And RealPercentCompleteW <= 0.999999 Then
                        LoadData.AddError(New EVEError("A completed task had a work %c of less than 100%", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 21))
                    ElseIf StartDate() < calc.statusdate() And RealPercentCompleteW < 0.000001 Then
                        LoadData.AddError(New EVEError("A task that has started has a work %c of zero", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 21))
                    End If
                End If

                If hasQty Then
                    If StartDate() > calc.statusdate() And RealPercentCompleteQ > 0 Then
                        LoadData.AddError(New EVEError("A task not yet started had a quantity %c greater than zero", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 26))
                    ElseIf EndDate() > calc.statusdate() And RealPercentCompleteQ > 0.999999 Then
                        LoadData.AddError(New EVEError("A task that has not been completed has a quantity %c of 100%", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 26))
                    End If
                    If EndDate() < calc.statusdate() And RealPercentCompleteQ <= 0.999999 Then
                        LoadData.AddError(New EVEError("A completed task had a quantity %c of less than 100%", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 26))
                    ElseIf StartDate() < calc.statusdate() And RealPercentCompleteQ < 0.000001 Then
                        LoadData.AddError(New EVEError("A task that has started has a quantity %c of zero", EVEError.ErrorLevel.Warning, calc.datafile.datasheet, currentrow, 26))
                    End If
                End If
            End If

            'dont adjust an upper level project start/end date.
            If Not Summary Or Not options.Filter.CanPreserveHeirachy Then
                ' While the hierarchy is kept, summary rows do not widen the project span from
                ' their own dates; leaf rows do. A summary that keeps a remainder widens it later,
                ' in the reconciliation step.
                adjustdates(ProjectStart, ProjectEnd)
            End If

            'This collects up all data for the CA Spend per month report.
            If FilteredCACollection.ContainsKey(UCase(Trim(ReportingField))) Then
                'A dictionary entry exists for the CA in the CACollection Dictionary.
                mytemp = FilteredCACollection(UCase(Trim(ReportingField)))
            Else
                'Create a new element in the list
                mytemp = New CATask(calc)
                ' "All Projects" labels the cross-project aggregate, which is why
                ' ReadSpreadsheetLine rejects it as a project name.
                mytemp.Project = "All Projects"
                mytemp.ReportingField = ReportingField
                mytemp.WBS = "N/A"
                FilteredCACollection.Add(UCase(Trim(ReportingField)), mytemp)
            End If

            ' Aggregates are keyed by upper-cased, trimmed text, so "ca1 " and "CA1" land
            ' together. The display value keeps the spelling of the first task seen.
            If CAByProject.ContainsKey(UCase(Trim(Project))) Then
                info = CAByProject(UCase(Trim(Project)))
            Else
                info = New SortedDictionary(Of String, CATask)(StringComparer.CurrentCultureIgnoreCase)
                CAByProject.Add(UCase(Trim(Project)), info)
            End If
            If info.ContainsKey(UCase(Trim(ReportingField))) Then
                temp2 = info.Item(UCase(Trim(ReportingField)))
            Else
                temp2 = New CATask(calc)
                temp2.Project = Project
                temp2.ReportingField = ReportingField
                temp2.WBS = "N/A"
                info.Add(UCase(Trim(ReportingField)), temp2)
            End If

            ' QtyUnitType ends as the single unit named by every included row that names one, or
            ' "~*~" once two different units appear. After that no later unit changes it back.
            ' Rows with an empty unit are ignored.
            If QtyUnit <> "" Then
                If QtyUnitType = "" Then
                    QtyUnitType = QtyUnit
                ElseIf QtyUnitType <> QtyUnit Then
                    QtyUnitType = "~*~"
                End If
            End If

            'This collects up all data for the Global Project Total reports.
            'This will add up by project, so if the register is run against more
            'than one project then the spend by project will be collected up
            'This enables reactplot to ruin the same spreadsheet against multiple 
            'projects and not get the Spend by project graphed multiple times.
            If ByProjectTotals.ContainsKey(UCase(Trim(Project))) Then
                'A dictionary entry exists for the CA in the CACollection Dictionary.
                myprogramtemp = ByProjectTotals(UCase(Trim(Project)))
            Else
                'Create a new element in the list
                myprogramtemp = New CATask(calc)
                myprogramtemp.Project = Project
                ' An empty ReportingField marks a project total rather than a per-CA entry.
                myprogramtemp.ReportingField = ""
                myprogramtemp.WBS = "N/A"
                ByProjectTotals.Add(UCase(Trim(Project)), myprogramtemp)
            End If

            ' Each aggregate keeps its own date range per value kind, so the same eight dates are
            ' pushed into all three aggregates for cost, work and quantity alike.
            mytemp.updateStartDate(StartDate, valueType.typeCost)
            mytemp.updateEndDate(EndDate, valueType.typeCost)
            mytemp.updateLateStartDate(lateStartDate, valueType.typeCost)
            mytemp.updateLateEndDate(lateEndDate, valueType.typeCost)
            mytemp.updateBaselineStartDate(baselineStartDate, valueType.typeCost)
            mytemp.updateBaselineEndDate(baselineEndDate, valueType.typeCost)
            mytemp.updateBaseline2StartDate(baseline2StartDate, valueType.typeCost)
            mytemp.updateBaseline2EndDate(baseline2EndDate, valueType.typeCost)
            temp2.updateStartDate(StartDate, valueType.typeCost)
            temp2.updateEndDate(EndDate, valueType.typeCost)
            temp2.updateLateStartDate(lateStartDate, valueType.typeCost)
            temp2.updateLateEndDate(lateEndDate, valueType.typeCost)
            temp2.updateBaselineStartDate(baselineStartDate, valueType.typeCost)
            temp2.updateBaselineEndDate(baselineEndDate, valueType.typeCost)
            temp2.updateBaseline2StartDate(baseline2StartDate, valueType.typeCost)
            temp2.updateBaseline2EndDate(baseline2EndDate, valueType.typeCost)
            myprogramtemp.updateStartDate(StartDate, valueType.typeCost)
            myprogramtemp.updateEndDate(EndDate, valueType.typeCost)
            myprogramtemp.updateLateStartDate(lateStartDate, valueType.typeCost)
            myprogramtemp.updateLateEndDate(lateEndDate, valueType.typeCost)
            myprogramtemp.updateBaselineStartDate(baselineStartDate, valueType.typeCost)
            myprogramtemp.updateBaselineEndDate(baselineEndDate, valueType.typeCost)
            myprogramtemp.updateBaseline2StartDate(baseline2StartDate, valueType.typeCost)
            myprogramtemp.updateBaseline2EndDate(baseline2EndDate, valueType.typeCost)

            mytemp.updateStartDate(StartDate, valueType.typeWork)
            mytemp.updateEndDate(EndDate, valueType.typeWork)
            mytemp.updateLateStartDate(lateStartDate, valueType.typeWork)
            mytemp.updateLateEndDate(lateEndDate, valueType.typeWork)
            mytemp.updateBaselineStartDate(baselineStartDate, valueType.typeWork)
            mytemp.updateBaselineEndDate(baselineEndDate, valueType.typeWork)
            mytemp.updateBaseline2StartDate(baseline2StartDate, valueType.typeWork)
            mytemp.updateBaseline2EndDate(baseline2EndDate, valueType.typeWork)
            temp2.updateStartDate(StartDate, valueType.typeWork)
            temp2.updateEndDate(EndDate, valueType.typeWork)
            temp2.updateLateStartDate(lateStartDate, valueType.typeWork)
            temp2.updateLateEndDate(lateEndDate, valueType.typeWork)
            temp2.updateBaselineStartDate(baselineStartDate, valueType.typeWork)
            temp2.updateBaselineEndDate(baselineEndDate, valueType.typeWork)
            temp2.updateBaseline2StartDate(baseline2StartDate, valueType.typeWork)
            temp2.updateBaseline2EndDate(baseline2EndDate, valueType.typeWork)
            myprogramtemp.updateStartDate(StartDate, valueType.typeWork)
            myprogramtemp.updateEndDate(EndDate, valueType.typeWork)
            myprogramtemp.updateLateStartDate(lateStartDate, valueType.typeWork)
            myprogramtemp.updateLateEndDate(lateEndDate, valueType.typeWork)
            myprogramtemp.updateBaselineStartDate(baselineStartDate, valueType.typeWork)
            myprogramtemp.updateBaselineEndDate(baselineEndDate, valueType.typeWork)
            myprogramtemp.updateBaseline2StartDate(baseline2StartDate, valueType.typeWork)
            myprogramtemp.updateBaseline2EndDate(baseline2EndDate, valueType.typeWork)

            mytemp.updateStartDate(StartDate, valueType.typeQty)
            mytemp.updateEndDate(EndDate, valueType.typeQty)
            mytemp.updateLateStartDate(lateStartDate, valueType.typeQty)
            mytemp.updateLateEndDate(lateEndDate, valueType.typeQty)
            mytemp.updateBaselineStartDate(baselineStartDate, valueType.typeQty)
            mytemp.updateBaselineEndDate(baselineEndDate, valueType.typeQty)
            mytemp.updateBaseline2StartDate(baseline2StartDate, valueType.typeQty)
            mytemp.updateBaseline2EndDate(baseline2EndDate, valueType.typeQty)
            temp2.updateStartDate(StartDate, valueType.typeQty)
            temp2.updateEndDate(EndDate, valueType.typeQty)
            temp2.updateLateStartDate(lateStartDate, valueType.typeQty)
            temp2.updateLateEndDate(lateEndDate, valueType.typeQty)
            temp2.updateBaselineStartDate(baselineStartDate, valueType.typeQty)
            temp2.updateBaselineEndDate(baselineEndDate, valueType.typeQty)
            temp2.updateBaseline2StartDate(baseline2StartDate, valueType.typeQty)
            temp2.updateBaseline2EndDate(baseline2EndDate, valueType.typeQty)
            myprogramtemp.updateStartDate(StartDate, valueType.typeQty)
            myprogramtemp.updateEndDate(EndDate, valueType.typeQty)
            myprogramtemp.updateLateStartDate(lateStartDate, valueType.typeQty)
            myprogramtemp.updateLateEndDate(lateEndDate, valueType.typeQty)
            myprogramtemp.updateBaselineStartDate(baselineStartDate, valueType.typeQty)
            myprogramtemp.updateBaselineEndDate(baselineEndDate, valueType.typeQty)
            myprogramtemp.updateBaseline2StartDate(baseline2StartDate, valueType.typeQty)
            myprogramtemp.updateBaseline2EndDate(baseline2EndDate, valueType.typeQty)

        End If

        ' OBS values are recorded for every loaded row, excluded ones included.
        If myOBSes.ContainsKey(UCase(Trim(OBS))) Then
            'An entry already exists so don't add
        Else
            'No entry exists for the Current OBS so we probably haven't 
            'seen it yet.
            myOBSes.Add(UCase(Trim(OBS)), Trim(OBS))
        End If

        'Update the running totals
        CumBAC = bacValue
        CumBAC2 = BAC2Value
        CumEAC = eacValue
        CumSP = spValue
        CumBACW = bacwValue
        CumBACW2 = BACW2value
        CumEACW = eacwValue
        CumBACQ = bacqValue
        CumBACQ2 = BACQ2value
        CumEACQ = eacqValue

        ' Moves past this row before looking ahead; the look-ahead reads the next row's outline
        ' level from column 3.
        currentrow = currentrow + 1

        If progressBar IsNot Nothing Then
            ' The load phase fills the bar to 100% on its own, or to 62.5% (100/1.6) when
            ' calculation shares the bar. E.g. 80 of 100 rows gives 80, or 50 with calculation.
            Dim percentage = CInt((currentrow / progressTotalRows) * 100)
            If progressIncludesCalc Then percentage = CInt(percentage / 1.6)
            progressBar.Value = percentage
        End If

        'We need to check if we have read in the last line. The following code checks for the condition
        'where the end of file marker in XL is on a row later than the last line of Real Data. i.e
        'there are a few extra blank rows.
        If currentrow > UBound(inputdata, 1) Then
            ' The data has ended when the next row is past the array bound, or when its project,
            ' UID and outline level cells are all blank, so trailing empty rows are ignored. A row
            ' with a blank level but a project or UID is not an end; it reaches the numeric-level
            ' check instead.
            temp = ""
        ElseIf inputdata(currentrow, 3) Is Nothing Then
            temp = ""
        Else
            temp = Trim(inputdata(currentrow, 3).ToString)
        End If

        If currentrow <= UBound(inputdata, 1) Then
            If temp = "" And (inputdata(currentrow, 1) Is Nothing OrElse Trim(inputdata(currentrow, 1).ToString) = "") And (inputdata(currentrow, 2) Is Nothing OrElse Trim(inputdata(currentrow, 2).ToString) = "") Then
                'ignore this line as we have finished all useful data must be last line and we 
                'should exit the loop and go to the end of file condition.
            Else
                GoTo continuenormally
            End If
        End If

        'We get here if there are no more lines of data.
        If currentrow = 2 Then
            'This means there is no data in the file (Line 2 is root line 1)
            LoadData.AddError(New EVEError("There is no project data", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, -1, -1))
            If LoadData.HasErrors And Not options.continueOnError Then Return LoadData   'Return nothing
        End If
        ' Flattening waits until all outline comparisons are done, because Level is still needed
        ' to place the following rows. Every exit of LoadData repeats it, so a flattened task is
        ' always treated as a leaf later.
        If Not options.Filter.CanPreserveHeirachy() Then
            'In this case we can't support the children and summary flags
            'so set it so that we can continue correctly.
            Level = 1
            Summary = False
        End If
        Return LoadData

        'Check that the outline level is an accurate integer value else there may be some real problems
continuenormally:
        ' OutLevel is the next row's outline level, compared with this task's Level to decide
        ' where that row goes.
        Dim OutLevel As Integer

        If Not IsNumeric(temp) Then
            'return information on the error.. not entitled to go any further.
            LoadData.AddError(New EVEError("Level is not a numeric value", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, currentrow, 3))
            ' A non-numeric level that is allowed to continue is treated as deeper than any level.
            ' It therefore also raises the gap error and is loaded as a child of this task.
            If LoadData.HasErrors And Not options.continueOnError Then Return LoadData '
            'Now set the outline level information to something that passes further test
            OutLevel = Integer.MaxValue
        Else
            ' The implicit conversion rounds a fractional level to a whole number.
            OutLevel = temp
        End If

        'Return an error condition if the child is more than one level deeper than the parent and we have not filtered it out
        If OutLevel > Level + 1 Then
            ' A child may be at most one level deeper, e.g. a level 3 row straight after a level 1
            ' row is rejected.
            LoadData.AddError(New EVEError("There are gaps in the outline level. Possibly there are tasks missing", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, currentrow, 3))
            If LoadData.HasErrors And Not options.continueOnError Then Return LoadData   '
        ElseIf OutLevel > Level And Not Summary Then
            ' Below the WBS rollup level detail rows are collapsed, so a non-summary parent there
            ' is tolerated.
            If Not (options.WBSRollupLevel > -1 And Level > options.WBSRollupLevel) Then
                LoadData.AddError(New EVEError("""" & task_Renamed & """ (WBS " & WBS & ")has sub tasks without being a summary task", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, currentrow, -1))
                If LoadData.HasErrors And Not options.continueOnError Then Return LoadData   '
            End If
        End If

        ' From here this task owns every following row at a deeper level. The recursive call
        ' consumes them all and leaves currentrow on the first row at this level or above.
        If OutLevel > Level Then

            'We can attempt to load a new child object here.

            Child = New task
            ' FirstChild True lets the child build the sibling chain for its level. The Child*
            ' totals come back as the sum over all of those siblings.
            LoadData.AddErrorList(Child.LoadData(calc, inputdata, currentrow, ChildrenHaveCost, childrenHaveEVCost, ChildrenHaveWork, ChildrenHaveQuantity, ChildrenHaveSP, ProjectStart, ProjectEnd, True, FilteredCACollection, UnfilteredCACollection, CAByProject, ByProjectTotals, ChildBAC, ChildBAC2, ChildEAC, ChildSP, ChildBACW, ChildBACW2, ChildEACW, ChildBACQ, ChildBACQ2, ChildEACQ, options, myOBSes, metadata, DupeTaskList, infocollection, QtyUnitType, NewGuids, progressBar, progressTotalRows, progressIncludesCalc))
            If LoadData.HasErrors And Not options.continueOnError Then Return LoadData


            'Modified 29th July 2010 to stop tasks being added to the sorted dictionaries if 
            'the task is excluded. It doesn't make sense to iclude it in, for example the list
            'of Cost Accounts if it is excluded form the output.

            'In here we take the child task and compare its totals with the summary task for
            'all CAs, OBS and timephase data. If there are any differences then we record it
            'Also check for and rectify the differences between the cumulative total and the current total
            If Not selfIsExcluded Then
                ' Reconciliation of a summary row with its children. Differences are listed per
                ' value kind, and the summary can then keep only the difference as a remainder of
                ' its own. E.g. a summary BAC of 1000 with child BACs totalling 900 gives "BAC of
                ' 100"; accepting leaves bacValue at 100 and CumBAC at 900 + 100 = 1000.
                Dim Msg As String = ""
                Dim counter As Integer

                Dim BACadjusted As Boolean
                Dim BACQadjusted As Boolean
                Dim BACWadjusted As Boolean

                'We only need to do this check if it is necessary to, however i may change some values
                'therefore it is necessary to record the updated values, so we can transpose these 
                'These should NOT be transposed by rollups
                'This section is a bit of a problem as I generally add bacqvalue to eac and then this
                'is recorded as an orginal adjustment which gives audit comments. Therefore check if the
                'variance is only with the children and if so then ignore it.

                'Deal with BACQ Differences
                If isZero(ChildBACQ) And isZero(ChildEACQ) And isZero(ChildBACQ2) And (bacqValue > 0 Or BACQ2value > 0 Or eacqValue > 0) Then
                    ' A summary whose children carry no quantity at all keeps its own quantities
                    ' as its remainder without asking. The work and cost blocks below follow the
                    ' same rule.
                    BACQadjusted = True
                Else
                    If Not isZero(eacqValue - ChildEACQ) Then
                        counter += 1
                        Msg = JoinStrings(Msg, "EACQ of " & FormatQty(eacqValue - ChildEACQ), counter)
                    End If
                    ' The BACQ2 difference is listed only when unapproved variances are not
                    ' included.
                    If Not isZero(BACQ2value - ChildBACQ2) And Not options.IncludeUnaprovedVariances Then
                        counter += 1
                        Msg = JoinStrings(Msg, "BACQ2 of " & FormatQty(BACQ2value - ChildBACQ2), counter)
                    End If
                    If Not isZero(bacqValue - ChildBACQ) Then
                        counter += 1
                        Msg = JoinStrings(Msg, "BACQ of " & FormatQty(bacqValue - ChildBACQ), counter)
                    End If
                End If

                'Deal with BACW Differences

                If isZero(ChildBACW) And isZero(ChildBACW2) And isZero(ChildEACW) And (bacwValue > 0 Or BACW2value > 0 Or eacwValue > 0) Then
                    BACWadjusted = True
                Else
                    If Not isZero(eacwValue - ChildEACW) Then
                        counter += 1
                        Msg = JoinStrings(Msg, "EACW of " & FormatWork(CStr(eacwValue - ChildEACW)), counter)
                    End If

                    If Not isZero(BACW2value - ChildBACW2) Then
                        counter += 1
                        Msg = JoinStrings(Msg, "BACW2 of " & FormatWork(CStr(BACW2value - ChildBACW2)), counter)
                    End If

                    If Not isZero(bacwValue - ChildBACW) Then
                        counter += 1
                        Msg = JoinStrings(Msg, "BACW of " & FormatWork(CStr(bacwValue - ChildBACW)), counter)
                    End If
                End If

                'Deal with Cost Differences
                If isZero(ChildBAC) And isZero(ChildBAC2) And isZero(ChildEAC) And isZero(ChildSP) And (bacValue > 0 Or BAC2Value > 0 Or eacValue > 0 Or spValue > 0) Then
                    BACadjusted = True
                Else
                    If Not isZero(spValue - ChildSP) Then
                        counter += 1
                        Msg = JoinStrings(Msg, "SP of " & FormatCost(spValue - ChildSP), counter)
                    End If
                    If Not isZero(eacValue - ChildEAC) Then
                        counter += 1
                        Msg = JoinStrings(Msg, "EAC of " & FormatCost(eacValue - ChildEAC), counter)
                    End If
                    If Not isZero(BAC2Value - ChildBAC2) Then
                        counter += 1
                        Msg = JoinStrings(Msg, "BAC2 of " & FormatCost(BAC2Value - ChildBAC2), counter)
                    End If
                    If Not isZero(bacValue - ChildBAC) Then
                        counter += 1
                        Msg = JoinStrings(Msg, "BAC of " & FormatCost(bacValue - ChildBAC), counter)
                    End If
                End If

                Dim msgresponse As Integer

                ' msgresponse stays 0 (neither Yes nor No) whenever the dialog is skipped. A split
                ' then happens only through silenceRollups or an adjusted flag.
                If counter > 0 Or BACadjusted Or BACWadjusted Or BACQadjusted Then
                    If Not options.silenceRollups And options.Filter.CanPreserveHeirachy() And counter > 0 Then
                        ' The dialog is shown only at or below the rollup level, and only when
                        ' unapproved variances are not folded in. Otherwise the answer counts as
                        ' No.
                        If options.WBSRollupLevel <= Level And Not options.IncludeUnaprovedVariances Then
                            'The rollup limit doesn't interfer with this collection stage.
                            preForm()
                            msgresponse = MsgBox("There are differences of " & Msg & " in '" & task_Renamed & "' (row " & DataRow & ")." &
                                         vbCrLf & "Would you like to create a new task with these values?", MsgBoxStyle.YesNo)
                            postForm()
                        Else
                            'The rollup is interfering as it has gone past this point
                            msgresponse = vbNo
                        End If
                    End If

                    'If the two sets differ and you clicked yes then set the parent BAC value to
                    'the difference
                    If options.Filter.CanPreserveHeirachy Then
                        ' Nothing is split when the hierarchy cannot be kept, because summary
                        ' flags are dropped in that case.
                        If options.silenceRollups Or msgresponse = vbYes Or BACadjusted Or BACWadjusted Or BACQadjusted Then
                            ToBeCalculated = True
                            ' Each kind is either reduced to the difference from its children, or
                            ' cleared so the children alone carry it. It is reduced when silenced,
                            ' when the answer is Yes, or when the children have none of that kind.
                            ' When the children have none, the difference equals the summary's own
                            ' value.
                            If options.silenceRollups Or msgresponse = vbYes Or BACadjusted Then
                                bacValue = bacValue - ChildBAC
                                BAC2Value = BAC2Value - ChildBAC2
                                eacValue = eacValue - ChildEAC
                                ' eacOrig follows the remainder, so transpose restores the split
                                ' value rather than the loaded one.
                                eacOrig = eacValue
                                spValue = spValue - ChildSP
                            Else
                                bacValue = 0
                                BAC2Value = 0
                                eacValue = 0
                                eacOrig = 0
                                spValue = 0
                                'I've changed these from setting to zero to just checking
                                'This seems to stop the standard deviation adjustments from
                                'throwing the entire graph awry
                                myHasCost = False
                                myhasEVCost = False
                                myHasSP = False
                            End If
                            If options.silenceRollups Or msgresponse = vbYes Or BACWadjusted Then
                                bacwValue = bacwValue - ChildBACW
                                BACW2value = BACW2value - ChildBACW2
                                eacwValue = eacwValue - ChildEACW
                                eacwOrig = eacwValue
                            Else
                                bacwValue = 0
                                BACW2value = 0
                                eacwValue = 0
                                eacwOrig = 0
                                'I've changed these from setting to zero to just checking
                                'This seems to stop the standard deviation adjustments from
                                'throwing the entire graph awry
                                myHasWork = False
                            End If
                            If options.silenceRollups Or msgresponse = vbYes Or BACQadjusted Then
                                bacqValue = bacqValue - ChildBACQ
                                BACQ2value = BACQ2value - ChildBACQ2
                                eacqValue = eacqValue - ChildEACQ
                                eacqOrig = eacqValue
                            Else
                                bacqValue = 0
                                BACQ2value = 0
                                eacqValue = 0
                                eacqOrig = 0
                                'I've changed these from setting to zero to just checking
                                'This seems to stop the standard deviation adjustments from
                                'throwing the entire graph awry
                                myHasQty = False
                            End If
                            ' Reports subtree totals upward: the children's totals plus the
                            ' remainder this row now keeps.
                            CumBAC = ChildBAC + bacValue
                            CumBAC2 = ChildBAC2 + BAC2Value
                            CumEAC = ChildEAC + eacValue
                            CumSP = ChildSP + spValue
                            CumBACW = ChildBACW + bacwValue
                            CumBACW2 = ChildBACW2 + BACW2value
                            CumEACW = ChildEACW + eacwValue
                            CumBACQ = ChildBACQ + bacqValue
                            CumBACQ2 = ChildBACQ2 + BACQ2value
                            CumEACQ = ChildEACQ + eacqValue
                            ' A summary with a remainder is calculated like a leaf, so its dates
                            ' now widen the project span.
                            adjustdates(ProjectStart, ProjectEnd)
                        End If
                    End If
                End If
            End If

            'The child will advance the pointers of the current task to the row after the
            'last row held by its descendents so from here we must continue
            'to make this task a parent of any more tasks that are at this level
            'Add in the values for siblings to the child below

            'first account for items in a low level
            HaveCost = ChildrenHaveCost Or HaveCost
            ' The parent's Have* flags cover this task, its child subtree and, for a first child,
            ' its siblings.
            HaveEVCost = childrenHaveEVCost Or HaveEVCost
            HaveWork = ChildrenHaveWork Or HaveWork
            HaveQuantity = ChildrenHaveQuantity Or HaveQuantity
            HaveSP = ChildrenHaveSP Or HaveSP

            'This checks for the end of file and will exit the sub as appropriate
            'If there is no data then currentrow will be equal to or greater than the number of rows
            'in the array inputdata

            If currentrow > UBound(inputdata, 1) Then
                temp = ""
            ElseIf inputdata(currentrow, 3) Is Nothing Then
                temp = ""
            Else
                temp = Trim(inputdata(currentrow, 3).ToString)
            End If

            'If nothing is in the outline level, no description and no start date then it
            'must be the last row in the collection so we must finish processing

            If currentrow <= UBound(inputdata, 1) Then
                If temp = "" And (inputdata(currentrow, 1) Is Nothing OrElse Trim(inputdata(currentrow, 1).ToString) = "") And (inputdata(currentrow, 2) Is Nothing OrElse Trim(inputdata(currentrow, 2).ToString) = "") Then
                    'ignore this line as we have finished all useful data must be last line and we 
                    'should exit the loop and go to the end of file condition.
                Else
                    GoTo parentyesnextline
                End If
            End If

            If Not options.Filter.CanPreserveHeirachy() Then
                'In this case we can't support the children and summary flags
                'so set it so that we can continue correctly.
                Level = 1
                Summary = False
            End If

            Return LoadData

parentyesnextline:
            If Not IsNumeric(temp) Then
                LoadData.AddError(New EVEError("Level is not a numeric value", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, currentrow, 3))
                If LoadData.HasErrors And Not options.continueOnError Then Return LoadData
                ' As in the first read, a level allowed to continue counts as deeper than any level.
                OutLevel = Integer.MaxValue
            Else
                OutLevel = temp
            End If
        End If

        'Now we need to check if we have another task at the same level below this level
        'if we do create a new task object and let it load itself with data 
        'and then make it a sibling
        Dim mysibling As task
        Dim lasttask As task

        ' lasttask is the current tail of the sibling chain.
        lasttask = Me

        ' Only a first child walks its level. Later siblings are loaded with FirstChild False and
        ' return after their own subtree, handing control back to this loop. The loop ends at the
        ' first row with a shallower level, leaving that row for an ancestor.
        While FirstChild And OutLevel = Level
            mysibling = New task
            mysibling.SetIsSibling()
            ' New siblings are appended at the tail of the chain that starts at this task.
            lasttask.AddSibling(mysibling)
            Dim SiblingHaveCost As Boolean = False
            Dim SiblingHaveQty As Boolean = False
            Dim SiblingHaveSP As Boolean = False
            Dim SiblingHaveWork As Boolean = False
            ' The Child* variables are reused as this sibling's outputs and are folded into the
            ' Cum totals straight after.
            LoadData.AddErrorList(mysibling.LoadData(calc, inputdata, currentrow, SiblingHaveCost, SiblingHaveEVCost, SiblingHaveWork, SiblingHaveQty, SiblingHaveSP, ProjectStart, ProjectEnd, False, FilteredCACollection, UnfilteredCACollection, CAByProject, ByProjectTotals, ChildBAC, ChildBAC2, ChildEAC, ChildSP, ChildBACW, ChildBACW2, ChildEACW, ChildBACQ, ChildBACQ2, ChildEACQ, options, myOBSes, metadata, DupeTaskList, infocollection, QtyUnitType, NewGuids, progressBar, progressTotalRows, progressIncludesCalc))
            If LoadData.HasErrors And Not options.continueOnError Then Return LoadData
            HaveCost = SiblingHaveCost Or HaveCost
            HaveEVCost = SiblingHaveEVCost Or HaveEVCost
            HaveWork = SiblingHaveWork Or HaveWork
            HaveQuantity = SiblingHaveQty Or HaveQuantity
            HaveSP = SiblingHaveSP Or HaveSP

            ' The first child's Cum totals grow into the sum over its whole level.
            CumBAC = CumBAC + ChildBAC
            CumBAC2 = CumBAC2 + ChildBAC2
            CumEAC = CumEAC + ChildEAC
            CumSP = CumSP + ChildSP
            CumBACW = CumBACW + ChildBACW
            CumBACW2 = CumBACW2 + ChildBACW2
            CumEACW = CumEACW + ChildEACW
            CumBACQ = CumBACQ + ChildBACQ
            CumBACQ2 = CumBACQ2 + ChildBACQ2
            CumEACQ = CumEACQ + ChildEACQ

            lasttask = mysibling


            'This routine checks if there is any data left
            'If so it goes on to set a new outline
            If currentrow > UBound(inputdata, 1) Then
                temp = ""
            ElseIf inputdata(currentrow, 3) Is Nothing Then
                temp = ""
            Else
                temp = Trim(inputdata(currentrow, 3).ToString)
            End If

            If currentrow <= UBound(inputdata, 1) Then
                If temp = "" And (inputdata(currentrow, 1) Is Nothing OrElse Trim(inputdata(currentrow, 1).ToString) = "") And (inputdata(currentrow, 2) Is Nothing OrElse Trim(inputdata(currentrow, 2).ToString) = "") Then
                    'There could be a cruft file which is clean except for the last row.
                    'If this is the only thing found then exit the loop as we have processed all
                    'interesting data
                Else
                    GoTo parentyesnextline2
                End If
            End If

            If Not options.Filter.CanPreserveHeirachy() Then
                'In this case we can't support the children and summary flags
                'so set it so that we can continue correctly.
                Level = 1
                Summary = False
            End If
            Return LoadData

parentyesnextline2:
            If Not IsNumeric(temp) Then
                LoadData.AddError(New EVEError("Outline Level is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, currentrow, 3))
                If LoadData.HasErrors And Not options.continueOnError Then Return LoadData
                OutLevel = Integer.MaxValue
            Else
                OutLevel = temp
            End If
        End While

        If Not options.Filter.CanPreserveHeirachy() Then
            'In this case we can't support the children and summary flags
            'so set it so that we can continue correctly.
            Level = 1
            Summary = False
        End If

        Return LoadData
    End Function

    ''' <summary>
    ''' Widens ProjectStart and ProjectEnd to cover this task's early, baseline, baseline 2 and late
    ''' dates. An unset Date converts to OLE Automation date 0, which marks a bound not yet set; the
    ''' first task then supplies it.
    ''' </summary>
    Protected Sub adjustdates(ByRef ProjectStart As Date, ByRef ProjectEnd As Date)
        'This updates the project start and end date. Basically we need to find the earliest start of all
        'tasks and the latest end of all tasks for the project summary task.

        'First look at the project start
        If CLng(ProjectStart.ToOADate) = 0 Then
            'if the project start has not been initialised then initialise it 
            ProjectStart = StartDate()
        Else
            If StartDate() < ProjectStart Then
                ProjectStart = StartDate()
                'This uses the start and end date of all tasks
            End If
        End If

        ' Baseline and late starts are compared only after the early start has set or lowered the
        ' value, so an unset start is never kept as the minimum.
        If baselineStartDate() < ProjectStart Then ProjectStart = baselineStartDate()
        If baseline2StartDate() < ProjectStart Then ProjectStart = baseline2StartDate()
        If lateStartDate() < ProjectStart Then ProjectStart = lateStartDate()


        'Now look at the project end
        If CLng(ProjectEnd.ToOADate) = 0 Then
            ProjectEnd = EndDate()
        Else
            If ProjectEnd < EndDate() Then
                ProjectEnd = EndDate()
            End If
        End If

        If ProjectEnd < baselineEndDate() Then ProjectEnd = baselineEndDate()
        If ProjectEnd < baseline2EndDate() Then ProjectEnd = baseline2EndDate()
        If ProjectEnd < lateEndDate() Then ProjectEnd = lateEndDate()
    End Sub

    ''' <summary>
    ''' Replaces any existing link; LoadData calls it only on the current tail of the chain.
    ''' </summary>
    Public Sub AddSibling(ByRef newSibling As task)
        'Sets the objects sibling as newSibling
        Siblings = newSibling
    End Sub

    Public Function GetSibling() As task
        'This is used to get a pointer to the next sibling for transposing the data 
        Return Siblings
    End Function

    Public Sub SetIsSibling()
        'This sets the task as not being a major task and that it can be ignored for the 
        'dataTraspose. This is an inelegant way of solving the problem and makes the assumption
        'that all operations are being performed correctly.
        isSibling = True
    End Sub

    ''' <summary>
    ''' Reads one sheet row into the task fields. Columns: 1 project, 2 UID, 3 outline level, 4
    ''' summary Yes/No, 5 name, 6-7 start/end, 8-9 baseline, 10-11 baseline 2, 12-13 late start/end,
    ''' 14 cost %, 15 BAC, 16 BAC2, 17 EAC, 18 SP, 19 cost variation, 20 SP variation, 21 work %,
    ''' 22-24 BACW, BACW2, EACW, 25 work variation, 26 quantity %, 27-29 BACQ, BACQ2, EACQ, 30
    ''' quantity variation, 31 unit, 32 variation type, 33 WBS, 34 CA, 35 OBS, 36 resource, 37
    ''' stage, 38 area, 39-40 user fields, 41 milestone, 42 profile, 43 GUID. A Nothing cell is an
    ''' empty value.
    ''' </summary>
    Protected Function ReadSpreadsheetLine(ByVal InputData(,) As Object, ByVal currentrow As Integer, ByVal options As CalculationOptions, ByVal DupeTaskList As Dictionary(Of String, PeriodDataBase), ByRef newguids() As String, calc As Calculation) As ErrorList
        'This function attempts to read in the contents of the specified row
        'of the spreadsheet into the task object.
        'It also checks the validity of the data to assure itself that there is no 
        'chance of generating errors in subsequant processing stages.

        Dim temp As String
        Dim tempprofile As Profiles
        Dim TempStart As Date
        Dim TempBaseStart As Date
        Dim TempBaseEnd As Date
        Dim TempBase2Start As Date
        Dim TempBase2End As Date
        Dim ErrorList As New ErrorList

        line = currentrow

        If InputData(currentrow, 1) Is Nothing Then
            ErrorList.AddError(New EVEError("The project name is missing.", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 1))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            Project = "TempProjectName"
        Else
            Project = Trim(stripApostrophy(InputData(currentrow, 1).ToString))
        End If

        ' "~" is refused in project names.
        If InStr(Project, "~") > 0 Then
            ErrorList.AddError(New EVEError("The project name contains the character ~, which is not allowed.", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 1))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            Project = "TempProjectName"
        ElseIf UCase(Project) = UCase("All Projects") Then
            ErrorList.AddError(New EVEError("The project name can not be set to All Projects", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 1))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            Project = "TempProjectName"
        End If


        If InputData(currentrow, 2) Is Nothing Then
            UID = ""
        Else
            UID = InputData(currentrow, 2).ToString
        End If

        If InputData(currentrow, 3) Is Nothing Then
            temp = ""
        Else
            temp = InputData(currentrow, 3).ToString
        End If

        If Not IsNumeric(temp) Then
            ' On row 2 an empty level is reported as missing project data rather than as a bad
            ' number.
            If Trim(temp) = "" And currentrow = 2 Then
                'This means there is no data in the file (Line 2 is root line 1)
                ErrorList.AddError(New EVEError("There is no project data or Outline Level is empty", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 3))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            Else
                ErrorList.AddError(New EVEError("Level is not a numeric value", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 3))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList
            End If
            Level = 1
        Else
            Level = CInt(temp)
        End If

        If InputData(currentrow, 4) Is Nothing Then
            temp = ""
        Else
            temp = UCase(Trim(InputData(currentrow, 4).ToString))
        End If

        ' Only Yes and No are accepted, in any case.
        If temp = "YES" Then
            Summary = True
        ElseIf temp = "NO" Then
            Summary = False
        Else
            ErrorList.AddError(New EVEError("Summary must be either Yes or No", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 4))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            Summary = False
        End If

        If InputData(currentrow, 5) Is Nothing Then
            task_Renamed = ""
        Else
            task_Renamed = Trim(InputData(currentrow, 5).ToString)
        End If

        If task_Renamed = "" Then
            ErrorList.AddError(New EVEError("Task description must not be empty", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 5))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            task_Renamed = "TempTaskName"
        End If

        ' Percent complete is a fraction from 0 to 1. Values up to 1.0001 are kept as they are;
        ' after the error, larger values are clamped to 1 and negatives to 0.
        If InputData(currentrow, 14) Is Nothing Then
            RealPercentCompleteC = 0
        Else
            temp = InputData(currentrow, 14).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("Percent Complete Cost value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 14))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                RealPercentCompleteC = 0
            Else
                RealPercentCompleteC = CDec(temp)
            End If
        End If

        If RealPercentCompleteC < 0 Then
            ErrorList.AddError(New EVEError("Percent Complete Cost value is less than zero", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 14))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            RealPercentCompleteC = 0
        ElseIf RealPercentCompleteC > 1.0001 Then
            ErrorList.AddError(New EVEError("Percent Complete Cost value is greater than 100", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 14))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            RealPercentCompleteC = 1.0
        End If

        If InputData(currentrow, 21) Is Nothing Then
            RealPercentCompleteW = 0
        Else
            temp = InputData(currentrow, 21).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("Percent Complete Work value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 21))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                RealPercentCompleteW = 0
            Else
                RealPercentCompleteW = CDec(temp)
            End If
        End If

        If RealPercentCompleteW < 0 Then
            ErrorList.AddError(New EVEError("Percent Complete Work value is less than zero", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 21))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            RealPercentCompleteW = 0
        ElseIf RealPercentCompleteW > 1.0001 Then
            ErrorList.AddError(New EVEError("Percent Complete Work value is greater than 100", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 21))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            RealPercentCompleteW = 1.0
        End If

        If InputData(currentrow, 26) Is Nothing Then
            RealPercentCompleteQ = 0
        Else
            temp = InputData(currentrow, 26).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("Percent Complete Quantity value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 26))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                RealPercentCompleteQ = 0
            Else
                RealPercentCompleteQ = CDec(temp)
            End If
        End If

        If RealPercentCompleteQ < 0 Then
            ErrorList.AddError(New EVEError("Percent Complete Quantity value is less than zero", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 26))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            RealPercentCompleteQ = 0
        ElseIf RealPercentCompleteQ > 1.0001 Then
            ErrorList.AddError(New EVEError("Percent Complete Quantity value is greater than 100", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 26))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            RealPercentCompleteQ = 1.0
        End If

        'check to see if we are only requesting work quanitity and sp data.
        If Not options.EstimateData Then

            'now read in the start date
            If InputData(currentrow, 6) Is Nothing Then
                temp = ""
            Else
                temp = InputData(currentrow, 6).ToString
            End If

            If Not IsDate(temp) Then
                ErrorList.AddError(New EVEError("Start Date is not a valid date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 6))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                ' A bad start date falls back to the current date and time, so the later date
                ' checks still have a value.
                updateStartDate(Now(), valueType.typeAll)
            Else
                updateStartDate(CDate(FormatDate(CDate(temp))), valueType.typeAll)
            End If

            'Check if the start date is realistic
            TempStart = #1/1/1900#
            ' Dates before 1 January 1900 are refused and replaced.
            If TempStart > StartDate() Then
                ErrorList.AddError(New EVEError("Start Date is before 1-Jan-1900", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 6))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                updateStartDate(Now(), valueType.typeAll)
            End If

            'now read in the end date and check that it is a genuine date type
            If InputData(currentrow, 7) Is Nothing Then
                temp = ""
            Else
                temp = InputData(currentrow, 7).ToString
            End If

            If Not IsDate(temp) Then
                ErrorList.AddError(New EVEError("End Date is not a valid date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 7))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList
                updateEndDate(StartDate(), valueType.typeAll)
            Else
                updateEndDate(CDate(FormatDate(CDate(temp))), valueType.typeAll)
            End If

            'checks that the start date is not after the end date
            If StartDate() > EndDate() Then
                ' An end before the start is reset to the start.
                ErrorList.AddError(New EVEError("Start Date occurs after End Date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 6))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                updateEndDate(StartDate(), valueType.typeAll)
            End If

            'checks that the end date is within a year feasability
            If DateDiff(DateInterval.Year, StartDate(), EndDate()) > 199 Then
                ' DateDiff by year counts calendar-year boundaries, e.g. 31 Dec 2000 to 1 Jan 2200
                ' counts 200 and is refused.
                ErrorList.AddError(New EVEError("End Date occurs more than 199 years after Start Date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 7))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                updateEndDate(StartDate(), valueType.typeAll)
            End If

            'now read in the Baseline start date
            If InputData(currentrow, 8) Is Nothing Then
                temp = ""
            Else
                temp = UCase(InputData(currentrow, 8).ToString)
            End If

            ' "NA" or "N/A" means no baseline, and the task's current dates are used instead. An
            ' empty baseline cell is an error here, unlike baseline 2 below.
            If UCase(temp) = "NA" Or UCase(temp) = "N/A" Then
                TempBaseStart = StartDate()
            ElseIf Not IsDate(temp) Then
                ErrorList.AddError(New EVEError("Baseline Start Date is not a valid date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 8))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                TempBaseStart = StartDate()
            Else
                TempBaseStart = FormatDate(CDate(temp))
            End If

            TempStart = #1/1/1900#
            If TempStart > TempBaseStart Then
                ErrorList.AddError(New EVEError("Baseline Start Date is before 1-Jan-1900", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 8))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                TempBaseStart = StartDate()
            End If

            'now read in the Baseline end date
            If InputData(currentrow, 9) Is Nothing Then
                temp = ""
            Else
                temp = UCase(InputData(currentrow, 9).ToString)
            End If

            If temp = "NA" Or temp = "N/A" Then
                TempBaseEnd = EndDate()
            ElseIf Not IsDate(temp) Then
                ErrorList.AddError(New EVEError("Baseline End Date is not a valid date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 9))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                TempBaseEnd = EndDate()
            Else
                TempBaseEnd = FormatDate(CDate(temp))
            End If

            'checks that the start date is not after the end date
            If TempBaseStart > TempBaseEnd Then
                ErrorList.AddError(New EVEError("Baseline Start Date is after Baseline End Date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 9))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                TempBaseEnd = EndDate()
            End If

            'checks that the end date is within a year feasability
            If DateDiff(DateInterval.Year, TempBaseStart, TempBaseEnd) > 199 Then
                ErrorList.AddError(New EVEError("Baseline End Date occurs more than 199 years after Baseline Start Date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 8))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                TempBaseEnd = TempBaseStart
            End If

            'now read in the Baseline 2 start date
            If InputData(currentrow, 10) Is Nothing Then
                temp = ""
            Else
                temp = UCase(InputData(currentrow, 10).ToString)
            End If

            ' Baseline 2 falls back to baseline 1, not to the current dates.
            If UCase(temp) = "NA" Or UCase(temp) = "N/A" Or temp = "" Then
                'This is done because in M$P if there is no baseline1 then baseline 2 is not
                'shown but the data array does not blank the two columns. Therefore instead
                'of a blank we get the same information again.
                TempBase2Start = TempBaseStart
            ElseIf Not IsDate(temp) Then
                ErrorList.AddError(New EVEError("Baseline2 Start Date is not a valid date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 8))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                TempBase2Start = TempBaseStart
            Else
                TempBase2Start = FormatDate(CDate(temp))
            End If

            TempStart = #1/1/1900#
            If TempStart > TempBase2Start Then
                ErrorList.AddError(New EVEError("Baseline 2 Start Date is before 1-Jan-1900", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 10))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                TempBase2Start = TempBaseStart
            End If

            ' With BAC2asBAC the baseline 2 dates replace the baseline 1 dates, matching the BAC2
            ' values that replace BAC further down. The baseline 1 checks above have already run
            ' on the original dates.
            If options.BAC2asBAC Then
                'change the effect of Base 2 here.
                TempBaseStart = TempBase2Start
            End If

            'now read in the Baseline 2 end date
            If InputData(currentrow, 11) Is Nothing Then
                temp = ""
            Else
                temp = UCase(InputData(currentrow, 11).ToString)
            End If

            If temp = "NA" Or temp = "N/A" Or temp = "" Then
                'Again if baseline 2 is not present then the data will mirror data in baseline 1
                TempBase2End = TempBaseEnd
            ElseIf Not IsDate(temp) Then
                ErrorList.AddError(New EVEError("Baseline2 End Date is not a valid date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 9))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                TempBase2End = TempBaseEnd
            Else
                TempBase2End = FormatDate(CDate(temp))
            End If

            If options.BAC2asBAC Then
                'change the effect of Base 2 here.
                TempBaseEnd = TempBase2End
            End If

            ' Under PVPercent the baseline dates are moved relative to the status date, according
            ' to where the task's early dates lie: in progress, finished or not yet started. Ends
            ' of finished tasks use period offset 0; the other moved ends use offset 1.
            If options.PVPercent Then
                'This removes all data before the status date from the base line
                Dim StatusDate As Date = calc.statusdate

                'Only do this if the calculation has not already taken place.
                'If we have then the data has already been truncated
                If Not calc.HaveCalcualtedStatus Then
                    'This is a complete pain. I have to kill all data before the status date.
                    If StartDate() <= StatusDate And EndDate() > StatusDate Then
                        'If the status date is in the middle of a task then chop off 
                        'everything before the status date.
                        If TempBaseStart > StatusDate Then
                            'The start of the task is after the status date
                            'ignore everything
                            TempBaseStart = options.calculationtype.getFirstPeriodDay(StatusDate)
                        End If
                        If TempBaseEnd <= StatusDate Then
                            'The end of the calculation is before the end of the month
                            'so chop back to the start of the month
                            TempBaseEnd = options.calculationtype.getLastDateForPeriod(StatusDate, 1)
                        End If
                        'now do the same thing for the second baseline
                        If TempBase2Start > StatusDate Then
                            'The start of the task is after the status date
                            'ignore everything
                            TempBase2Start = options.calculationtype.getFirstPeriodDay(StatusDate)
                        End If
                        If TempBase2End <= StatusDate Then
                            'The end of the calculation is before the end of the month
                            'so chop back to the start of the month
                            TempBase2End = options.calculationtype.getLastDateForPeriod(StatusDate, 1)
                        End If

                    ElseIf EndDate() <= StatusDate Then
                        'If the task is completely in the past then set the durations so that all periods are before the
                        'start (including end of current period) then set the end to be the beginning of next period.
                        'Therefore ensure that duration is at least 2 periods long and that all spend is at the very beginning.
                        If TempBaseStart > StatusDate Then
                            'The start of the task is after the status date
                            'ignore everything
                            TempBaseStart = options.calculationtype.getFirstPeriodDay(StatusDate)
                        End If
                        If TempBaseEnd > StatusDate Then
                            'The end of the calculation is before the end of the month
                            'so chop back to the start of the month
                            TempBaseEnd = options.calculationtype.getLastDateForPeriod(StatusDate, 0)
                        End If
                        'now do the same thing for the second baseline
                        If TempBase2Start > StatusDate Then
                            'The start of the task is after the status date
                            'ignore everything
                            TempBase2Start = options.calculationtype.getFirstPeriodDay(StatusDate)
                        End If
                        If TempBase2End > StatusDate Then
                            'The end of the calculation is before the end of the month
                            'so chop back to the start of the month
                            TempBase2End = options.calculationtype.getLastDateForPeriod(StatusDate, 0)
                        End If
                    ElseIf StartDate() > StatusDate Then
                        'The task is in the future so force the dates to be in the future
                        'If they are then split them up
                        If TempBaseStart <= StatusDate Then
                            TempBaseStart = options.calculationtype.getFirstPeriodDay(options.calculationtype.getLastDateForPeriod(StatusDate, 1))
                        End If
                        If TempBaseEnd <= StatusDate Then
                            TempBaseEnd = options.calculationtype.getLastDateForPeriod(StatusDate, 1)
                        End If
                        'now do the same thing for the second baseline
                        If TempBase2Start <= StatusDate Then
                            TempBase2Start = options.calculationtype.getFirstPeriodDay(options.calculationtype.getLastDateForPeriod(StatusDate, 1))
                        End If
                        If TempBase2End <= StatusDate Then
                            TempBase2End = options.calculationtype.getLastDateForPeriod(StatusDate, 1)
                        End If
                    End If
                End If
            End If

            updateBaselineStartDate(TempBaseStart, valueType.typeAll)
            updateBaselineEndDate(TempBaseEnd, valueType.typeAll)

            'checks that the start date is not after the end date
            If TempBase2Start > TempBase2End Then
                ErrorList.AddError(New EVEError("Baseline2 Start Date is after Baseline 2 End Date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 11))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                TempBase2End = TempBase2Start
            End If

            'checks that the end date is within a year feasability
            If DateDiff(DateInterval.Year, TempBase2Start, TempBase2End) > 199 Then
                ErrorList.AddError(New EVEError("Baseline 2 End Date occurs more than 199 years after Baseline 2 Start Date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 10))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                TempBase2End = TempBase2Start
            End If
            updateBaseline2EndDate(TempBase2End, valueType.typeAll)
            updateBaseline2StartDate(TempBase2Start, valueType.typeAll)

            'now read in the late start date
            If InputData(currentrow, 12) Is Nothing Then
                temp = ""
            Else
                temp = InputData(currentrow, 12).ToString
            End If

            ' Late dates fall back to the early dates when invalid.
            If Not IsDate(temp) Then
                ErrorList.AddError(New EVEError("Late Start Date is not a valid date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 12))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                updateLateStartDate(StartDate(), valueType.typeAll)
            Else
                updateLateStartDate(CDate(FormatDate(CDate(temp))), valueType.typeAll)
            End If

            TempStart = #1/1/1900#
            If TempStart > lateStartDate() Then
                ErrorList.AddError(New EVEError("Late Date is before 1-Jan-1900", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 12))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                updateLateStartDate(StartDate(), valueType.typeAll)
            End If

            'now read in the late end date
            If InputData(currentrow, 13) Is Nothing Then
                temp = ""
            Else
                temp = InputData(currentrow, 13).ToString
            End If

            If Not IsDate(temp) Then
                ErrorList.AddError(New EVEError("Late End Date is not a valid date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 13))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                updateLateEndDate(EndDate(), valueType.typeAll)
            Else
                updateLateEndDate(CDate(FormatDate(CDate(temp))), valueType.typeAll)
            End If
            'checks that the start date is not after the end date
            If lateStartDate() > lateEndDate() Then
                ErrorList.AddError(New EVEError("Late Start Date is after Late Finish Date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 12))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                updateLateEndDate(lateStartDate(), valueType.typeAll)
            End If

            'checks that the end date is within a year feasability
            If DateDiff(DateInterval.Year, lateStartDate(), lateEndDate()) > 199 Then
                ErrorList.AddError(New EVEError("Late End Date occurs more than 199 years after Late Start Date", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 12))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                updateLateEndDate(lateStartDate(), valueType.typeAll)
            End If

        End If

        'now check the variation type
        If InputData(currentrow, 32) Is Nothing OrElse Trim(InputData(currentrow, 32).ToString) = "" OrElse LCase(Trim(InputData(currentrow, 32).ToString)) = "none" Then
            ' Accepted spellings are: blank or "none"; "approved" or "a"; "not approved", "n",
            ' "na", "unapproved" or "u". Here "na" means not approved, not "not applicable" as in
            ' the date columns. Anything else is an error and counts as not approved.
            Variation = VariationType.None
        ElseIf LCase(Trim(InputData(currentrow, 32).ToString)) = "approved" Or LCase(Trim(InputData(currentrow, 32).ToString)) = "a" Then
            Variation = VariationType.Approved
        ElseIf LCase(Trim(InputData(currentrow, 32).ToString)) = "not approved" Or LCase(Trim(InputData(currentrow, 32).ToString)) = "n" Or LCase(Trim(InputData(currentrow, 32).ToString)) = "na" Or LCase(Trim(InputData(currentrow, 32).ToString)) = "unapproved" Or LCase(Trim(InputData(currentrow, 32).ToString)) = "u" Then
            Variation = VariationType.notApproved
        Else
            ErrorList.AddError(New EVEError("Variance Type should be ""Approved"" or ""Not Approved", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 32))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            Variation = VariationType.notApproved
        End If


        'now read in the cost variation and check it is a number 
        If InputData(currentrow, 19) Is Nothing Then
            CostVariation = 0
        Else
            temp = InputData(currentrow, 19).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("Cost Variation is not a number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 19))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                CostVariation = 0
            Else
                CostVariation = CDbl(temp)
            End If
        End If
        CostVariation = CalculateUnitsByType(CostVariation, options, valueType.typeCost)

        'now read in the SP variation and check it is a number 
        If InputData(currentrow, 20) Is Nothing Then
            SPVariation = 0
        Else
            temp = InputData(currentrow, 20).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("SP Variation is not a number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 20))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                SPVariation = 0
            Else
                SPVariation = CDbl(temp)
            End If
        End If
        SPVariation = CalculateUnitsByType(SPVariation, options, valueType.typeCost)

        'now read in the Work variation and check it is a number 
        If InputData(currentrow, 25) Is Nothing Then
            WorkVariation = 0
        Else
            temp = InputData(currentrow, 25).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("Work Variation is not a number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 25))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                WorkVariation = 0
            Else
                WorkVariation = CDbl(temp)
            End If
        End If
        WorkVariation = CalculateUnitsByType(WorkVariation, options, valueType.typeWork)

        'now read in the Qty variation and check it is a number 
        If InputData(currentrow, 30) Is Nothing Then
            QtyVariation = 0
        Else
            temp = InputData(currentrow, 30).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("Cost Variation is not a number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 30))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                QtyVariation = 0
            Else
                QtyVariation = CDbl(temp)
            End If
        End If
        QtyVariation = CalculateUnitsByType(QtyVariation, options, valueType.typeQty)

        ' Variation amounts and a variation type must come together. Amounts without a type are an
        ' error, and so is a type with every amount zero.
        If (Not isZero(CostVariation) Or Not isZero(SPVariation) Or Not isZero(WorkVariation) Or Not isZero(QtyVariation)) And Variation = VariationType.None Then
            'throw an error as there is cost data but no variation information
            ErrorList.AddError(New EVEError("Variation values are specified but there is no variation type", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 32))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
        End If
        If (isZero(CostVariation) And isZero(SPVariation) And isZero(WorkVariation) And isZero(QtyVariation)) And Variation <> VariationType.None Then
            'throw an error as there is a variation type but no variation values
            ErrorList.AddError(New EVEError("Variation type is specified there are no variation values", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 32))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
        End If

        'now read in the BAC value and insist that it is a number
        If InputData(currentrow, 15) Is Nothing Then
            bacValue = 0
        Else
            temp = InputData(currentrow, 15).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("BAC value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 15))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                bacValue = 0
            Else
                ' With SPasBAC the BAC column is ignored; the SP column supplies BAC further down.
                If Not options.SPasBAC Then
                    bacValue = CDec(temp)
                Else
                    bacValue = 0
                End If
            End If
        End If

        'now read in the BAC2 value and insist that it is a number
        If InputData(currentrow, 16) Is Nothing Then
            ' With BAC2asBAC an empty BAC2 column also clears BAC.
            If options.BAC2asBAC Then bacValue = 0
            BAC2Value = 0
        Else
            temp = InputData(currentrow, 16).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("BAC2 value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 16))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                BAC2Value = 0
            Else
                BAC2Value = CDbl(temp)
                'We do all changes to BAC2 here rather than in code elsewhere
                If options.BAC2asBAC Then
                    ' BAC2 replaces BAC under BAC2asBAC, unless SPasBAC takes precedence.
                    If Not options.SPasBAC Then
                        bacValue = CDec(temp)
                    Else
                        bacValue = 0
                    End If
                End If
            End If
        End If
        bacValue = CalculateUnitsByType(bacValue, options, valueType.typeCost)
        BAC2Value = CalculateUnitsByType(BAC2Value, options, valueType.typeCost)
        ' An unapproved variation is folded into the budgets only when IncludeUnaprovedVariances
        ' is set. Approved ones are reported per period by AV instead.
        If options.IncludeUnaprovedVariances And Variation = VariationType.notApproved Then
            bacValue = bacValue + CostVariation
            BAC2Value = BAC2Value + CostVariation
        End If

        'now read in the eac value and insist that it is a number
        If InputData(currentrow, 17) Is Nothing Then
            eacValue = 0
        Else
            temp = InputData(currentrow, 17).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("EAC value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 17))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                eacValue = 0
            Else
                eacValue = CDec(temp)
            End If
        End If
        eacValue = CalculateUnitsByType(eacValue, options, valueType.typeCost)
        eacOrig = eacValue

        'now read in the sp value and insist that it is a number
        If InputData(currentrow, 18) Is Nothing Then
            spValue = 0
            ' Under SPasBAC the SP column becomes BAC and SP itself is zero; an empty SP column
            ' leaves BAC at zero.
            If options.SPasBAC Then bacValue = 0
        Else
            temp = InputData(currentrow, 18).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("SP value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 18))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                spValue = 0
            Else
                If Not options.SPasBAC Then
                    spValue = CDec(temp)
                Else
                    'We do the SP as BAC processing here rather than in code elsewhere
                    bacValue = CalculateUnitsByType(CDbl(temp), options, valueType.typeCost)
                    If options.IncludeUnaprovedVariances And Variation = VariationType.notApproved Then bacValue = bacValue + CostVariation
                    spValue = 0
                End If
            End If
        End If
        spValue = CalculateUnitsByType(spValue, options, valueType.typeCost)
        If options.IncludeUnaprovedVariances And Variation = VariationType.notApproved And Not options.SPasBAC Then
            spValue = spValue + SPVariation
        End If

        'now read in the Bacw value and insist that it is a number
        If InputData(currentrow, 22) Is Nothing Then
            bacwValue = 0
        Else
            temp = InputData(currentrow, 22).ToString
            'strip the units off the data if the user has inserted them
            temp = stripUnits(temp)
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("BAC Work value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 22))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                bacwValue = 0
            Else
                bacwValue = CDbl(temp)
            End If
        End If

        'now read in the bacw2 value and insist that it is a number
        If InputData(currentrow, 23) Is Nothing Then
            ' The same BAC2asBAC rule applies to work here and to quantity below.
            If options.BAC2asBAC Then bacwValue = 0
            BACW2value = 0
        Else
            temp = InputData(currentrow, 23).ToString
            'strip the units off the data if the user has inserted them
            temp = stripUnits(temp)
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("BAC Work2 value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 23))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                BACW2value = 0
            Else
                BACW2value = CDbl(temp)
                If options.BAC2asBAC Then bacwValue = CDbl(temp)
            End If
        End If
        bacwValue = CalculateUnitsByType(bacwValue, options, valueType.typeWork)
        BACW2value = CalculateUnitsByType(BACW2value, options, valueType.typeWork)
        ' Unapproved work variations are folded in the same way, and quantity variations below.
        If options.IncludeUnaprovedVariances And Variation = VariationType.notApproved Then
            bacwValue = bacwValue + WorkVariation
            BACW2value = BACW2value + WorkVariation
        End If

        'now read in the eacw value and insist that it is a number
        If InputData(currentrow, 24) Is Nothing Then
            eacwValue = 0
        Else
            temp = InputData(currentrow, 24).ToString
            'strip the units off the data if the user has inserted them
            temp = stripUnits(temp)
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("EAC Work value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 24))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                eacwValue = 0
            Else
                eacwValue = CDbl(temp)
            End If
        End If
        eacwValue = CalculateUnitsByType(eacwValue, options, valueType.typeWork)
        eacwOrig = eacwValue

        'now read in the bacq value and insist that it is a number
        If InputData(currentrow, 27) Is Nothing Then
            bacqValue = 0
        Else
            temp = InputData(currentrow, 27).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("BAC Quantity value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 27))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                bacqValue = 0
            Else
                bacqValue = CDbl(temp)
            End If
        End If

        'now read in the bacq2 value and insist that it is a number
        If InputData(currentrow, 28) Is Nothing Then
            BACQ2value = 0
            If options.BAC2asBAC Then bacqValue = 0
        Else
            temp = InputData(currentrow, 28).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("BAC Quantity2 value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 28))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                BACQ2value = 0
            Else
                BACQ2value = CDbl(temp)
                If options.BAC2asBAC Then bacqValue = CDbl(temp)
            End If
        End If
        bacqValue = CalculateUnitsByType(bacqValue, options, valueType.typeQty)
        BACQ2value = CalculateUnitsByType(BACQ2value, options, valueType.typeQty)
        If options.IncludeUnaprovedVariances And Variation = VariationType.notApproved Then
            bacqValue = bacqValue + QtyVariation
            BACQ2value = BACQ2value + QtyVariation
        End If

        If InputData(currentrow, 29) Is Nothing Then
            eacqValue = 0
        Else
            temp = InputData(currentrow, 29).ToString
            If Not IsNumeric(temp) Then
                ErrorList.AddError(New EVEError("EAC Quantity value is not a valid number", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 29))
                If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
                eacqValue = 0
            Else
                eacqValue = CDbl(temp)
            End If
        End If
        eacqValue = CalculateUnitsByType(eacqValue, options, valueType.typeQty)
        eacqOrig = eacqValue

        If InputData(currentrow, 31) Is Nothing Then
            QtyUnit = ""
        Else
            QtyUnit = Trim(InputData(currentrow, 31).ToString)
        End If

        'Read in all the extra CA OBS Ca/Resource etc data. Assume its not really important
        'if the values are not present.

        If InputData(currentrow, 33) Is Nothing Then
            WBS = ""
        Else
            WBS = Trim(stripApostrophy(InputData(currentrow, 33).ToString))
        End If

        If InputData(currentrow, 34) Is Nothing Then
            CA = ""
        Else
            CA = Trim(stripApostrophy(InputData(currentrow, 34).ToString))
        End If
        If InStr(CA, "~") > 0 Then
            ErrorList.AddError(New EVEError("The CA contains the character ~", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 34))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            CA = ""
        ElseIf UCase(CA) = UCase("Unspecified") Then
            ' "Unspecified" and "Project Total" are reserved CA names; a rejected CA is cleared to
            ' empty.
            ErrorList.AddError(New EVEError("The name  Unspecified is a reserved CA name and can not be used.", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 34))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            CA = ""
        ElseIf UCase(CA) = UCase("Project Total") Then
            ErrorList.AddError(New EVEError("The name  Project Total is a reserved CA name and can not be used.", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 34))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            CA = ""
        End If

        If InputData(currentrow, 35) Is Nothing Then
            OBS = ""
        Else
            OBS = Trim(stripApostrophy(InputData(currentrow, 35).ToString))
        End If

        If InputData(currentrow, 36) Is Nothing Then
            Resource = ""
        Else
            Resource = Trim(stripApostrophy(InputData(currentrow, 36).ToString))
        End If
        ' CAResource joins CA and resource with "-", or is the CA alone when no resource is given.
        If Resource <> "" Then
            CAResource = CA & "-" & Resource
        Else
            CAResource = CA
        End If

        If InputData(currentrow, 37) Is Nothing Then
            Stage = ""
        Else
            Stage = Trim(stripApostrophy(InputData(currentrow, 37).ToString))
        End If

        If InputData(currentrow, 38) Is Nothing Then
            Area = ""
        Else
            Area = Trim(stripApostrophy(InputData(currentrow, 38).ToString))
        End If

        If InputData(currentrow, 39) Is Nothing Then
            userdefined1 = ""
        Else
            userdefined1 = Trim(stripApostrophy(InputData(currentrow, 39).ToString))
        End If

        If InputData(currentrow, 40) Is Nothing Then
            userdefined2 = ""
        Else
            userdefined2 = Trim(stripApostrophy(InputData(currentrow, 40).ToString))
        End If

        If InputData(currentrow, 41) Is Nothing Then
            Milestone = ""
        Else
            Milestone = Trim(stripApostrophy(InputData(currentrow, 41).ToString))
        End If

        ' An empty profile means "flat". Names are lower-cased before the lookup, and an unknown
        ' one falls back to "flat".
        If InputData(currentrow, 42) Is Nothing Then
            temp = "flat"
        Else
            temp = Trim(LCase(InputData(currentrow, 42).ToString))
            If temp.Length = 0 Then temp = "flat"
        End If
        tempprofile = New Profiles
        If Not tempprofile.profileExists(temp) Then
            ErrorList.AddError(New EVEError("The specified profile does not exist on this computer", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 42))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
            profile_Renamed = "flat"
        Else
            profile_Renamed = temp
        End If

        ' A missing GUID gets a new one, recorded in newguids at this row so the caller can tell
        ' which rows received generated ids. newguids must therefore cover every row index.
        If InputData(currentrow, 43) Is Nothing Then
            temp = System.Guid.NewGuid.ToString
            newguids(currentrow) = temp
            GUID = temp
        Else
            'look for a unique key. If it's not there then add it to the array.
            temp = Trim(LCase(InputData(currentrow, 43).ToString))
            ' GUIDs are trimmed and lower-cased, so ids differing only in case count as
            ' duplicates.
            If temp.Length = 0 Then
                temp = System.Guid.NewGuid.ToString
                newguids(currentrow) = temp
            End If
            GUID = temp
        End If

        ' The first task with a given GUID stays in DupeTaskList. A later one with the same GUID
        ' is a fatal error and is not registered.
        If DupeTaskList.ContainsKey(GUID) Then
            'throw error condition
            ErrorList.AddError(New EVEError("The task has the same Global Unique ID (GUID) as another task. Please delete the duplicated one and try again.", EVEError.ErrorLevel.FatalError, calc.datafile.datasheet, line, 43))
            If ErrorList.HasErrors And Not options.continueOnError Then Return ErrorList '
        Else
            DupeTaskList.Add(GUID, CType(Me, PeriodDataBase))
        End If
        Return ErrorList
    End Function

    ''' <summary>
    ''' Returns the aggregates a transposed value must also reach: the CA across all projects, the
    ''' CA within this task's project, and the project total. A Nothing or empty dictionary leaves
    ''' that aggregate out. Otherwise the task's keys must be present, and LoadData adds them only
    ''' for tasks that were not excluded. A missing key makes Item throw KeyNotFoundException.
    ''' </summary>
    Private Function PopulateCATotalCollection(ByVal totalCAes As SortedDictionary(Of String, CATask), ByVal byprojectCAes As SortedDictionary(Of String, SortedDictionary(Of String, CATask)), ByVal byProjectTotals As SortedDictionary(Of String, CATask)) As List(Of CATask)
        'This returns a list of CATasks which should be updated by the transpostions process
        Dim returnlist As New List(Of CATask)

        'There is a slightly awkard a way of checking if the CA should be ingorned for totals purposes. This will be when the 
        'CA is excluded and AllowSpendPerMonthExcludedCA is set to false.
        'totalCAes is a null then it means that we are transposing a collection of CAes that are to be excluded
        If totalCAes IsNot Nothing AndAlso totalCAes.Count > 0 Then returnlist.Add(totalCAes.Item(UCase(Trim(ReportingField))))
        If byprojectCAes IsNot Nothing AndAlso byprojectCAes.Count > 0 Then returnlist.Add(byprojectCAes.Item(UCase(Trim(Project))).Item(UCase(Trim(ReportingField))))
        If byProjectTotals IsNot Nothing AndAlso byProjectTotals.Count > 0 Then returnlist.Add(byProjectTotals.Item(UCase(Trim(Project))))
        Return returnlist
    End Function

    ''' <summary>
    ''' Re-spreads one value kind of this task over the periods, with every date shifted later by
    ''' terms days. Existing values for that kind are cleared first, so the totals move by the
    ''' difference only.
    ''' </summary>
    Public Sub transpose(ByVal dataField As offsetConstantEnum, ByVal terms As Integer, ByRef calc As Calculation, ByRef projtotals As ProjectTotals, ByVal byProjectTotals As SortedDictionary(Of String, CATask), ByVal totalCAes As SortedDictionary(Of String, CATask), ByVal byprojectCAes As SortedDictionary(Of String, SortedDictionary(Of String, CATask)))
        'This populates the EarlyBAC and Early EAC arrays with their respective values
        'Note that the lend and weight arrays are popualted with values from the calculatestatic data function which populates the early, late and baseline dates

        'Also note that the costs are calculate by day and that there is a terms value which allows for payment terms. 
        'terms specifies the number of days payment is delayed by.
        Dim CalculationBAC As Double

        'First check if the task has been calculated - Otherwise don't bother transposing
        If Not Calculated Then Exit Sub

        ' Actuals rollups change the live EAC values, so the stored ones are restored before
        ' spreading.
        eacValue = eacOrig
        eacwValue = eacwOrig
        eacqValue = eacqOrig

        Dim BACLateArrayIndex As offsetConstantEnum
        Dim BACEarlyArrayIndex As offsetConstantEnum
        Dim BACBaselineArrayIndex As offsetConstantEnum

        'This sets up early, baseline and late dates that can be used by all the code. Basically the transpose routine
        'shifts the early, baselin and late dates to the right by a number of periods corresponding to the payment terms
        Dim EAC2StartE As Date
        Dim PVstartL As Date
        Dim PVstartE As Date
        Dim tempdate As Date

        ' E.g. terms of 30 move a task ending 15 March to 14 April. PVstartL holds the shifted
        ' baseline end.
        EAC2StartE = DateAdd(DateInterval.Day, terms, StartDate)
        tempdate = DateAdd(DateInterval.Day, terms, EndDate)
        PVstartE = DateAdd(DateInterval.Day, terms, baselineStartDate())
        PVstartL = DateAdd(DateInterval.Day, terms, baselineEndDate())
        Dim EACStartLate As Date
        Dim EACEndLate As Date
        EACStartLate = DateAdd(DateInterval.Day, terms, lateStartDate())
        EACEndLate = DateAdd(DateInterval.Day, terms, lateEndDate())

        'The following code checks to see if the end of the calculation has moved, due to the payment terms effect,
        'thereby pushing the end of the project out.
        If PVstartL > calc.lastdate Then
            calc.lastdate = PVstartL
            calc.lastperiod = calc.CalculationType.calculateGap(calc.firstdate, calc.lastdate)
        End If

        If tempdate > calc.lastdate Then
            calc.lastdate = tempdate
            calc.lastperiod = calc.CalculationType.calculateGap(calc.firstdate, calc.lastdate)
        End If

        If EACEndLate > calc.lastdate Then
            calc.lastdate = EACEndLate
            calc.lastperiod = calc.CalculationType.calculateGap(calc.firstdate, calc.lastdate)
        End If

        'Set the the correct section of the array to be populated to the correct values. Note we are 
        'transposing by using a rotation of the data with varying offsets
        If dataField = offsetConstantEnum.DataBAC Then
            ' EAC has no baseline row, so BACBaselineArrayIndex is used only for BAC, BAC2 and SP.
            BACBaselineArrayIndex = offsetConstantEnum.EVECalculatedRowOffBACBaseline
            BACEarlyArrayIndex = offsetConstantEnum.EVECalculatedRowOffBACEarly
            BACLateArrayIndex = offsetConstantEnum.EVECalculatedRowOffBACLate
            CalculationBAC = bacValue
        ElseIf dataField = offsetConstantEnum.DataBAC2 Then
            BACBaselineArrayIndex = offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2
            BACEarlyArrayIndex = offsetConstantEnum.EVECalculatedRowOffBAC2Early
            BACLateArrayIndex = offsetConstantEnum.EVECalculatedRowOffBAC2Late
            CalculationBAC = BAC2Value
        ElseIf dataField = offsetConstantEnum.DataEAC Then
            BACEarlyArrayIndex = offsetConstantEnum.EVECalculatedRowOffEACEarly
            BACLateArrayIndex = offsetConstantEnum.EVECalculatedRowOffEACLate
            CalculationBAC = eacValue
        ElseIf dataField = offsetConstantEnum.DataSP Then
            BACBaselineArrayIndex = offsetConstantEnum.EVECalculatedRowOffSPBaseline
            BACEarlyArrayIndex = offsetConstantEnum.EVECalculatedRowOffSPEarly
            BACLateArrayIndex = offsetConstantEnum.EVECalculatedRowOffSPLate
            CalculationBAC = spValue
        End If

        Dim CATasksToUpdate As List(Of CATask) = PopulateCATotalCollection(totalCAes, byprojectCAes, byProjectTotals)

        Dim i As Integer
        ' Zeroes every period first through AssignPeriodValue, which also takes the old values out
        ' of the parents', project and CA totals.
        For i = 0 To PeriodTotals.lastDataPeriod(valueType.typeCost)
            AssignPeriodValue(i, 0, valueType.typeCost, BACEarlyArrayIndex, projtotals, CATasksToUpdate)
            AssignPeriodValue(i, 0, valueType.typeCost, BACLateArrayIndex, projtotals, CATasksToUpdate)
            If dataField = offsetConstantEnum.DataBAC Or dataField = offsetConstantEnum.DataBAC2 Or dataField = offsetConstantEnum.DataSP Then AssignPeriodValue(i, 0, valueType.typeCost, BACBaselineArrayIndex, projtotals, CATasksToUpdate)
        Next

        Dim ActualProfile As profile
        ' Must match the test in CalculateValues: a Nothing profile is valid only for "flat".
        If profile_Renamed <> "flat" Then
            Dim profileList As New Profiles
            ActualProfile = profileList(profile_Renamed)
        Else
            ActualProfile = Nothing
        End If
        'Note that if the end of the period occurs on the end of a month then the end of 
        'the last day falls within the next month. This next bit of code deals with this
        'anomoly

        'Early values originate in the early dates
        CalculateValues(calc.firstdate, EAC2StartE, tempdate, calc.CalculationType, ActualProfile, valueType.typeCost, BACEarlyArrayIndex, CalculationBAC, projtotals, CATasksToUpdate)

        'Late values originate in the late dates
        CalculateValues(calc.firstdate, EACStartLate, EACEndLate, calc.CalculationType, ActualProfile, valueType.typeCost, BACLateArrayIndex, CalculationBAC, projtotals, CATasksToUpdate)

        ' Baseline values are spread over the shifted baseline dates, only for the kinds that have
        ' a baseline row.
        If dataField = offsetConstantEnum.DataBAC Or dataField = offsetConstantEnum.DataBAC2 Or dataField = offsetConstantEnum.DataSP Then CalculateValues(calc.firstdate, PVstartE, PVstartL, calc.CalculationType, ActualProfile, valueType.typeCost, BACBaselineArrayIndex, CalculationBAC, projtotals, CATasksToUpdate)
    End Sub
    ''' <summary>
    ''' Debug listing of the subtree, indented by one space per level below 1, walking the tree in
    ''' the same order as the other traversals.
    ''' </summary>
    Public Sub dumpTree()
        Dim count As Integer
        Dim retstr As String
        Dim i As task
        Dim temp As task
        Dim headerstring As String

        retstr = ""
        headerstring = ""
        For count = 1 To Level - 1
            headerstring = headerstring & " "
        Next count

        Debug.WriteLine(retstr & headerstring & task_Renamed & " : " & Project & " : " & Level & " : " & StartDate & " : " & EndDate & " : " & RealPercentCompleteC)

        If selfIsExcluded Then
            Debug.WriteLine(retstr & headerstring & "Data is filtered")
        End If


        If Child IsNot Nothing Then
            Child.dumpTree()
        End If
        If Not isSibling Then
            i = GetSibling()
            While Not i Is Nothing
                temp = i
                i = temp.GetSibling
                temp.dumpTree()
            End While
        End If
    End Sub
    ''' <summary>
    ''' Writes every task with UseTask set, in tree order, starting at row and leaving row on the
    ''' next free line. The progress bar steps once per visited task, used or not, and must not be
    ''' Nothing here.
    ''' </summary>
    Public Sub FilteredDataDumpTree(ByRef row As Integer, ByRef destsheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal progressBar As System.Windows.Forms.ProgressBar)
        If UseTask Then
            dumpTask(row, destsheet)
            row = row + 1
        End If
        progressBar.PerformStep()
        If Child IsNot Nothing Then
            Child.FilteredDataDumpTree(row, destsheet, progressBar)
        End If
        If Not isSibling Then
            Dim i As task
            Dim temp As task
            i = GetSibling()
            While Not i Is Nothing
                temp = i
                i = temp.GetSibling
                temp.FilteredDataDumpTree(row, destsheet, progressBar)
            End While
        End If
    End Sub

    ''' <summary>
    ''' For each value kind with actuals above zero, the early and late EAC rows up to
    ''' LastActualPeriod are replaced by the actuals and the task is marked used. If the task has
    ''' none of a kind but the actuals source has some of that kind, those periods are cleared
    ''' instead, so no forecast remains before the last actual period. Totals of zero or below count
    ''' as no actuals.
    ''' </summary>
    Public Sub rollupActuals(ByRef actualdata As Actual, ByRef LastActualPeriod As Integer, ByRef projtotals As ProjectTotals, ByVal byProjectTotals As SortedDictionary(Of String, CATask), ByVal totalCAes As SortedDictionary(Of String, CATask), ByVal byprojectCAes As SortedDictionary(Of String, SortedDictionary(Of String, CATask)))

        If actualdata.actualTotalCost > 0 Then
            rollupactualCore(actualdata, LastActualPeriod, valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACEarly, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            rollupactualCore(actualdata, LastActualPeriod, valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACLate, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            myHasCost = True
            Calculated = True
            UseTask = True
        ElseIf hasCost And actualdata.parent.hasCostActuals Then
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACEarly, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACLate, projtotals, byProjectTotals, totalCAes, byprojectCAes)
        End If

        If actualdata.actualTotalWork > 0 Then
            rollupactualCore(actualdata, LastActualPeriod, valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACEarly, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            rollupactualCore(actualdata, LastActualPeriod, valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACLate, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            myHasWork = True
            Calculated = True
            UseTask = True
        ElseIf hasWork And actualdata.parent.hasWorkActuals Then
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACEarly, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACLate, projtotals, byProjectTotals, totalCAes, byprojectCAes)
        End If

        If actualdata.actualTotalQty > 0 Then
            rollupactualCore(actualdata, LastActualPeriod, valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACEarly, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            rollupactualCore(actualdata, LastActualPeriod, valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACLate, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            myHasQty = True
            Calculated = True
            UseTask = True
        ElseIf hasQty And actualdata.parent.hasQtyActuals Then
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACEarly, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACLate, projtotals, byProjectTotals, totalCAes, byprojectCAes)
        End If
    End Sub


    ''' <summary>
    ''' Clears the EAC rows up to LastActualPeriod for every kind the actuals container holds, for a
    ''' task with no actuals of its own.
    ''' </summary>
    Public Sub rollupEmptyActuals(ByRef LastActualPeriod As Integer, ByRef projtotals As ProjectTotals, ByVal byProjectTotals As SortedDictionary(Of String, CATask), ByVal totalCAes As SortedDictionary(Of String, CATask), ByVal byprojectCAes As SortedDictionary(Of String, SortedDictionary(Of String, CATask)), ByVal actuals As ActualsContainer)
        'Check the calculated flag as a consultancy failsafe.
        If Not Calculated Then Exit Sub

        If actuals.hasCostActuals Then
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACEarly, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACLate, projtotals, byProjectTotals, totalCAes, byprojectCAes)
        End If

        If actuals.hasWorkActuals Then
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACEarly, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACLate, projtotals, byProjectTotals, totalCAes, byprojectCAes)
        End If

        If actuals.hasQtyActuals Then
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACEarly, projtotals, byProjectTotals, totalCAes, byprojectCAes)
            rollupEmptyActualsCore(LastActualPeriod, valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACLate, projtotals, byProjectTotals, totalCAes, byprojectCAes)
        End If
    End Sub

    ''' <summary>
    ''' Clears the row first, taking the cleared forecast out of the EAC, then writes the actuals
    ''' in. The actuals are added back to the EAC for the early row only, so the EAC changes once
    ''' although both rows are written. E.g. an EAC of 1000 with 300 forecast in the early row up to
    ''' the last actual period and 350 of actuals becomes 1050.
    ''' </summary>
    Public Sub rollupactualCore(ByRef actualdata As Actual, ByRef LastActualPeriod As Integer, ByRef datatype As valueType, ByRef datafield As offsetConstantEnum, ByRef projtotals As ProjectTotals, ByVal byProjectTotals As SortedDictionary(Of String, CATask), ByVal totalCAes As SortedDictionary(Of String, CATask), ByVal byprojectCAes As SortedDictionary(Of String, SortedDictionary(Of String, CATask)))
        Dim CATasksToUpdate As List(Of CATask) = PopulateCATotalCollection(totalCAes, byprojectCAes, byProjectTotals)

        rollupEmptyActualsCore(LastActualPeriod, datatype, datafield, projtotals, byProjectTotals, totalCAes, byprojectCAes)

        Dim pid As Integer
        For pid = 0 To LastActualPeriod
            If datatype = valueType.typeCost Then
                AssignPeriodValue(pid, actualdata(pid), datatype, datafield, projtotals, CATasksToUpdate)
                If datafield = offsetConstantEnum.EVECalculatedRowOffEACEarly Then eacValue = eacValue + actualdata(pid)
            ElseIf datatype = valueType.typeWork Then
                AssignPeriodValue(pid, actualdata.ActualWork(pid), datatype, datafield, projtotals, CATasksToUpdate)
                If datafield = offsetConstantEnum.EVECalculatedRowOffEACEarly Then eacwValue = eacwValue + actualdata.ActualWork(pid)
            ElseIf datatype = valueType.typeQty Then
                AssignPeriodValue(pid, actualdata.ActualQty(pid), datatype, datafield, projtotals, CATasksToUpdate)
                If datafield = offsetConstantEnum.EVECalculatedRowOffEACEarly Then eacqValue = eacqValue + actualdata.ActualQty(pid)
            End If
        Next
    End Sub


    Public Sub rollupEmptyActualsCore(ByRef LastActualPeriod As Integer, ByRef datatype As valueType, ByRef dataField As offsetConstantEnum, ByRef projtotals As ProjectTotals, ByVal byProjectTotals As SortedDictionary(Of String, CATask), ByVal totalCAes As SortedDictionary(Of String, CATask), ByVal byprojectCAes As SortedDictionary(Of String, SortedDictionary(Of String, CATask)))
        Dim CATasksToUpdate As List(Of CATask) = PopulateCATotalCollection(totalCAes, byprojectCAes, byProjectTotals)

        Dim pid As Integer
        For pid = 0 To LastActualPeriod
            If dataField = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                'eacvalue will have been updated to original eac + sum of actuals. This is to avoid 
                'forecasting that the values will be at the end in early and all at the start of late. (That would be stupid)
                If datatype = valueType.typeCost Then
                    eacValue = eacValue - PeriodTotals.index(datatype, dataField, pid)
                ElseIf datatype = valueType.typeWork Then
                    eacwValue = eacwValue - PeriodTotals.index(datatype, dataField, pid)
                ElseIf datatype = valueType.typeQty Then
                    eacqValue = eacqValue - PeriodTotals.index(datatype, dataField, pid)
                End If
            End If
            ' Assigning 0 also takes the cleared amount out of the parents', project and CA
            ' totals.
            AssignPeriodValue(pid, 0, datatype, dataField, projtotals, CATasksToUpdate)
        Next
    End Sub

    ''' <summary>
    ''' Writes one period's share for a task; values are assigned, replacing what the period held.
    ''' The All* fields fan a single weight out to every row of that timeline, for each value kind
    ''' set in the dataType bit mask. Early and late cover BAC, BAC2, EAC and SP; baseline covers
    ''' BAC and SP; baseline 2 covers BAC2. Any other field writes value times dayFraction to that
    ''' one row.
    ''' </summary>
    Private Sub PopulateCalculatedValues(ByVal period As Integer, ByVal value As Double, ByVal dayFraction As Double, ByVal dataType As valueType, ByVal datafield As offsetConstantEnum, ByVal projTotals As ProjectTotals, ByVal CATasks As List(Of CATask))
        If datafield = offsetConstantEnum.AllEarly Then
            If ((dataType And valueType.typeCost) > 0) Then
                AssignPeriodValue(period, (bacValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AssignPeriodValue(period, (BAC2Value * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AssignPeriodValue(period, (eacValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
                AssignPeriodValue(period, (spValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPEarly, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AssignPeriodValue(period, (bacwValue * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AssignPeriodValue(period, (BACW2value * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AssignPeriodValue(period, (eacwValue * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AssignPeriodValue(period, (bacqValue * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AssignPeriodValue(period, (BACQ2value * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AssignPeriodValue(period, (eacqValue * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllLate Then
            If ((dataType And valueType.typeCost) > 0) Then
                AssignPeriodValue(period, (bacValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AssignPeriodValue(period, (BAC2Value * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AssignPeriodValue(period, (eacValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
                AssignPeriodValue(period, (spValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPLate, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AssignPeriodValue(period, (bacwValue * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AssignPeriodValue(period, (BACW2value * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AssignPeriodValue(period, (eacwValue * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AssignPeriodValue(period, (bacqValue * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AssignPeriodValue(period, (BACQ2value * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AssignPeriodValue(period, (eacqValue * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllBaseline Then
            If ((dataType And valueType.typeCost) > 0) Then
                AssignPeriodValue(period, (bacValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
                AssignPeriodValue(period, (spValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPBaseline, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AssignPeriodValue(period, (bacwValue * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AssignPeriodValue(period, (bacqValue * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllBaseline2 Then
            If ((dataType And valueType.typeCost) > 0) Then AssignPeriodValue(period, (BAC2Value * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
            If ((dataType And valueType.typeWork) > 0) Then AssignPeriodValue(period, (BACW2value * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
            If ((dataType And valueType.typeQty) > 0) Then AssignPeriodValue(period, (BACQ2value * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
        Else
            AssignPeriodValue(period, (value * dayFraction), dataType, datafield, projTotals, CATasks)
        End If
    End Sub
    ''' <summary>
    ''' Same as PopulateCalculatedValues, with each amount also scaled by percent, the share done or
    ''' still to do. Only the All* fields are handled; any other field writes nothing.
    ''' </summary>
    Private Sub PopulateCalculatedSplitValues(ByVal period As Integer, ByVal percent As Double, ByVal dayFraction As Double, ByVal dataType As valueType, ByVal datafield As offsetConstantEnum, ByVal projTotals As ProjectTotals, ByVal CATasks As List(Of CATask))
        If datafield = offsetConstantEnum.AllEarly Then
            If ((dataType And valueType.typeCost) > 0) Then
                AssignPeriodValue(period, (bacValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AssignPeriodValue(period, (BAC2Value * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AssignPeriodValue(period, (eacValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
                AssignPeriodValue(period, (spValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPEarly, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AssignPeriodValue(period, (bacwValue * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AssignPeriodValue(period, (BACW2value * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AssignPeriodValue(period, (eacwValue * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AssignPeriodValue(period, (bacqValue * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AssignPeriodValue(period, (BACQ2value * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AssignPeriodValue(period, (eacqValue * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllLate Then
            If ((dataType And valueType.typeCost) > 0) Then
                AssignPeriodValue(period, (bacValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AssignPeriodValue(period, (BAC2Value * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AssignPeriodValue(period, (eacValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
                AssignPeriodValue(period, (spValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPLate, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AssignPeriodValue(period, (bacwValue * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AssignPeriodValue(period, (BACW2value * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AssignPeriodValue(period, (eacwValue * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AssignPeriodValue(period, (bacqValue * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AssignPeriodValue(period, (BACQ2value * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AssignPeriodValue(period, (eacqValue * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllBaseline Then
            If ((dataType And valueType.typeCost) > 0) Then
                AssignPeriodValue(period, (bacValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
                AssignPeriodValue(period, (spValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPBaseline, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AssignPeriodValue(period, (bacwValue * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AssignPeriodValue(period, (bacqValue * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllBaseline2 Then
            If ((dataType And valueType.typeCost) > 0) Then AssignPeriodValue(period, (BAC2Value * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
            If ((dataType And valueType.typeWork) > 0) Then AssignPeriodValue(period, (BACW2value * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
            If ((dataType And valueType.typeQty) > 0) Then AssignPeriodValue(period, (BACQ2value * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
        End If
    End Sub

    ''' <summary>
    ''' Accumulating form of PopulateCalculatedValues, used where several profile segments land in
    ''' the same period. Its AllBaseline2 branch writes BAC2 into the baseline 2 row.
    ''' </summary>
    Private Sub addCalculatedValues(ByVal period As Integer, ByVal value As Double, ByVal dayFraction As Double, ByVal dataType As valueType, ByVal datafield As offsetConstantEnum, ByVal projTotals As ProjectTotals, ByVal CATasks As List(Of CATask))
        If datafield = offsetConstantEnum.AllEarly Then
            If ((dataType And valueType.typeCost) > 0) Then
                AddPeriodValue(period, (bacValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AddPeriodValue(period, (BAC2Value * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AddPeriodValue(period, (eacValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
                AddPeriodValue(period, (spValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPEarly, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AddPeriodValue(period, (bacwValue * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AddPeriodValue(period, (BACW2value * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AddPeriodValue(period, (eacwValue * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AddPeriodValue(period, (bacqValue * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AddPeriodValue(period, (BACQ2value * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AddPeriodValue(period, (eacqValue * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllLate Then
            If ((dataType And valueType.typeCost) > 0) Then
                AddPeriodValue(period, (bacValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AddPeriodValue(period, (BAC2Value * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AddPeriodValue(period, (eacValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
                AddPeriodValue(period, (spValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPLate, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AddPeriodValue(period, (bacwValue * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AddPeriodValue(period, (BACW2value * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AddPeriodValue(period, (eacwValue * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AddPeriodValue(period, (bacqValue * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AddPeriodValue(period, (BACQ2value * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AddPeriodValue(period, (eacqValue * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllBaseline Then
            If ((dataType And valueType.typeCost) > 0) Then
                AddPeriodValue(period, (bacValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
                AddPeriodValue(period, (spValue * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPBaseline, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AddPeriodValue(period, (bacwValue * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AddPeriodValue(period, (bacqValue * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllBaseline2 Then
            If ((dataType And valueType.typeCost) > 0) Then
                AddPeriodValue(period, (BAC2Value * dayFraction), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AddPeriodValue(period, (BACW2value * dayFraction), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AddPeriodValue(period, (BACQ2value * dayFraction), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
            End If
        Else
            AddPeriodValue(period, (value * dayFraction), dataType, datafield, projTotals, CATasks)
        End If
    End Sub
    ''' <summary>
    ''' Accumulating form of PopulateCalculatedSplitValues, used for the first remainder period,
    ''' which can share a period with the completed part.
    ''' </summary>
    Private Sub addCalculatedSplitValues(ByVal period As Integer, ByVal percent As Double, ByVal dayFraction As Double, ByVal dataType As valueType, ByVal datafield As offsetConstantEnum, ByVal projTotals As ProjectTotals, ByVal CATasks As List(Of CATask))
        If datafield = offsetConstantEnum.AllEarly Then
            If ((dataType And valueType.typeCost) > 0) Then
                AddPeriodValue(period, (bacValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AddPeriodValue(period, (BAC2Value * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AddPeriodValue(period, (eacValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
                AddPeriodValue(period, (spValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPEarly, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AddPeriodValue(period, (bacwValue * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AddPeriodValue(period, (BACW2value * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AddPeriodValue(period, (eacwValue * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AddPeriodValue(period, (bacqValue * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACEarly, projTotals, CATasks)
                AddPeriodValue(period, (BACQ2value * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Early, projTotals, CATasks)
                AddPeriodValue(period, (eacqValue * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACEarly, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllLate Then
            If ((dataType And valueType.typeCost) > 0) Then
                AddPeriodValue(period, (bacValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AddPeriodValue(period, (BAC2Value * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AddPeriodValue(period, (eacValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
                AddPeriodValue(period, (spValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPLate, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AddPeriodValue(period, (bacwValue * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AddPeriodValue(period, (BACW2value * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AddPeriodValue(period, (eacwValue * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AddPeriodValue(period, (bacqValue * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACLate, projTotals, CATasks)
                AddPeriodValue(period, (BACQ2value * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Late, projTotals, CATasks)
                AddPeriodValue(period, (eacqValue * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACLate, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllBaseline Then
            If ((dataType And valueType.typeCost) > 0) Then
                AddPeriodValue(period, (bacValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
                AddPeriodValue(period, (spValue * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPBaseline, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeWork) > 0) Then
                AddPeriodValue(period, (bacwValue * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
            End If
            If ((dataType And valueType.typeQty) > 0) Then
                AddPeriodValue(period, (bacqValue * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACBaseline, projTotals, CATasks)
            End If
        ElseIf datafield = offsetConstantEnum.AllBaseline2 Then
            If ((dataType And valueType.typeCost) > 0) Then AddPeriodValue(period, (BAC2Value * dayFraction * percent), valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
            If ((dataType And valueType.typeWork) > 0) Then AddPeriodValue(period, (BACW2value * dayFraction * percent), valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
            If ((dataType And valueType.typeQty) > 0) Then AddPeriodValue(period, (BACQ2value * dayFraction * percent), valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2, projTotals, CATasks)
        End If
    End Sub

    ''' <summary>
    ''' Spreads a value over firstdate..lastDate by days and returns the index of the last period
    ''' touched. If lastDate falls in an earlier period than firstdate, it returns ESlocal and
    ''' writes nothing. Period indexes count from projectstartdate.
    ''' </summary>
    Private Function CalculateValues(ByVal projectstartdate As Date, ByVal firstdate As Date, ByVal lastDate As Date, ByVal calculationType As periodCalculations, ByVal currentProfile As profile, ByVal Datatype As valueType, ByVal dataField As offsetConstantEnum, ByVal value As Double, ByVal projtotals As ProjectTotals, ByVal CATasks As List(Of CATask)) As Integer
        'This calculates the cost values
        Dim indexk As Integer
        Dim weight As Double
        Dim dayCount As Long
        Dim CalculatedLastIndex As Long
        Dim ESlocal As Integer
        Dim EFlocal As Integer

        Dim indexf As Integer
        Dim indexl As Integer
        Dim indexm As Integer
        Dim indexsub As Date
        Dim indexdayend As Date

        ESlocal = calculationType.calculateGap(projectstartdate, firstdate)
        EFlocal = calculationType.calculateGap(projectstartdate, lastDate)

        'Check that the lat < early else we have a problem
        If ESlocal > EFlocal Then
            Return ESlocal
        End If

        'Return the index of the last row calculated
        CalculateValues = EFlocal

        ' Inclusive day count, e.g. 1 when firstdate equals lastDate. The flat spread below is
        ' also used when both dates share a period, or when the span is under ten days, too short
        ' for ten profile segments. A non-flat profile name must come with a non-Nothing
        ' currentProfile, because the profile branch uses it.
        CalculatedLastIndex = DateDiff(DateInterval.Day, firstdate, lastDate, FirstDayOfWeek.Sunday) + 1

        'Check if the profile is "flat" or if the enddate and the startdate ar ein the same
        ' period. If they are then apply all the values to the EFlocal cell and return the 
        ' flat line.

        If profile_Renamed = "flat" Or ESlocal = EFlocal Or CalculatedLastIndex < 10 Then
            ' Flat weights are days in the period over total days. E.g. a 30-day task with 10 days
            ' in its first period and 20 in its last gets 10/30 and 20/30 of the value. Each
            ' period is written once, so assigning is enough.
            If ESlocal = EFlocal Then
                'EndSame ESLocal and EFLocal are in the same period calculate directly
                weight = 1
            Else
                'assign the first period a value
                weight = calculationType.daysLeftInPeriod(firstdate) / CalculatedLastIndex
            End If

            PopulateCalculatedValues(ESlocal, value, weight, Datatype, dataField, projtotals, CATasks)

            indexsub = firstdate

            'complete the values populated in all mid-periods
            For indexk = ESlocal + 1 To EFlocal - 1
                'move to the next perid
                indexsub = calculationType.StartOfNextPeriod(indexsub)
                'Work out the weight

                weight = calculationType.DaysInPeriod(indexsub) / CalculatedLastIndex
                'calculate its value
                PopulateCalculatedValues(indexk, value, weight, Datatype, dataField, projtotals, CATasks)
            Next


            'Complete the last period only if it doesn't occur in the first period
            If ESlocal <> EFlocal Then
                'Calcualte the value for the last day and then return
                'this will place the weight at the correct index in the array.
                weight = calculationType.daysPastInPeriod(lastDate) / CalculatedLastIndex
                PopulateCalculatedValues(EFlocal, value, weight, Datatype, dataField, projtotals, CATasks)

            End If
            Exit Function
        Else

            'Check if the profile is populated, if not just lump in the value
            'This is to deal with the situation where the first and last period are the
            ' same because they are part of the same year, yet they don't have the same
            ' period in the default pattern
            If currentProfile.getProfileType = profile.ProfileType.ProfileFirstDay Then
                ' First-day and last-day profiles put the whole value into the first or the last
                ' period.
                PopulateCalculatedValues(ESlocal, value, 1, Datatype, dataField, projtotals, CATasks)
                Exit Function
            ElseIf currentProfile.getProfileType = profile.ProfileType.ProfileLastDay Then
                PopulateCalculatedValues(EFlocal, value, 1, Datatype, dataField, projtotals, CATasks)
                Exit Function
            End If

            'Wish to apply the values in 10 percent increments.
            'Start by calculating the flat day by day
            For indexl = 0 To 9
                'indexdayend is the end of that segment
                indexdayend = DateAdd(DateInterval.Day, CDbl(Fix((indexl + 1) * ((CDbl(DateDiff(DateInterval.Day, firstdate, lastDate, FirstDayOfWeek.Sunday) + 1) / 10)))) - 1, firstdate)

                'indexsub is a temporary storage for all values within the segment
                indexsub = DateAdd(DateInterval.Day, CDbl(Fix(indexl * (CDbl(DateDiff(DateInterval.Day, firstdate, lastDate, FirstDayOfWeek.Sunday) + 1) / 10))), firstdate)
                'number of days between the two
                dayCount = DateDiff(DateInterval.Day, indexsub, indexdayend, FirstDayOfWeek.Sunday) + 1
                'chec to ee if the two dates occur in the same period - Work out their index
                indexf = calculationType.calculateGap(projectstartdate, indexsub)
                ' The span is cut into ten segments of near-equal length: segment k runs from day
                ' Fix(k*n/10) to day Fix((k+1)*n/10) - 1. E.g. a 25-day task gives segments of 2,
                ' 3, 2, 3 ... days. Segment k carries ProfileFraction(k) of the value, shared over
                ' the periods it touches by day count.
                indexk = calculationType.calculateGap(projectstartdate, indexdayend)

                ' Values are added because neighbouring segments can fall in the same period. This
                ' relies on the task's rows starting at zero, which transpose ensures by clearing
                ' them first.
                If indexf = indexk Then
                    'The two values share the same early date then we have the simple code
                    weight = currentProfile.ProfileFraction(indexl)
                Else
                    'The weigth will be the left over days within the period divided by
                    'the total number of days in the period
                    weight = calculationType.daysLeftInPeriod(indexsub) / dayCount * currentProfile.ProfileFraction(indexl)
                    'Since we are only populating a single day no need to enter a loop
                    'Just perform a simgle calculation.
                End If
                'Replace what was originally an enumeration which repeated across all periods

                addCalculatedValues(indexf, value, weight, Datatype, dataField, projtotals, CATasks)

                'Now complete the mid-period values
                For indexm = indexf + 1 To indexk - 1
                    'move onto the next period.
                    indexsub = calculationType.StartOfNextPeriod(indexsub)
                    weight = CDbl(calculationType.DaysInPeriod(indexsub)) / CDbl(dayCount) * currentProfile.ProfileFraction(indexl)
                    'Calculates the values
                    addCalculatedValues(indexm, value, weight, Datatype, dataField, projtotals, CATasks)
                Next

                'we do the final period calculation separatly because the daypasrInPeriod is measured
                'from the start of the day on the last date(todate)
                If indexf <> indexk Then
                    weight = CDbl(calculationType.daysPastInPeriod(indexdayend)) / CDbl(dayCount) * currentProfile.ProfileFraction(indexl)
                    addCalculatedValues(indexk, value, weight, Datatype, dataField, projtotals, CATasks)
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Splits the spread at the status date. The completed share (RealPercentComplete*) goes over
    ''' firstTaskdate..StatusDate, and the rest (1 - share) over the day after
    ''' StatusDate..lastTaskDate, each by day count. E.g. a 30-day task, status on day 10, 40% cost
    ''' complete and BAC 1000: 400 over the first 10 days and 600 over the last 20. Returns the last
    ''' period index.
    ''' </summary>
    Private Function CalculateSplitValues(ByVal projectstartdate As Date, ByVal firstTaskdate As Date, ByVal lastTaskDate As Date, ByVal StatusDate As Date, ByVal calculationType As periodCalculations, ByVal currentProfile As profile, ByVal Datatype As valueType, ByVal dataField As offsetConstantEnum, ByVal projtotals As ProjectTotals, ByVal CATasks As List(Of CATask)) As Integer
        'This calculates the cost values

        Dim indexk As Integer
        Dim weight As Double
        Dim dayCount As Long
        Dim CalculatedLastIndex As Long

        Dim indexeal As Integer
        Dim indexer As Integer
        Dim indexman As Integer

        Dim indexl As Long
        Dim indexsub As Date

        indexeal = calculationType.calculateGap(projectstartdate, firstTaskdate)
        indexer = calculationType.calculateGap(projectstartdate, lastTaskDate)
        indexman = calculationType.calculateGap(projectstartdate, StatusDate)

        CalculateSplitValues = indexer

        CalculatedLastIndex = DateDiff(DateInterval.Day, firstTaskdate, lastTaskDate, FirstDayOfWeek.Sunday) + 1
        dayCount = DateDiff(DateInterval.Day, firstTaskdate, StatusDate, FirstDayOfWeek.Sunday) + 1
        ' Days from the day after the status date to the end. When the status date is the last
        ' day, indexer equals indexman, so the remainder goes whole into one period and indexl is
        ' never divided by.
        indexl = DateDiff(DateInterval.Day, DateAdd(DateInterval.Day, 1, StatusDate), lastTaskDate, FirstDayOfWeek.Sunday) + 1

        If indexeal = indexman Then
            weight = 1
        Else
            'assign the first period a value
            weight = calculationType.daysLeftInPeriod(firstTaskdate) / dayCount
        End If
        'Note that weight(0) is given an incorrect value because the period (0) is being
        'processe twice. This could be avoided but probably isn't worth the effort
        If Datatype = valueType.typeAll Or Datatype = valueType.typeCost Then PopulateCalculatedSplitValues(indexeal, RealPercentCompleteC, weight, valueType.typeCost, dataField, projtotals, CATasks)
        If Datatype = valueType.typeAll Or Datatype = valueType.typeWork Then PopulateCalculatedSplitValues(indexeal, RealPercentCompleteW, weight, valueType.typeWork, dataField, projtotals, CATasks)
        If Datatype = valueType.typeAll Or Datatype = valueType.typeQty Then PopulateCalculatedSplitValues(indexeal, RealPercentCompleteQ, weight, valueType.typeQty, dataField, projtotals, CATasks)
        indexsub = firstTaskdate

        'complete the values populated in all mid-periods
        For indexk = indexeal + 1 To indexman - 1
            'move to the next perid
            indexsub = calculationType.StartOfNextPeriod(indexsub)
            'Work out the weight
            weight = calculationType.DaysInPeriod(indexsub) / dayCount
            'calculate its value
            If Datatype = valueType.typeAll Or Datatype = valueType.typeCost Then PopulateCalculatedSplitValues(indexk, RealPercentCompleteC, weight, valueType.typeCost, dataField, projtotals, CATasks)
            If Datatype = valueType.typeAll Or Datatype = valueType.typeWork Then PopulateCalculatedSplitValues(indexk, RealPercentCompleteW, weight, valueType.typeWork, dataField, projtotals, CATasks)
            If Datatype = valueType.typeAll Or Datatype = valueType.typeQty Then PopulateCalculatedSplitValues(indexk, RealPercentCompleteQ, weight, valueType.typeQty, dataField, projtotals, CATasks)
        Next

        'Complete the final period
        If indexeal <> indexman Then
            'Calcualte the value for the last day and then return
            'this will place the weight at the correct index in the array.
            weight = calculationType.daysPastInPeriod(StatusDate) / dayCount

            If Datatype = valueType.typeAll Or Datatype = valueType.typeCost Then PopulateCalculatedSplitValues(indexman, RealPercentCompleteC, weight, valueType.typeCost, dataField, projtotals, CATasks)
            If Datatype = valueType.typeAll Or Datatype = valueType.typeWork Then PopulateCalculatedSplitValues(indexman, RealPercentCompleteW, weight, valueType.typeWork, dataField, projtotals, CATasks)
            If Datatype = valueType.typeAll Or Datatype = valueType.typeQty Then PopulateCalculatedSplitValues(indexman, RealPercentCompleteQ, weight, valueType.typeQty, dataField, projtotals, CATasks)
        End If

        'At this point the completed section is dealt with.
        'Now we need to start allocating the rest of the spend between all period
        '(the uncompleted bit) 
        'First set up the basic start dates and terms for the calculation
        'check for when the start date of the second bit is within the early or late time period
        'Handle the situation where only a days worth of work is lurking at the end of the period
        'This is the conditional statement of modifying the dateadd function
        Dim index As Integer
        ' The remainder's first period is added rather than assigned, because it can be the status
        ' period that already holds part of the completed share.
        If indexer = indexman Then
            weight = 1
        Else
            'assign the first period a value
            weight = calculationType.daysLeftInPeriod(DateAdd(DateInterval.Day, 1, StatusDate)) / CDbl(indexl)
        End If
        'checks if a terms figure gets you into the next period
        'Note that if you wish to be paid one month after a task is completed then
        'you always get paid next month. Not this month.
        If calculationType.daysLeftInPeriod(StatusDate) = 1 Then
            ' A status date on the last day of its period starts the remainder in the next period.
            index = indexman + 1
        Else
            index = indexman
        End If

        indexsub = DateAdd(DateInterval.Day, 1, StatusDate)

        'Replace what was originally an enumeration which repeated across all periods
        If Datatype = valueType.typeAll Or Datatype = valueType.typeCost Then addCalculatedSplitValues(index, 1 - RealPercentCompleteC, weight, valueType.typeCost, dataField, projtotals, CATasks)
        If Datatype = valueType.typeAll Or Datatype = valueType.typeWork Then addCalculatedSplitValues(index, 1 - RealPercentCompleteW, weight, valueType.typeWork, dataField, projtotals, CATasks)
        If Datatype = valueType.typeAll Or Datatype = valueType.typeQty Then addCalculatedSplitValues(index, 1 - RealPercentCompleteQ, weight, valueType.typeQty, dataField, projtotals, CATasks)
        'Replace what was originally an enumeration which repeated across all periods
        'complete the values populated in all mid-periods
        For indexk = index + 1 To indexer - 1 'Note that above we have completed all arrays at location indexk so the second lot of indexes must be constant
            'move to the next perid
            indexsub = calculationType.StartOfNextPeriod(indexsub)
            'Work out the weight
            weight = calculationType.DaysInPeriod(indexsub) / CDbl(indexl)
            'calculate its values
            If Datatype = valueType.typeAll Or Datatype = valueType.typeCost Then PopulateCalculatedSplitValues(indexk, 1 - RealPercentCompleteC, weight, valueType.typeCost, dataField, projtotals, CATasks)
            If Datatype = valueType.typeAll Or Datatype = valueType.typeWork Then PopulateCalculatedSplitValues(indexk, 1 - RealPercentCompleteW, weight, valueType.typeWork, dataField, projtotals, CATasks)
            If Datatype = valueType.typeAll Or Datatype = valueType.typeQty Then PopulateCalculatedSplitValues(indexk, 1 - RealPercentCompleteQ, weight, valueType.typeQty, dataField, projtotals, CATasks)
        Next

        'Complete the last period only if the index is not the same
        If indexman <> indexer Then
            'Calcualte the value for the last day and then return
            'this will place the weight at the correct index in the array.
            weight = calculationType.daysPastInPeriod(lastTaskDate) / CDbl(indexl)

            If Datatype = valueType.typeAll Or Datatype = valueType.typeCost Then PopulateCalculatedSplitValues(indexer, 1 - RealPercentCompleteC, weight, valueType.typeCost, dataField, projtotals, CATasks)
            If Datatype = valueType.typeAll Or Datatype = valueType.typeWork Then PopulateCalculatedSplitValues(indexer, 1 - RealPercentCompleteW, weight, valueType.typeWork, dataField, projtotals, CATasks)
            If Datatype = valueType.typeAll Or Datatype = valueType.typeQty Then PopulateCalculatedSplitValues(indexer, 1 - RealPercentCompleteQ, weight, valueType.typeQty, dataField, projtotals, CATasks)
        End If
    End Function
    ''' <summary>
    ''' Spreads this task's values over the early, late, baseline and baseline 2 timelines. It then
    ''' recurses into the child and, for a first child, the sibling chain, and returns the highest
    ''' period index written in that part of the tree. Siblings receive NewParent and the child
    ''' receives this task, so parent links point at the real parent for AddSummaryPeriodValue.
    ''' </summary>
    Public Function CalculateData(ByVal CalculationType As periodCalculations, ByVal projectStartDate As Date,
                                  ByVal projectStatusDate As Date, ByVal options As CalculationOptions,
                                  ByRef taskCount As Integer, ByRef projtotals As ProjectTotals,
                                  ByRef byProjectTotals As SortedDictionary(Of String, CATask),
                                  ByRef CACollection As SortedDictionary(Of String, CATask),
                                  ByRef CAByProject As SortedDictionary(Of String, SortedDictionary(Of String, CATask)),
                                  NewParent As task,
                                  ByVal progressBar As System.Windows.Forms.ProgressBar,
                                  ByVal progressLoadDataPercent As Integer,
                                  ByVal progressTotalRows As Integer) As Integer
        'This function performs all required calculations for baseline and EAC
        Dim childLastDays As Integer
        Dim taskLastDays As Integer
        Dim CATasksToUpdate As List(Of CATask)

        childLastDays = 0
        parent = NewParent
        'attempt to perform the calculations on this row.
        If Not Summary And Not selfIsExcluded Or ToBeCalculated Then
            ' Runs for included leaf rows and for any row with ToBeCalculated set; the test above
            ' parses as (Not Summary And Not selfIsExcluded) Or ToBeCalculated. The calculation's
            ' date ranges are widened to cover this task.
            Dim calc As Calculation = getCalc()
            calc.updateStartDate(StartDate, valueType.typeCost)
            calc.updateEndDate(EndDate, valueType.typeCost)
            calc.updateLateStartDate(lateStartDate, valueType.typeCost)
            calc.updateLateEndDate(lateEndDate, valueType.typeCost)
            calc.updateBaselineStartDate(baselineStartDate, valueType.typeCost)
            calc.updateBaselineEndDate(baselineEndDate, valueType.typeCost)
            calc.updateBaseline2StartDate(baseline2StartDate, valueType.typeCost)
            calc.updateBaseline2EndDate(baseline2EndDate, valueType.typeCost)

            calc.updateStartDate(StartDate, valueType.typeWork)
            calc.updateEndDate(EndDate, valueType.typeWork)
            calc.updateLateStartDate(lateStartDate, valueType.typeWork)
            calc.updateLateEndDate(lateEndDate, valueType.typeWork)
            calc.updateBaselineStartDate(baselineStartDate, valueType.typeWork)
            calc.updateBaselineEndDate(baselineEndDate, valueType.typeWork)
            calc.updateBaseline2StartDate(baseline2StartDate, valueType.typeWork)
            calc.updateBaseline2EndDate(baseline2EndDate, valueType.typeWork)

            calc.updateStartDate(StartDate, valueType.typeQty)
            calc.updateEndDate(EndDate, valueType.typeQty)
            calc.updateLateStartDate(lateStartDate, valueType.typeQty)
            calc.updateLateEndDate(lateEndDate, valueType.typeQty)
            calc.updateBaselineStartDate(baselineStartDate, valueType.typeQty)
            calc.updateBaselineEndDate(baselineEndDate, valueType.typeQty)
            calc.updateBaseline2StartDate(baseline2StartDate, valueType.typeQty)
            calc.updateBaseline2EndDate(baseline2EndDate, valueType.typeQty)

            Dim currentProfile As profile
            ' Same rule as in transpose: only "flat" may have a Nothing profile.
            If profile_Renamed <> "flat" Then
                Dim profileList As New Profiles
                currentProfile = profileList(profile_Renamed)
            Else
                currentProfile = Nothing
            End If

            'increment the task counter
            taskCount = taskCount + 1

            'likely to transpose all the data for this task so ignore the self excluded flag and
            'just check the summary.
            Calculated = True
            ' Marked before spreading, so the task is written out and the later transpose and
            ' rollups accept it.
            UseTask = True
            CATasksToUpdate = PopulateCATotalCollection(CACollection, CAByProject, byProjectTotals)

            'calculate ES, EF, LF and LS dates
            If options.PercentComplete And projectStatusDate <= EndDate() And projectStatusDate >= StartDate() Then
                ' The percent-complete split is used only when the status date falls within that
                ' timeline's own dates. The baseline timelines also need PVPercent.
                taskLastDays = CalculateSplitValues(projectStartDate, StartDate(), EndDate(), projectStatusDate, CalculationType, currentProfile, valueType.typeAll, offsetConstantEnum.AllEarly, projtotals, CATasksToUpdate)
            Else
                taskLastDays = CalculateValues(projectStartDate, StartDate(), EndDate(), CalculationType, currentProfile, valueType.typeAll, offsetConstantEnum.AllEarly, 0, projtotals, CATasksToUpdate)
            End If
            If taskLastDays > childLastDays Then childLastDays = taskLastDays

            If options.PercentComplete And projectStatusDate <= lateEndDate() And projectStatusDate >= lateStartDate() Then
                'If the user has requested and we have percent complete data use it
                taskLastDays = CalculateSplitValues(projectStartDate, lateStartDate(), lateEndDate(), projectStatusDate, CalculationType, currentProfile, valueType.typeAll, offsetConstantEnum.AllLate, projtotals, CATasksToUpdate)
            Else
                taskLastDays = CalculateValues(projectStartDate, lateStartDate(), lateEndDate(), CalculationType, currentProfile, valueType.typeAll, offsetConstantEnum.AllLate, 0, projtotals, CATasksToUpdate)
            End If
            If taskLastDays > childLastDays Then childLastDays = taskLastDays

            If options.PercentComplete And options.PVPercent And projectStatusDate <= baselineEndDate() And projectStatusDate >= baselineStartDate() Then
                taskLastDays = CalculateSplitValues(projectStartDate, baselineStartDate(), baselineEndDate(), projectStatusDate, CalculationType, currentProfile, valueType.typeAll, offsetConstantEnum.AllBaseline, projtotals, CATasksToUpdate)
            Else
                taskLastDays = CalculateValues(projectStartDate, baselineStartDate(), baselineEndDate(), CalculationType, currentProfile, valueType.typeAll, offsetConstantEnum.AllBaseline, 0, projtotals, CATasksToUpdate)
            End If

            If taskLastDays > childLastDays Then childLastDays = taskLastDays

            If options.PercentComplete And options.PVPercent And projectStatusDate <= baseline2EndDate() And projectStatusDate >= baseline2StartDate() Then
                taskLastDays = CalculateSplitValues(projectStartDate, baseline2StartDate(), baseline2EndDate(), projectStatusDate, CalculationType, currentProfile, valueType.typeAll, offsetConstantEnum.AllBaseline2, projtotals, CATasksToUpdate)
            Else
                taskLastDays = CalculateValues(projectStartDate, baseline2StartDate(), baseline2EndDate(), CalculationType, currentProfile, valueType.typeAll, offsetConstantEnum.AllBaseline2, 0, projtotals, CATasksToUpdate)
            End If

            If taskLastDays > childLastDays Then childLastDays = taskLastDays

            If progressBar IsNot Nothing Then
                Dim tskProgress = (taskCount / progressTotalRows) * (100 - progressLoadDataPercent)
                Dim percentage = CInt(tskProgress + progressLoadDataPercent)
                progressBar.Value = percentage
            End If
        End If
        'Pass control to child if it exists.

        If Child IsNot Nothing Then
            Dim i As Integer
            i = Child.CalculateData(CalculationType, projectStartDate, projectStatusDate, options, taskCount, projtotals, byProjectTotals, CACollection, CAByProject, Me, progressBar, progressLoadDataPercent, progressTotalRows)
            If i > childLastDays Then childLastDays = i
        End If

        'Now investigate any siblings
        'Continue the siblings until we retrun to the root of the tree
        If Not isSibling Then
            Dim i As task
            Dim i2 As task
            i = GetSibling()
            While Not i Is Nothing
                i2 = i
                Dim i3 As Integer
                i3 = i2.CalculateData(CalculationType, projectStartDate, projectStatusDate, options, taskCount, projtotals, byProjectTotals, CACollection, CAByProject, NewParent, progressBar, progressLoadDataPercent, progressTotalRows)
                If i3 > childLastDays Then childLastDays = i3
                i = i2.GetSibling
            End While
        End If

        Return childLastDays
    End Function

    ''' <summary>
    ''' Builds the difference list newest first: item 1 alone, then "B and A", then "C, B and A".
    ''' number is the count including NewString.
    ''' </summary>
    Protected Function JoinStrings(ByRef FullString As String, ByRef NewString As String, ByRef number As Integer) As String
        If number = 1 Then
            Return NewString
        End If
        If number = 2 Then
            Return NewString & " and " & FullString
        End If
        Return NewString & ", " & FullString
    End Function

    ''' <summary>
    ''' Sets a period to an absolute value by adding the difference, because the parents', project
    ''' and CA totals can only be adjusted. E.g. stored 30 and new value 50: 20 is added everywhere.
    ''' </summary>
    Protected Sub AssignPeriodValue(ByVal period As Integer, ByVal value As Double, ByVal dataType As valueType, ByVal DataField As offsetConstantEnum, ByVal ProjTotals As ProjectTotals, ByVal CATasks As List(Of CATask))
        'First find the difference beteen the value required and the existing value
        Dim update As Double
        update = value - PeriodTotals.index(dataType, DataField, period)
        'Add the update value in.
        AddPeriodValue(period, update, dataType, DataField, ProjTotals, CATasks)
    End Sub


    ''' <summary>
    ''' Must run after the values are spread, because ChildTotals is filled only as values are
    ''' added.
    ''' </summary>
    Public Sub performWBSRollup()
        'This takes all children and makes their parent the summary of them.
        'It is implemented before the actuals routine as this routine uses the rolled up
        'values
        If Level = rollupLevel Then
            Summary = False 'we need to make this into a copy of its children
            UseTask = True
            ' The rollup-level task now reports its subtree's values. Those include its own,
            ' because AddPeriodValue adds a task's own values to its ChildTotals too.
            PeriodTotals = ChildTotals 'This copies everything, so values for forcasts etc will also be adjusted
            myHasCost = myChildrenHaveCost
            myHasWork = myChildrenHaveWork
            myHasQty = myChildrenHaveQty
            myHasSP = myChildrenHaveSP
        End If

        ' Tasks below the rollup level stay in the tree but are no longer written out.
        If rollupLevel > -1 And Level > rollupLevel Then
            'This wont be used later so ignore all data. Set the useTask flag to false
            UseTask = False
        End If

        'Check the child and siblibgs. They may also have the level problem so we must
        'run the function the same on them too.
        If Child IsNot Nothing Then
            Child.performWBSRollup()
        End If
        If Not isSibling Then
            Dim i As task
            Dim i2 As task
            i = GetSibling()
            While Not i Is Nothing
                i2 = i
                i = i2.GetSibling
                i2.performWBSRollup()
            End While
        End If
    End Sub

    ''' <summary>
    ''' Walks up from this task to the root, adding the value to each ChildTotals, and records which
    ''' kinds appear with a non-zero value. Because AddPeriodValue calls it on the task itself,
    ''' ChildTotals holds the task's own values plus all of its descendants'.
    ''' </summary>
    Protected Sub AddSummaryPeriodValue(ByVal period As Integer, ByVal value As Double, ByVal dataType As valueType, ByVal DataField As offsetConstantEnum)
        'This routine builds up the ChildTotals array which is used to move the tasks spend
        'up to their parent in the event that the parent is deleted.

        If Not myChildrenHaveCost And (dataType = valueType.typeCost) And Not isZero(value) Then myChildrenHaveCost = True
        If Not myChildrenHaveWork And (dataType = valueType.typeWork) And Not isZero(value) Then myChildrenHaveWork = True
        If Not myChildrenHaveQty And (dataType = valueType.typeQty) And Not isZero(value) Then myChildrenHaveQty = True
        If Not myChildrenHaveSP And (DataField = offsetConstantEnum.EVECalculatedRowOffSPBaseline Or DataField = offsetConstantEnum.EVECalculatedRowOffSPEarly Or DataField = offsetConstantEnum.EVECalculatedRowOffSPLate) And Not isZero(value) Then myChildrenHaveSP = True

        ChildTotals.adjustvalue(dataType, DataField, period, value)
        If parent IsNot Nothing Then
            parent.AddSummaryPeriodValue(period, value, dataType, DataField)
        End If

    End Sub

    ''' <summary>
    ''' The single path by which a period value changes. This task's PeriodTotals, the ChildTotals
    ''' of the task and every ancestor, the project totals and each CA aggregate all move by the
    ''' same amount, so they stay in step. Has* flags are only turned on here, never off. A Nothing
    ''' ProjTotals or CATasks is skipped.
    ''' </summary>
    Protected Sub AddPeriodValue(ByVal period As Integer, ByVal value As Double, ByVal dataType As valueType, ByVal DataField As offsetConstantEnum, ByVal ProjTotals As ProjectTotals, ByVal CATasks As List(Of CATask))

        If hasCost = False And (dataType = valueType.typeCost) And Not isZero(value) Then myHasCost = True
        If hasWork = False And (dataType = valueType.typeWork) And Not isZero(value) Then myHasWork = True
        If hasQty = False And (dataType = valueType.typeQty) And Not isZero(value) Then myHasQty = True
        If hasSP = False And (DataField = offsetConstantEnum.EVECalculatedRowOffSPBaseline Or DataField = offsetConstantEnum.EVECalculatedRowOffSPEarly Or DataField = offsetConstantEnum.EVECalculatedRowOffSPLate) And Not isZero(value) Then myHasSP = True

        If PeriodTotals IsNot ChildTotals Then PeriodTotals.adjustvalue(dataType, DataField, period, value)
        AddSummaryPeriodValue(period, value, dataType, DataField)

        If ProjTotals IsNot Nothing Then
            ProjTotals.adjustvalue(dataType, DataField, period, value)
        End If
        If CATasks IsNot Nothing Then
            Dim cat As CATask
            For Each cat In CATasks
                cat.addNewValue(period, value, dataType, DataField)
            Next
        End If
    End Sub

    'The following code implements all interfaces for year and therefore must be shadowed in objects that inherit from year
    Protected Overrides Function AV(period As Integer, datatype As valueType) As Double
        ' An approved variation counts in full in every period from the task's start period on.
        ' Unapproved variations, and tasks without one, report 0.
        If Variation = VariationType.Approved AndAlso period >= getCalc.getperiodfordate(StartDate) Then
            Select Case datatype
                Case valueType.typeCost : Return CostVariation
                Case valueType.typeSP : Return SPVariation
                Case valueType.typeWork : Return WorkVariation
                Case valueType.typeQty : Return QtyVariation
            End Select
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Writes AV for StartPeriod..endPeriod into consecutive cells along the row from Startcell,
    ''' then formats them as cost whatever the datatype. Nothing is written when StartPeriod is
    ''' after endPeriod.
    ''' </summary>
    Public Overrides Sub PrintAV(datatype As valueType, StartPeriod As Integer, endPeriod As Integer, Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim column As Integer
        Dim row As Integer
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim i As Integer
        Dim curcolumn As Integer

        column = Startcell.Column
        row = Startcell.Row
        sheet = CType(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)

        For i = StartPeriod To endPeriod
            curcolumn = column + i - StartPeriod
            CType(sheet.Cells(row, curcolumn), Microsoft.Office.Interop.Excel.Range).Value = AV(i, datatype)
        Next
        If StartPeriod <= endPeriod Then FormatRange(sheet.Range(Startcell, sheet.Cells(row, curcolumn)), valueType.typeCost)
    End Sub
End Class
