' Groups tasks, actuals and management reserve into a tree of Grouping nodes, one tree level per
' grouping field, and reports per-period earned-value figures for each node into Excel rows. Tasks
' enter through addtask at the root. Each node adds the task's totals to its own and then passes
' the task to a child keyed by getcode, creating that child the first time the key appears.
' prepareForUse then routes actuals and reserve down the same tree and overwrites the early
' periods with historical figures. BAC, EAC, SP, end dates and critical-task counts use historical
' data wherever the node's ancestor chain allows it, and fall back to the base class otherwise.
' Commitment values come from one of three sources chosen by flags fixed in the constructor: the
' node itself, its children, or hidden per-CA groups.
Imports Microsoft.VisualStudio.Tools.Applications
Imports Microsoft.Office.Tools.Excel
''' <summary>
''' One node of the grouping tree. The root has groupingLevel 0 and no ParentGrouping. Each child
''' stands for one distinct code of its parent's GroupChildrenBy field, so the path from the root
''' fixes one code per level. The code fields (CA, OBS, Project and the rest) are copied from the
''' parent, so every node carries the codes of all its ancestors as well as its own.
''' </summary>
Friend Class Grouping
    Inherits PeriodDataBase
    ''' <summary>
    ''' The field this node's own code belongs to, that is, the field its parent split on. The
    ''' historical, escalation, commitment and index-printing decisions below all test this value.
    ''' </summary>
    Public ParentGroupsBy As CAfieldType
    ''' <summary>
    ''' The field used to split this node's children, popped from the grouping stack in the
    ''' constructor. None marks a leaf: tasks stop in lostTasks and actuals add only to the totals.
    ''' Task keeps tasks directly in childTasks and actuals in childActuals.
    ''' </summary>
    Protected GroupChildrenBy As CAfieldType
    ''' <summary>
    ''' The grouping levels still below this node after the pop. It is handed unchanged to every
    ''' child constructor, which copies it before popping, so siblings never disturb each other's
    ''' stack. It stays Nothing when the incoming stack was empty.
    ''' </summary>
    Protected MyChildGrouping As Stack(Of CAfieldType)
    ''' <summary>
    ''' Passed unchanged to every child and hidden group created by this node.
    ''' </summary>
    Protected MyFile As evefile
    ''' <summary>
    ''' Every management-reserve array routed through this node. accumulateMangementReserve keeps
    ''' these so it can rebuild the per-period sums on demand.
    ''' </summary>
    Protected ManagementReserveRP As New List(Of NonZeroArray(Of ManagementReserveItem))
    ''' <summary>
    ''' Period-indexed sums of the amount of every reserve array in ManagementReserveRP.
    ''' accumulateMangementReserve fills it and MR reads it.
    ''' </summary>
    Protected ManagementReserveCum As New NonZeroArray(Of Double)
    ''' <summary>
    ''' Set by each addManagementReserve call and cleared after accumulation, so MR re-sums only
    ''' when it is True.
    ''' </summary>
    Protected ManagementReserveDirty As Boolean = False
    Protected ManagementReserveData As Boolean = False
    ''' <summary>
    ''' True only on the nodes where reserve routing stopped descending. hasManagementReserve
    ''' reports this flag, so a node that merely passed reserve down to a child reports False.
    ''' </summary>
    Protected ManagementReserveFinal As Boolean = False
    ''' <summary>
    ''' Memo of EVj results keyed by data type, period, early flag and ESDate ticks. Nothing in this
    ''' class removes entries.
    ''' </summary>
    Protected EVj_cache As New Dictionary(Of String, Double)
    Protected finished As Boolean = False
    ''' <summary>
    ''' Depth in the tree: 0 at the root, and the parent's level plus one for each child. Historical
    ''' lookups treat level 0 as whole-project data, and the ancestor walks stop when they reach it.
    ''' </summary>
    Public groupingLevel As Integer
    ''' <summary>
    ''' The key this node was stored under in its parent's children, as produced by getcode,
    ''' getActualcode or getManagementReservecode.
    ''' </summary>
    Public myCode As String
    ''' <summary>
    ''' When True, GroupDescription shows "code - description"; otherwise it shows only the code.
    ''' </summary>
    Protected HasDescription As Boolean
    ''' <summary>
    ''' Whether historical figures may replace calculated ones at this node. The constructor sets it
    ''' from the level and DataType, and a level-1 child also sets it on its parent. When False,
    ''' ApplyHistorical, the historical overrides and the variance Print methods do nothing or defer
    ''' to the base class.
    ''' </summary>
    Public canDoHistorical As Boolean = False
    ''' <summary>
    ''' True under a level-1 Project node, and inherited by CA, awarded, committed and contract-type
    ''' descendants. It decides whether CA-level historical lookups pass the Project code or an
    ''' empty project key.
    ''' </summary>
    Public HistoricaIncludesProject As Boolean = False
    ''' <summary>
    ''' True when this node's children can work out commitments, so ACOM, PCOM and SCOM sum over the
    ''' children.
    ''' </summary>
    Public ChildrenCanCalculateCom As Boolean = False
    ''' <summary>
    ''' True only for CA groups. Commitments are then taken from the base class on this node's own
    ''' totals.
    ''' </summary>
    Public CanCalculateCom As Boolean = False
    ''' <summary>
    ''' True when neither this node nor its children can work out commitments. Tasks are then also
    ''' copied into per-CA hiddenTasks groups, and commitments are summed from those groups.
    ''' </summary>
    Public GatherChildCom As Boolean = False
    ''' <summary>
    ''' Which ancestor levels supply historical keys: a project code, a CA code, both, or none.
    ''' </summary>
    Private Enum HistoricalType
        project
        CA
        projectCA
        None
    End Enum
    ''' <summary>
    ''' Walks from this node up to, but not including, the root, checking each level's
    ''' ParentGroupsBy and recording whether Project and CA levels occur. Committed, awarded and
    ''' contract-type levels are accepted only if a CA level was already passed lower down; any
    ''' other field ends the walk with None. For example, in Awarded &gt; CA the CA node finds CA,
    ''' then Awarded, and returns CA. In CA &gt; Awarded the Awarded node meets Awarded before any
    ''' CA and returns None.
    ''' </summary>
    Private Function HistoryType() As HistoricalType
        Dim gothistorcalProject As Boolean = False
        Dim GothistoricalCA As Boolean = False
        Dim currentGroup As Grouping

        ' A node that was never marked historical skips the walk entirely.
        If Not canDoHistorical Then Return HistoricalType.None

        currentGroup = Me

        Do While currentGroup.groupingLevel > 0
            If currentGroup.ParentGroupsBy = CAfieldType.Project Then ' its project
                gothistorcalProject = True
            ElseIf currentGroup.ParentGroupsBy = CAfieldType.CA Then
                GothistoricalCA = True
            ElseIf currentGroup.ParentGroupsBy = CAfieldType.Awarded Or currentGroup.ParentGroupsBy = CAfieldType.Comitted Or currentGroup.ParentGroupsBy = CAfieldType.ContractType Then
                If Not GothistoricalCA Then
                    Return HistoricalType.None
                End If
            Else
                Return HistoricalType.None
            End If
            currentGroup = currentGroup.ParentGrouping
        Loop
        'if I get here we have a historical situation
        If gothistorcalProject And GothistoricalCA Then
            Return HistoricalType.projectCA
        ElseIf gothistorcalProject Then
            Return HistoricalType.project
        ElseIf GothistoricalCA Then
            Return HistoricalType.CA
        End If
        Return HistoricalType.None
    End Function
    ''' <summary>
    ''' True when this node or any descendant is a CA group. It searches the children depth-first
    ''' and stops at the first match. The escalation Print methods use it to leave a row blank when
    ''' there is no CA in that part of the tree.
    ''' </summary>
    Private Function canDoEscalation() As Boolean
        If ParentGroupsBy = CAfieldType.CA Then Return True
        If children.Count <> 0 Then
            For Each currentGroup As Grouping In children.Values
                If currentGroup.canDoEscalation Then Return True
            Next
        End If
        Return False
    End Function
    ''' <summary>
    ''' Reports ManagementReserveFinal, not ManagementReserveData, so only the node where reserve
    ''' routing stopped answers True.
    ''' </summary>
    Public ReadOnly Property hasManagementReserve() As Boolean
        Get
            Return ManagementReserveFinal
        End Get
    End Property
    ''' <summary>
    ''' Returns the code of the nearest level at or above this node that is grouped by CA, stopping
    ''' before the root. It throws when the node is not historical or no such level exists. The
    ''' callers use it only after HistoryType reported CA or projectCA.
    ''' </summary>
    Private Function HistoryCA() As String
        Dim currentGroup As Grouping

        If Not canDoHistorical Then Throw New Exception("InvalidHisorical")

        currentGroup = Me

        Do While currentGroup.groupingLevel > 0
            If currentGroup.ParentGroupsBy = CAfieldType.CA Then
                Return currentGroup.myCode
            End If
            currentGroup = currentGroup.ParentGrouping
        Loop
        Throw New Exception("InvalidHisorical")
    End Function
    ''' <summary>
    ''' Same walk as HistoryCA, but it returns the code of the nearest level grouped by Project. It
    ''' throws when there is none, so it is called only after HistoryType reported project or
    ''' projectCA.
    ''' </summary>
    Private Function Historyproject() As String
        Dim currentGroup As Grouping

        If Not canDoHistorical Then Throw New Exception("InvalidHisorical")

        currentGroup = Me

        Do While currentGroup.groupingLevel > 0
            If currentGroup.ParentGroupsBy = CAfieldType.Project Then
                Return currentGroup.myCode
            End If
            currentGroup = currentGroup.ParentGrouping
        Loop
        Throw New Exception("InvalidHisorical")
    End Function

    ''' <summary>
    ''' Finishing sequence for a tree already filled by addtask. It loads every actual and every
    ''' reserve item held by the calculation into this node, so it belongs on the root. Actuals are
    ''' loaded before ApplyHistorical because the historical pass reads each row's existing value at
    ''' the first non-historical period to compute the remainder. Because the method is declared
    ''' Shadows, a call through a PeriodDataBase reference runs the base method instead.
    ''' </summary>
    Public Shadows Sub prepareForUse()
        finished = True
        setGroupingCalc()
        LoadActuals()
        LoadMgmtReserve()
        ApplyHistorical()
    End Sub
    ''' <summary>
    ''' Walks every descendant depth-first, calling itself on each child and doing no other work at
    ''' this level.
    ''' </summary>
    Public Sub setGroupingCalc() 'assigns the calc for groups that are not top level as they need to be created first
        For Each child As Grouping In children.Values
            child.setGroupingCalc()
        Next
    End Sub

    ''' <summary>
    ''' Replaces the early periods of this node's PeriodTotals rows with per-period differences of
    ''' historical cumulative figures, then repeats the pass for each child. The root passes empty
    ''' CA and project keys. Lower levels take their keys from HistoryType, and a None result exits
    ''' before the children are visited, so that whole subtree keeps its calculated rows. The three
    ''' guards at the top also skip the children.
    ''' </summary>
    Private Sub ApplyHistorical()
        Dim HistoricalCA As String = ""
        Dim historicalProject As String = ""
        Dim HistoricaType As HistoricalType
        Dim issuedLastperiod As Integer
        Dim UsedFinalperiod As Integer

        'need to deal with fact that the dnd date is not in a rollup period until later in the month
        'dates will only be recorded if they were before the end of the report period and very near to the year date will only assign it to the year
        If Not getCalc().haveHistoric Then Exit Sub
        If Not canDoHistorical Then Exit Sub
        If Not getCalc.options.Filter.CanDoHistorical Then Exit Sub


        issuedLastperiod = getCalc.historicalData.lastHistoricalPeriod
        ' History stops at the earlier of the last stored historical period and the period before
        ' the status period. For example, history to period 5 with status period 4 gives 3:
        ' periods 0 to 3 are replaced and period 4 receives the remainder.
        UsedFinalperiod = Math.Min(issuedLastperiod, getCalc().statusPeriod - 1)

        ' The root uses the whole-project historical series, so both keys stay empty.
        If groupingLevel = 0 Then 'project level
            HistoricalCA = ""
            historicalProject = ""
        Else 'levels below project
            ' Child groups need project and/or CA keys from their ancestors. Without either key
            ' there is no historical series to use, so the node is left unchanged.
            HistoricaType = HistoryType()
            If HistoricaType = HistoricalType.None Then Exit Sub
            If HistoricaType = HistoricalType.CA Then
                HistoricalCA = HistoryCA()
            ElseIf HistoricaType = HistoricalType.project Then
                historicalProject = Historyproject()
            ElseIf HistoricaType = HistoricalType.projectCA Then
                historicalProject = Historyproject()
                HistoricalCA = HistoryCA()
            End If
        End If


        'EV numbers
        If Not getCalc.options.BAC2asBAC Then
            ' EV rows are rewritten only when the BAC2asBAC option is off; BAC itself also ignores
            ' history under that option. Both the early and the late rows are rewritten for cost,
            ' work and quantity.
            AddHistoricalEVtoPeriods(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACEarly, UsedFinalperiod, HistoricalCA, historicalProject)
            AddHistoricalEVtoPeriods(valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACEarly, UsedFinalperiod, HistoricalCA, historicalProject)
            AddHistoricalEVtoPeriods(valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACEarly, UsedFinalperiod, HistoricalCA, historicalProject)

            AddHistoricalEVtoPeriods(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACLate, UsedFinalperiod, HistoricalCA, historicalProject)
            AddHistoricalEVtoPeriods(valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACLate, UsedFinalperiod, HistoricalCA, historicalProject)
            AddHistoricalEVtoPeriods(valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACLate, UsedFinalperiod, HistoricalCA, historicalProject)
        End If

        ' Schedule-performance rows are always rewritten, in the cost row only, for both the early
        ' and the late series.
        AddHistoricalESPtoPeriods(offsetConstantEnum.EVECalculatedRowOffSPEarly, UsedFinalperiod, HistoricalCA, historicalProject)
        AddHistoricalESPtoPeriods(offsetConstantEnum.EVECalculatedRowOffSPLate, UsedFinalperiod, HistoricalCA, historicalProject)

        If Not getCalc.HaveActuals Then 'doing actuals
            ' Actual rows are rewritten only when the calculation has no separate actuals;
            ' otherwise the loaded actuals are kept.
            AddHistoricalACtoPeriods(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACEarly, UsedFinalperiod, HistoricalCA, historicalProject)
            AddHistoricalACtoPeriods(valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACEarly, UsedFinalperiod, HistoricalCA, historicalProject)
            AddHistoricalACtoPeriods(valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACEarly, UsedFinalperiod, HistoricalCA, historicalProject)

            AddHistoricalACtoPeriods(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACLate, UsedFinalperiod, HistoricalCA, historicalProject)
            AddHistoricalACtoPeriods(valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACLate, UsedFinalperiod, HistoricalCA, historicalProject)
            AddHistoricalACtoPeriods(valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACLate, UsedFinalperiod, HistoricalCA, historicalProject)
        End If


        ' Children are processed after this node, and each works out its own keys through
        ' HistoryType.
        For Each currentgroup As Grouping In children.Values
            currentgroup.ApplyHistorical()
        Next

    End Sub
    ''' <summary>
    ''' Converts historical cumulative EV into per-period values for periods 0 to lastUsedPeriod,
    ''' then puts whatever is left of the row's original value at lastUsedPeriod+1 into that period.
    ''' For example, an original value of 100 at period 4 with cumulative history 10, 25, 40 and 60
    ''' gives periods 0 to 3 the values 10, 15, 15 and 20, and period 4 receives 100-60=40.
    ''' </summary>
    Private Sub AddHistoricalEVtoPeriods(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum, ByVal lastUsedPeriod As Integer, ByVal CA As String, ByVal project As String)
        Dim cumsum As Double
        Dim periodvalues As Double
        Dim totalvalue As Double = 0
        Dim highlight As Boolean = False
        Dim currentperiod As Integer
        Dim lastvalue As Double

        ' A negative limit, for example when the status period is 0, leaves the row untouched.
        If lastUsedPeriod < 0 Then Exit Sub

        ' This value is read before the loop writes anything, because the loop overwrites the
        ' earlier periods but never this one.
        totalvalue = PeriodTotals.index(datatype, datafield, lastUsedPeriod + 1)

        For currentperiod = 0 To lastUsedPeriod
            cumsum = getCalc.historicalData.HistoricalCumEVdataForPeriod(currentperiod, project, CA, datatype, datafield, getCalc.options, highlight)
            ' lastvalue starts at the Double default of 0, so period 0 receives the full first
            ' cumulative value.
            periodvalues = cumsum - lastvalue
            PeriodTotals.setvalue(datatype, datafield, currentperiod) = periodvalues
            lastvalue = cumsum
        Next
        ' The remainder keeps the original value at lastUsedPeriod+1 as the total of the
        ' historical part plus what follows. It can be negative when the history exceeds that
        ' value.
        periodvalues = totalvalue - lastvalue

        PeriodTotals.setvalue(datatype, datafield, lastUsedPeriod + 1) = periodvalues

    End Sub
    ''' <summary>
    ''' Same conversion as AddHistoricalEVtoPeriods, but for schedule performance. It always uses
    ''' the cost row and takes no data type.
    ''' </summary>
    Private Sub AddHistoricalESPtoPeriods(ByVal datafield As offsetConstantEnum, ByVal lastUsedPeriod As Integer, ByVal CA As String, ByVal project As String)
        Dim cumsum As Double
        Dim periodvalues As Double
        Dim totalvalue As Double = 0
        Dim highlight As Boolean = False
        Dim currentperiod As Integer
        Dim lastvalue As Double

        ' A negative limit leaves the row untouched.
        If lastUsedPeriod < 0 Then Exit Sub

        ' The cost-row value at the first non-historical period is read before the loop overwrites
        ' the earlier periods.
        totalvalue = PeriodTotals.index(valueType.typeCost, datafield, lastUsedPeriod + 1)

        For currentperiod = 0 To lastUsedPeriod
            cumsum = getCalc.historicalData.HistoricalCumESPdataForPeriod(currentperiod, project, CA, datafield, _
                                                                          getCalc.options, highlight)
            periodvalues = cumsum - lastvalue
            PeriodTotals.setvalue(valueType.typeCost, datafield, currentperiod) = periodvalues
            lastvalue = cumsum
        Next
        ' Whatever is left of the original value goes into the first non-historical period.
        periodvalues = totalvalue - lastvalue

        PeriodTotals.setvalue(valueType.typeCost, datafield, lastUsedPeriod + 1) = periodvalues

    End Sub
    ''' <summary>
    ''' Same conversion as AddHistoricalEVtoPeriods, applied to actual figures in the EAC rows for
    ''' the given data type.
    ''' </summary>
    Private Sub AddHistoricalACtoPeriods(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum, _
                                       ByVal lastUsedPeriod As Integer, ByVal CA As String, ByVal project As String)
        Dim cumsum As Double
        Dim periodvalues As Double
        Dim totalvalue As Double = 0
        Dim highlight As Boolean = False
        Dim currentperiod As Integer
        Dim lastvalue As Double

        ' A negative limit leaves the row untouched.
        If lastUsedPeriod < 0 Then Exit Sub

        ' Read first so the remainder can be computed after the earlier periods are replaced.
        totalvalue = PeriodTotals.index(datatype, datafield, lastUsedPeriod + 1)

        For currentperiod = 0 To lastUsedPeriod
            cumsum = getCalc.historicalData.HistoricalCumACdataForPeriod(currentperiod, project, CA, datatype, _
                                                                         datafield, getCalc.options, highlight)
            periodvalues = cumsum - lastvalue
            PeriodTotals.setvalue(datatype, datafield, currentperiod) = periodvalues
            lastvalue = cumsum
        Next
        ' The remaining actual value lands in the first period after the history.
        periodvalues = totalvalue - lastvalue

        PeriodTotals.setvalue(datatype, datafield, lastUsedPeriod + 1) = periodvalues

    End Sub
    ''' <summary>
    ''' Builds one node. The constructor pops the next grouping level, decides the commitment and
    ''' historical flags from the parent and DataType, copies the parent's code fields and sets its
    ''' own, and looks up a description. Groupings is not modified, so the caller can pass the same
    ''' stack to every sibling. For any level of 1 or more, parent must be non-null, because the
    ''' historical flags are read from or written to it.
    ''' </summary>
    Public Sub New( _
      ByVal Groupings As Stack(Of CAfieldType), ByVal DataType As CAfieldType, _
      ByVal MyCodeValue As String, ByVal Mygroupinglevel As Integer, _
      ByVal parent As Grouping, ByVal EFile As evefile, ByVal calc As Calculation)

        Dim fieldDetails As OBSCollection
        setCalc(calc)

        ParentGrouping = parent
        ParentGroupsBy = DataType
        ' With no levels left, children are never split: tasks end in lostTasks and actuals add
        ' only to the totals.
        If Groupings.Count = 0 Then
            GroupChildrenBy = CAfieldType.None
        Else
            ' Stack.ToArray lists items in pop order, and the Stack constructor pushes them in
            ' that order, so one copy reverses the stack and the second copy restores the original
            ' order. For example, for a stack that pops Project, CA, OBS, the copy also pops
            ' Project, CA, OBS, and Pop takes Project for the children.
            MyChildGrouping = New Stack(Of CAfieldType)(Groupings.ToArray)
            MyChildGrouping = New Stack(Of CAfieldType)(MyChildGrouping.ToArray)
            GroupChildrenBy = MyChildGrouping.Pop
        End If
        ' Commitment flags are decided only at the root, or under a parent whose chain lets
        ' children gather commitments; elsewhere all three stay False.
        If ParentGrouping Is Nothing OrElse ParentGrouping.ChildrenShouldGatherCommitments Then
            If ParentGroupsBy = CAfieldType.CA Then ' this is a CA group
                CanCalculateCom = True
            Else
                Dim cancom As Boolean
                Dim Grouping As CAfieldType

                cancom = True
                ' Groupings still includes the level just popped for the children. cancom can only
                ' fall, so ChildrenCanCalculateCom becomes True exactly when the first level in
                ' pop order is committed, CA, contract type or awarded. For example, a stack of
                ' Awarded, OBS sets it True, while OBS, CA leaves it False.
                For Each Grouping In Groupings.ToArray
                    If Not (Grouping = CAfieldType.Comitted Or
                       Grouping = CAfieldType.CA Or
                       Grouping = CAfieldType.ContractType Or
                       Grouping = CAfieldType.Awarded) Then
                        cancom = False
                    End If
                    If cancom Then ChildrenCanCalculateCom = True
                Next
                ' An empty stack or a non-commitment first level makes this node gather
                ' commitments through hidden per-CA groups instead.
                If Not ChildrenCanCalculateCom Then GatherChildCom = True
            End If
        End If

        ' The root can always use the whole-project historical series.
        If Mygroupinglevel = 0 Then
            canDoHistorical = True
        End If
        ' At level 1, a Project, CA, awarded, committed or contract-type node is historical and
        ' also marks the root. Any other field leaves this node non-historical, and so its whole
        ' subtree too.
        If Mygroupinglevel = 1 Then
            Select Case DataType
                Case CAfieldType.Project
                    canDoHistorical = True

                    ' Only a Project node at level 1 starts HistoricaIncludesProject; its
                    ' historical descendants inherit it below.
                    parent.canDoHistorical = True
                    HistoricaIncludesProject = True
                Case CAfieldType.CA
                    parent.canDoHistorical = True
                    canDoHistorical = True
                Case CAfieldType.Awarded
                    parent.canDoHistorical = True
                    canDoHistorical = True
                Case CAfieldType.Comitted
                    parent.canDoHistorical = True
                    canDoHistorical = True
                Case CAfieldType.ContractType
                    parent.canDoHistorical = True
                    canDoHistorical = True
            End Select
        ElseIf Mygroupinglevel > 1 Then
            ' Below level 1 a node is historical only if its parent is, and only for CA, awarded,
            ' committed or contract type. A Project node deeper down is never historical.
            If parent.canDoHistorical Then
                Select Case DataType
                    Case CAfieldType.CA
                        canDoHistorical = True
                        HistoricaIncludesProject = parent.HistoricaIncludesProject
                    Case CAfieldType.Awarded
                        canDoHistorical = True
                        HistoricaIncludesProject = parent.HistoricaIncludesProject
                    Case CAfieldType.Comitted
                        canDoHistorical = True
                        HistoricaIncludesProject = parent.HistoricaIncludesProject
                    Case CAfieldType.ContractType
                        canDoHistorical = True
                        HistoricaIncludesProject = parent.HistoricaIncludesProject
                End Select
            End If
        End If

        ParentGroupsBy = DataType
        MyFile = EFile
        ' The ancestors' codes are inherited first; the Select below then overwrites the one field
        ' this node groups by.
        If Not parent Is Nothing Then
            CA = parent.CA
            OBS = parent.OBS
            Resource = parent.Resource
            Stage = parent.Stage
            Area = parent.Area
            userdefined1 = parent.userdefined1
            userdefined2 = parent.userdefined2
            Project = parent.Project
            additionalinfo = parent.additionalinfo
        End If
        groupingLevel = Mygroupinglevel
        myCode = MyCodeValue ' name = value of this grouping
        ' The collection matching DataType supplies descriptions; when there is none, the
        ' description falls back to the code itself.
        fieldDetails = OBSCollection.CAContainerFactory(DataType) ' get OBS details for eithe OBS or resource

        If Not fieldDetails Is Nothing Then
            task_Renamed = fieldDetails.getCADetails(myCode).description
            ' A blank code with a blank description is shown as "Unspecified" plus the field's
            ' display name, which keeps the grouping of tasks with an empty value readable.
            If myCode = "" And task_Renamed = "" Then
                task_Renamed = "Unspecified " & Constants_Renamed.GetGroupingfieldName(DataType)
            End If
            If task_Renamed <> "" Then HasDescription = True
        End If
        If Not HasDescription Then task_Renamed = myCode
        Select Case DataType
            Case CAfieldType.CA
                CA = myCode
                ' CA groups also keep the CA's details in additionalinfo. This needs the factory
                ' to return a collection for CA.
                additionalinfo = fieldDetails.getCADetails(myCode)

            Case CAfieldType.OBS
                OBS = myCode

            Case CAfieldType.Resource
                Resource = myCode
                ' The factory's result for Resource is cast to ResourceCollection to read the
                ' unit. A non-blank unit sets SeenQtyUnit, so addTaskValues then only checks later
                ' tasks against it.
                QtyUnit = Trim(DirectCast(fieldDetails, ResourceCollection).getRealResourceDetails(myCode).Unit)
                If QtyUnit <> "" Then SeenQtyUnit = True

            ' A CA-and-resource node stores its combined code as CA and takes CA details for that
            ' combined code.
            Case CAfieldType.CAResource
                CA = myCode
                additionalinfo = fieldDetails.getCADetails(myCode)
            Case CAfieldType.Stage
                Stage = myCode
            Case CAfieldType.Area
                Area = myCode
            Case CAfieldType.User1
                userdefined1 = myCode
            Case CAfieldType.User2
                userdefined2 = myCode
            Case CAfieldType.Project
                Project = myCode
        End Select
        ' These fields have only fixed labels such as "Awarded", so any looked-up description is
        ' discarded and GroupDescription shows the bare label.
        If DataType = CAfieldType.Comitted Or _
           DataType = CAfieldType.Awarded Or _
           DataType = CAfieldType.ContractType Then
            task_Renamed = myCode
            HasDescription = False
        End If
    End Sub
    ''' <summary>
    ''' True only when this node and every ancestor up to the root have ChildrenCanCalculateCom set
    ''' and GatherChildCom clear. The root ends the chain by returning its own
    ''' ChildrenCanCalculateCom. The constructor checks it on the parent to decide whether a child
    ''' gets commitment flags at all.
    ''' </summary>
    Public ReadOnly Property ChildrenShouldGatherCommitments() As Boolean
        Get
            If GatherChildCom Then Return False
            If Not ChildrenCanCalculateCom Then Return False
            If ParentGrouping Is Nothing Then Return ChildrenCanCalculateCom Else Return ParentGrouping.ChildrenShouldGatherCommitments
        End Get
    End Property
    ''' <summary>
    ''' Key used to recognise a task already counted. For example, project "P1" and UID 42 give
    ''' "P1~42".
    ''' </summary>
    Public Function TaskHash(ByVal currentTask As PeriodDataBase) As String
        Return currentTask.Project & "~" & currentTask.UID
    End Function

    ''' <summary>
    ''' True when the node holds neither child groups nor direct child tasks. Tasks in lostTasks do
    ''' not count.
    ''' </summary>
    Public ReadOnly Property IsLowLevel() As Boolean
        Get
            IsLowLevel = children.Count = 0 And childTasks.Count = 0
        End Get
    End Property
    ''' <summary>
    ''' Children are keyed by code, ignoring case under the current culture, so "abc" and "ABC" land
    ''' in the same child. Iteration follows sorted key order, which fixes the order in which the
    ''' sums and recursions visit children.
    ''' </summary>
    Public children As New SortedDictionary(Of String, Grouping)(StringComparer.CurrentCultureIgnoreCase)
    Public childTasks As New List(Of PeriodDataBase)
    ''' <summary>
    ''' Independent level-0 CA groups, one per CA, with no parent. They are used only when
    ''' GatherChildCom is set, so commitments can be computed per CA and summed.
    ''' </summary>
    Public hiddenTasks As New SortedDictionary(Of String, Grouping)(StringComparer.CurrentCultureIgnoreCase)
    ''' <summary>
    ''' Actuals held at nodes that group children by Task.
    ''' </summary>
    Public childActuals As New List(Of ActualGrouping)
    ''' <summary>
    ''' Adds an actual's totals here and routes the actual down the tree the same way addtask routes
    ''' tasks, creating a child on first sight of its key. Actuals never go into hiddenTasks or
    ''' lostTasks.
    ''' </summary>
    Public Sub addActualGrouping(ByVal currentActual As ActualGrouping)
        Dim itemcode As String

        addTaskValues(currentActual)
        ' Committed, awarded and contract-type nodes remember each CA they contain. BAC, EAC and
        ' SP sum per-CA history over this list when HistoryType gives None.
        If ParentGroupsBy = CAfieldType.Comitted Or ParentGroupsBy = CAfieldType.Awarded Or ParentGroupsBy = CAfieldType.ContractType Then
            If Not CAlist.Contains(currentActual.CA) Then CAlist.Add(currentActual.CA)
        End If
        ' At a leaf the actual contributes only to the totals added above.
        If GroupChildrenBy = CAfieldType.None Then
            'do nothing
        ElseIf GroupChildrenBy = CAfieldType.Task Then
            childActuals.Add(currentActual)
        Else
            itemcode = getActualcode(currentActual)  ' get next grouping value either OBS or resource
            If Not children.ContainsKey(itemcode) Then ' add the group
                ' The child constructor copies MyChildGrouping before popping, so passing the same
                ' stack to every new child is safe.
                children.Add(itemcode, New Grouping(MyChildGrouping, GroupChildrenBy, itemcode, groupingLevel + 1, Me, MyFile, getCalc))
            End If
            children(itemcode).addActualGrouping(currentActual) ' if it exists or it has benn added above get it and get it to add to total and child groupings if needed
        End If
    End Sub
    ''' <summary>
    ''' Routes every reserve array held by the calculation into this node and below.
    ''' </summary>
    Private Sub LoadMgmtReserve()
        For Each currentReserve As NonZeroArray(Of ManagementReserveItem) In getCalc().MgmtReserve.ManagementItems.Values
            addManagementReserve(currentReserve)
        Next
    End Sub
    ''' <summary>
    ''' Routes every actual the calculation holds in UnassignedGroupedActuals into this node and
    ''' below.
    ''' </summary>
    Private Sub LoadActuals()
        For Each currentActual As ActualGrouping In getCalc().UnassignedGroupedActuals.Values
            addActualGrouping(currentActual)
        Next
    End Sub
    ''' <summary>
    ''' Records the reserve array on every node along its path, then descends only while the child
    ''' field is CA, committed, contract type, awarded or Project. For example, with levels Project
    ''' &gt; CA &gt; OBS, the root and the Project node descend, and the CA node stops and sets
    ''' ManagementReserveFinal.
    ''' </summary>
    Public Sub addManagementReserve(ByVal currentReserve As NonZeroArray(Of ManagementReserveItem))
        Dim itemcode As String
        Dim currentca As String
        Dim currentproject As String

        ManagementReserveData = True
        ManagementReserveDirty = True
        ManagementReserveRP.Add(currentReserve)

        ' The CA and project are read from the array's first element; the rest of the array is
        ' assumed to share them.
        currentca = currentReserve(currentReserve.LBound).CA
        currentproject = currentReserve(currentReserve.LBound).project

        If ParentGroupsBy = CAfieldType.Comitted Or ParentGroupsBy = CAfieldType.Awarded Or ParentGroupsBy = CAfieldType.ContractType Then
            If Not CAlist.Contains(currentca) Then CAlist.Add(currentca)
        End If

        ' Reserve cannot be split by any other field, so it stays at the deepest node of these
        ' kinds.
        If Not (GroupChildrenBy = CAfieldType.CA Or GroupChildrenBy = CAfieldType.Comitted Or GroupChildrenBy = CAfieldType.ContractType Or GroupChildrenBy = CAfieldType.Awarded Or GroupChildrenBy = CAfieldType.Project) Then
            ManagementReserveFinal = True ' reached the grouping we work with
            Exit Sub
        End If

        ' getManagementReservecode yields keys only for the five fields allowed above, matching
        ' the keys tasks produced, so the reserve joins an existing child when one exists.
        itemcode = getManagementReservecode(currentReserve(currentReserve.LBound))
        If Not children.ContainsKey(itemcode) Then ' add the group
            children.Add(itemcode, New Grouping(MyChildGrouping, GroupChildrenBy, itemcode, groupingLevel + 1, Me, MyFile, getCalc))
        End If
        children(itemcode).addManagementReserve(currentReserve) ' if it exists or it has benn added above get it and get it to add to total and child groupings if needed
    End Sub
    ''' <summary>
    ''' Adds each recorded array's amounts into ManagementReserveCum from the array's lower bound to
    ''' the calculation's last period. It runs only while ManagementReserveDirty is set.
    ''' </summary>
    Protected Sub accumulateMangementReserve()
        If Not ManagementReserveDirty Then Exit Sub
        For Each currentRP As NonZeroArray(Of ManagementReserveItem) In ManagementReserveRP
            For counter As Integer = currentRP.LBound To getCalc().lastperiod
                ManagementReserveCum(counter) += currentRP(counter).amount
            Next
        Next
        ManagementReserveDirty = False
    End Sub

    ''' <summary>
    ''' Results are cached per datatype, period, early and ESDate, so the first result is returned
    ''' only for a later call with the same arguments.
    ''' </summary>
    Public Overloads Overrides Function EVj(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean, ByVal ESDate As Date) As Double
        Dim mytotal As Double
        Dim currenttask As PeriodDataBase
        Dim currentgroup As Grouping

        ' For example, cost, period 3, early, and a date give "typeCost|3|True|" followed by that
        ' date's tick count. Using ticks makes the key depend on the exact time, not just the day.
        Dim cacheKey As String = datatype.ToString & "|" & period.ToString & "|" & early.ToString & "|" & ESDate.Ticks.ToString
        If EVj_cache.ContainsKey(cacheKey) Then Return EVj_cache(cacheKey)

        ' The total sums child groups, direct child tasks and tasks held at a leaf. Actuals in
        ' childActuals are not included.
        For Each currentgroup In children.Values
            mytotal += currentgroup.EVj(period, datatype, early, ESDate)
        Next
        For Each currenttask In childTasks
            mytotal += currenttask.EVj(period, datatype, early, ESDate)
        Next
        For Each currenttask In lostTasks
            mytotal += currenttask.EVj(period, datatype, early, ESDate)
        Next
        ' Because the stored value is reused for every later call with the same key, EVj should be
        ' called only after all tasks have been added.
        EVj_cache.Add(cacheKey, mytotal)
        Return mytotal


    End Function
    ''' <summary>
    ''' Adds a task's totals to this node and routes the task down the tree, creating a child on
    ''' first sight of its key. On a node with GatherChildCom set, the task is also copied into a
    ''' hidden CA group keyed by the task's CA.
    ''' </summary>
    Public Sub addtask(ByVal currenttask As PeriodDataBase)
        Dim Groupcode As String
        addTaskValues(currenttask)
        If ParentGroupsBy = CAfieldType.Comitted Or ParentGroupsBy = CAfieldType.Awarded Or ParentGroupsBy = CAfieldType.ContractType Then
            If Not CAlist.Contains(currenttask.CA) Then CAlist.Add(currenttask.CA)
        End If
        ' Hidden groups are built with an empty stack and CA type, so each is a CA leaf that can
        ' calculate commitments itself.
        If GatherChildCom Then
            If Not hiddenTasks.ContainsKey(currenttask.CA) Then
                hiddenTasks.Add(currenttask.CA, New Grouping(New Stack(Of CAfieldType), CAfieldType.CA, currenttask.CA, 0, Nothing, MyFile, getCalc))
            End If
            hiddenTasks(currenttask.CA).addtask(currenttask)
        End If
        ' At a leaf the task is kept in lostTasks, so EVj and the other sums can still reach it.
        If GroupChildrenBy = CAfieldType.None Then
            lostTasks.Add(currenttask)
        ElseIf GroupChildrenBy = CAfieldType.Task Then
            childTasks.Add(currenttask)
        Else
            Groupcode = getcode(currenttask)
            If Not children.ContainsKey(Groupcode) Then
                children.Add(Groupcode, New Grouping(MyChildGrouping, GroupChildrenBy, Groupcode, groupingLevel + 1, Me, MyFile, getCalc))
            End If
            children(Groupcode).addtask(currenttask)
        End If
    End Sub
    ''' <summary>
    ''' Maps the task's value for GroupChildrenBy to the child key. Committed and awarded flags
    ''' become fixed labels, and contract type and variation become fixed words. Any field not
    ''' listed gives an empty key, so all such tasks share one child.
    ''' </summary>
    Private Function getcode(ByVal currenttask As PeriodDataBase) As String
        Const boolval As Boolean = True
        getcode = ""
        Select Case GroupChildrenBy
            Case Is = CAfieldType.CA
                getcode = currenttask.CA
            Case Is = CAfieldType.OBS
                getcode = currenttask.OBS
            Case Is = CAfieldType.Resource
                getcode = currenttask.Resource
            Case Is = CAfieldType.CAResource
                ' For example, CA "A1" and resource "R2" give the key "A1-R2".
                getcode = currenttask.CA & "-" & currenttask.Resource
            Case Is = CAfieldType.Stage
                getcode = currenttask.Stage
            Case Is = CAfieldType.Area
                getcode = currenttask.Area
            Case Is = CAfieldType.User1
                getcode = currenttask.userdefined1
            Case Is = CAfieldType.User2
                getcode = currenttask.userdefined2
            Case Is = CAfieldType.Project
                getcode = currenttask.Project
            Case Is = CAfieldType.Comitted
                ' Comparing against the True constant after ruling out False gives a label for
                ' every Boolean value.
                Dim isComitted As Boolean
                isComitted = currenttask.Comitted
                If isComitted = False Then
                    getcode = "Not Comitted"
                ElseIf isComitted = boolval Then
                    getcode = "Comitted"
                End If
            Case Is = CAfieldType.Awarded
                Dim isAwarded As Boolean
                isAwarded = currenttask.Awarded
                If isAwarded = False Then
                    getcode = "Not Awarded"
                ElseIf isAwarded = boolval Then
                    getcode = "Awarded"
                End If
            Case Is = CAfieldType.ContractType
                Select Case currenttask.CAType
                    Case CAtypeField.Contract
                        getcode = "Contract"
                    Case CAtypeField.PO
                        getcode = "Purchase Order"
                    Case CAtypeField.unspecified
                        getcode = "Unspecified"
                End Select
            ' Tasks with no variation get an empty key and are grouped together.
            Case Is = CAfieldType.Variation 'this one is more awkward than the previous ones
                Select Case currenttask.Variation
                    Case Is = VariationType.Approved
                        getcode = "Approved"
                    Case Is = VariationType.notApproved
                        getcode = "Not Approved"
                    Case Is = VariationType.None
                        getcode = ""
                End Select
            Case Else
                getcode = ""
        End Select
    End Function
    ''' <summary>
    ''' Same mapping as getcode, but for actuals. The committed, awarded and contract-type values
    ''' are looked up from the actual's CA at the status date, not read from the actual itself.
    ''' </summary>
    Private Function getActualcode(ByVal currenttask As ActualGrouping) As String
        Const boolval As Boolean = True
        getActualcode = ""
        Select Case GroupChildrenBy
            Case Is = CAfieldType.CA
                getActualcode = currenttask.CA
            Case Is = CAfieldType.OBS
                getActualcode = currenttask.OBS
            Case Is = CAfieldType.Resource
                getActualcode = currenttask.Resource
            Case Is = CAfieldType.CAResource
                getActualcode = currenttask.CA & "-" & currenttask.Resource
            Case Is = CAfieldType.Stage
                getActualcode = currenttask.Stage
            Case Is = CAfieldType.Area
                getActualcode = currenttask.Area
            Case Is = CAfieldType.User1
                getActualcode = currenttask.User1
            Case Is = CAfieldType.User2
                getActualcode = currenttask.User2
            Case Is = CAfieldType.Project
                getActualcode = currenttask.Project
            Case Is = CAfieldType.Comitted
                Dim isComitted As Boolean
                isComitted = actualComitted(currenttask)
                If isComitted = False Then
                    getActualcode = "Not Comitted"
                ElseIf isComitted = boolval Then
                    getActualcode = "Comitted"
                End If
            Case Is = CAfieldType.Awarded
                Dim isAwarded As Boolean
                isAwarded = actualAwarded(currenttask)
                If isAwarded = False Then
                    getActualcode = "Not Awarded"
                ElseIf isAwarded = boolval Then
                    getActualcode = "Awarded"
                End If
            Case Is = CAfieldType.ContractType
                Select Case actualCAType(currenttask)
                    Case CAtypeField.Contract
                        getActualcode = "Contract"
                    Case CAtypeField.PO
                        getActualcode = "Purchase Order"
                    Case CAtypeField.unspecified
                        getActualcode = "Unspecified"
                End Select
            ' Every actual gets the empty key under a Variation split, so all actuals share one
            ' child.
            Case CAfieldType.Variation  'actual does not have variation so can not happen
                getActualcode = ""
            Case Else
                getActualcode = ""
        End Select
    End Function
    ''' <summary>
    ''' Keys reserve items only by CA, Project, committed, awarded or contract type, the same fields
    ''' addManagementReserve descends through. Every other field gives an empty key.
    ''' </summary>
    Private Function getManagementReservecode(ByVal currenttask As ManagementReserveItem) As String
        Const boolval As Boolean = True
        getManagementReservecode = ""
        Select Case GroupChildrenBy
            Case Is = CAfieldType.CA
                getManagementReservecode = currenttask.CA
            Case Is = CAfieldType.Project
                getManagementReservecode = currenttask.project
            Case Is = CAfieldType.Comitted
                Dim isComitted As Boolean
                isComitted = MangementReserveComitted(currenttask)
                If isComitted = False Then
                    getManagementReservecode = "Not Comitted"
                ElseIf isComitted = boolval Then
                    getManagementReservecode = "Comitted"
                End If
            Case Is = CAfieldType.Awarded
                Dim isAwarded As Boolean
                isAwarded = MangementReserveAwarded(currenttask)
                If isAwarded = False Then
                    getManagementReservecode = "Not Awarded"
                ElseIf isAwarded = boolval Then
                    getManagementReservecode = "Awarded"
                End If
            Case Is = CAfieldType.ContractType
                Select Case MangementReserveCAType(currenttask)
                    Case CAtypeField.Contract
                        getManagementReservecode = "Contract"
                    Case CAtypeField.PO
                        getManagementReservecode = "Purchase Order"
                    Case CAtypeField.unspecified
                        getManagementReservecode = "Unspecified"
                End Select
            ' These branches are never reached from addManagementReserve, because it stops before
            ' splitting on these fields.
            Case Is = CAfieldType.OBS  'can not happen as if it gets down to OBS we don't need
                getManagementReservecode = ""
            Case Is = CAfieldType.Resource
                getManagementReservecode = ""
            Case Is = CAfieldType.CAResource
                getManagementReservecode = ""
            Case Is = CAfieldType.Stage
                getManagementReservecode = ""
            Case Is = CAfieldType.Area
                getManagementReservecode = ""
            Case Is = CAfieldType.User1
                getManagementReservecode = ""
            Case Is = CAfieldType.User2
                getManagementReservecode = ""
            Case Is = CAfieldType.Variation 'can not happen as if we get down to variation we don't need
                getManagementReservecode = ""
            Case Else
                getManagementReservecode = ""
        End Select
    End Function
    ''' <summary>
    ''' Looks up the item's CA in the shared CA collection and returns the CAInfo default indexed
    ''' member for the calculation's status date.
    ''' </summary>
    Private Function MangementReserveComitted(ByVal currentActual As ManagementReserveItem) As Boolean
        Dim OBSParent As CACollection
        Dim currentCA As CAInfo

        OBSParent = OBSCollection.CAContainerFactory(CAfieldType.CA)
        currentCA = OBSParent.getCADetails(currentActual.CA)
        Return currentCA(getCalc.statusdate)
    End Function
    ''' <summary>
    ''' Awarded state of the item's CA at the calculation's status date.
    ''' </summary>
    Private Function MangementReserveAwarded(ByVal currentActual As ManagementReserveItem) As Boolean
        Dim OBSParent As CACollection
        Dim currentCA As CAInfo

        OBSParent = OBSCollection.CAContainerFactory(CAfieldType.CA)
        currentCA = OBSParent.getCADetails(currentActual.CA)
        Return currentCA.awarded(getCalc.statusdate)
    End Function
    ''' <summary>
    ''' Contract type of the item's CA, taken from the shared CA collection.
    ''' </summary>
    Private Function MangementReserveCAType(ByVal currentActual As ManagementReserveItem) As CAtypeField
        Dim OBSParent As CACollection
        Dim currentCA As CAInfo

        OBSParent = OBSCollection.CAContainerFactory(CAfieldType.CA)
        currentCA = OBSParent.getCADetails(currentActual.CA)
        Return currentCA.CAtype
    End Function
    ''' <summary>
    ''' Same lookup as MangementReserveComitted, applied to an actual's CA.
    ''' </summary>
    Private Function actualComitted(ByVal currentActual As ActualGrouping) As Boolean
        Dim OBSParent As CACollection
        Dim currentCA As CAInfo

        OBSParent = OBSCollection.CAContainerFactory(CAfieldType.CA)
        currentCA = OBSParent.getCADetails(currentActual.CA)
        Return currentCA(getCalc.statusdate)
    End Function
    ''' <summary>
    ''' Awarded state of the actual's CA at the status date.
    ''' </summary>
    Private Function actualAwarded(ByVal currentActual As ActualGrouping) As Boolean
        Dim OBSParent As CACollection
        Dim currentCA As CAInfo

        OBSParent = OBSCollection.CAContainerFactory(CAfieldType.CA)
        currentCA = OBSParent.getCADetails(currentActual.CA)
        Return currentCA.awarded(getCalc.statusdate)
    End Function
    ''' <summary>
    ''' Contract type of the actual's CA.
    ''' </summary>
    Private Function actualCAType(ByVal currentActual As ActualGrouping) As CAtypeField
        Dim OBSParent As CACollection
        Dim currentCA As CAInfo

        OBSParent = OBSCollection.CAContainerFactory(CAfieldType.CA)
        currentCA = OBSParent.getCADetails(currentActual.CA)
        Return currentCA.CAtype
    End Function
    ''' <summary>
    ''' Display name of the field this node's own code belongs to, with an empty string for fields
    ''' not listed.
    ''' </summary>
    Private Function getcodeName() As String

        Select Case ParentGroupsBy
            Case CAfieldType.CA
                getcodeName = "CA"
            Case Is = CAfieldType.OBS
                getcodeName = "OBS"
            Case Is = CAfieldType.Resource
                getcodeName = "Resource"
            Case CAfieldType.CAResource
                getcodeName = "CA and Resource"
            Case Is = CAfieldType.Stage
                getcodeName = "Stage/Phase"
            Case Is = CAfieldType.Area
                getcodeName = "Area/Facility"
            Case Is = CAfieldType.User1
                getcodeName = "User Defined 1"
            Case Is = CAfieldType.User2
                getcodeName = "User Defined 2"
            Case Is = CAfieldType.Project
                getcodeName = "Project"
            Case Is = CAfieldType.Comitted
                getcodeName = "Comitted/Not Comitted"
            Case Is = CAfieldType.Awarded
                getcodeName = "Awarded/Not Awarded"
            Case Is = CAfieldType.ContractType
                getcodeName = "Contract/Purchase Order"
            Case Is = CAfieldType.Variation
                getcodeName = "Variation"
            Case Else
                getcodeName = ""
        End Select

    End Function


    ''' <summary>
    ''' Writes BACvar for each period from StartPeriod to endPeriod into one row, one column per
    ''' period starting at Startcell, then formats the written cells. For example, Startcell in
    ''' column 3 with periods 2 to 4 fills columns 3, 4 and 5. A non-historical node leaves the row
    ''' blank.
    ''' </summary>
    Public Overrides Sub PrintBACvar(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoHistorical Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.BACvar(i, datatype)
        Next
        ' With an empty period range, lastcolumn is still 0 and no cell was written, so formatting
        ' is skipped.
        If Not StartPeriod > endPeriod Then
            FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes the period-to-period change in SP across one row in cost format. The row stays blank
    ''' when the node is not historical.
    ''' </summary>
    Public Overrides Sub PrintSPvar(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoHistorical Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.SPvar(i)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typeCost)
        End If
    End Sub
    ''' <summary>
    ''' Writes the period-to-period change in EAC across one row. The row stays blank when the node
    ''' is not historical.
    ''' </summary>
    Public Overrides Sub PrintEACvar(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoHistorical Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.EACvar(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes BACvarPercent across one row in percent format. The row stays blank when the node is
    ''' not historical.
    ''' </summary>
    Public Overrides Sub PrintBACvarPercent(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoHistorical Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.BACvarPercent(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            formatPercentRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)))
        End If
    End Sub
    ''' <summary>
    ''' Writes EACvarPercent across one row in percent format. The row stays blank when the node is
    ''' not historical.
    ''' </summary>
    Public Overrides Sub PrintEACvarPercent(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoHistorical Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.EACvarPercent(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            formatPercentRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)))
        End If
    End Sub
    ''' <summary>
    ''' Writes SPvarPercent across one row in percent format. The row stays blank when the node is
    ''' not historical.
    ''' </summary>
    Public Overrides Sub PrintSPvarPercent(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoHistorical Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.SPvarPercent(i)
        Next
        If Not StartPeriod > endPeriod Then
            formatPercentRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)))
        End If
    End Sub

    ''' <summary>
    ''' End date from the historical early-date series. CA groups use their CA, with or without
    ''' their project code, and Project groups use their project. Any other field, or a missing
    ''' historical date, uses the base class.
    ''' </summary>
    Public Overrides Function EndDate(ByVal period As Integer) As DateTime
        Dim futureProjectdate As Boolean = False
        Dim currentdate As Date = Nothing
        If Not canDoHistorical Then Return MyBase.EndDate(period)
        If ParentGroupsBy = CAfieldType.CA Then
            If HistoricaIncludesProject Then
                currentdate = getCalc.gethistoricalCADateByProject(period, Project, CA, historical.DateType.Early)
            Else
                currentdate = getCalc.gethistoricalCADateByProject(period, "", CA, historical.DateType.Early)
            End If

        ElseIf ParentGroupsBy = CAfieldType.Project Then
            currentdate = getCalc.gethistoricalProjectDate(period, Project, historical.DateType.Early)
        End If
        ' The historical lookup signals "no date" by returning the default Date, which is also the
        ' value for groups that are neither CA nor Project.
        If currentdate = Nothing Then Return MyBase.EndDate(period)
        Return currentdate
    End Function
    ''' <summary>
    ''' Budget at completion for the period, taken from history when possible. The root uses the
    ''' "All Projects" series, and other nodes use the keys from HistoryType. A negative historical
    ''' value means no data, so the base BAC is used instead.
    ''' </summary>
    Public Overrides Function BAC(ByVal period As Integer, ByVal datatype As valueType) As Double
        Dim historicaBAC As Double
        Dim highlight As Boolean = False
        Dim historicaType As HistoricalType
        Dim localBAC As Double = 0.0
        Dim alternateBAC As Double

        ' BAC2asBAC turns off the historical BAC for every node.
        If Not canDoHistorical Or getCalc.options.BAC2asBAC Then Return MyBase.BAC(period, datatype)

        If groupingLevel = 0 Then 'project level
            historicaBAC = getCalc.gethistoricalProject(period, "All Projects", datatype, offsetConstantEnum.DataBAC)
        Else
            historicaType = HistoryType()
            If historicaType = HistoricalType.CA Then
                historicaBAC = getCalc.gethistoricalCAByProject(period, "", HistoryCA(), datatype, offsetConstantEnum.DataBAC)
            ElseIf historicaType = HistoricalType.project Then
                historicaBAC = getCalc.gethistoricalProject(period, Historyproject(), datatype, offsetConstantEnum.DataBAC)
            ElseIf historicaType = HistoricalType.projectCA Then
                historicaBAC = getCalc.gethistoricalCAByProject(period, Historyproject(), HistoryCA(), datatype, offsetConstantEnum.DataBAC)
            Else
                ' With HistoryType None, for example a level-1 awarded group, BAC is summed per CA
                ' in CAlist. A single CA without history makes the whole node fall back to the
                ' base BAC. An empty CAlist returns 0.
                localBAC = 0
                For Each currentCA As String In CAlist
                    If HistoricaIncludesProject Then
                        historicaBAC = getCalc.gethistoricalCAByProject(period, Project, currentCA, datatype, offsetConstantEnum.DataBAC)
                        If historicaBAC >= 0 Then
                            localBAC += historicaBAC
                        Else
                            alternateBAC = MyBase.BAC(period, datatype)
                            Return alternateBAC
                        End If
                    Else
                        historicaBAC = getCalc.gethistoricalCAByProject(period, "", currentCA, datatype, offsetConstantEnum.DataBAC)
                        If historicaBAC >= 0 Then
                            localBAC += historicaBAC
                        Else
                            alternateBAC = MyBase.BAC(period, datatype)
                            Return alternateBAC
                        End If
                    End If
                Next
                Return localBAC
            End If
        End If
        ' Negative results from the single-key lookups fall back to the base value, as in the
        ' per-CA loop.
        If historicaBAC < 0 Then
            Return MyBase.BAC(period, datatype)
        Else
            Return historicaBAC
        End If
    End Function
    ''' <summary>
    ''' Estimate at completion by the same rules as BAC: the "All Projects" series at the root, keys
    ''' from HistoryType below it, or a per-CA sum, with a base-class fallback on any negative
    ''' value. Unlike BAC, no option turns history off.
    ''' </summary>
    Public Overrides Function EAC(ByVal period As Integer, ByVal datatype As valueType) As Double
        Dim bacs As Double = 0.0
        Dim CAName As String
        Dim historicaEAC As Double
        Dim highlight As Boolean = False
        Dim historicaType As HistoricalType
        Dim alternateEAC As Double

        If Not canDoHistorical Then Return MyBase.EAC(period, datatype)

        If groupingLevel = 0 Then 'project level
            historicaEAC = getCalc.gethistoricalProject(period, "All Projects", datatype, offsetConstantEnum.DataEAC)
        Else
            historicaType = HistoryType()
            If historicaType = HistoricalType.CA Then
                historicaEAC = getCalc.gethistoricalCAByProject(period, "", HistoryCA(), datatype, offsetConstantEnum.DataEAC)
            ElseIf historicaType = HistoricalType.project Then
                historicaEAC = getCalc.gethistoricalProject(period, Historyproject(), datatype, offsetConstantEnum.DataEAC)
            ElseIf historicaType = HistoricalType.projectCA Then
                historicaEAC = getCalc.gethistoricalCAByProject(period, Historyproject(), HistoryCA(), datatype, offsetConstantEnum.DataEAC)
            Else
                ' The per-CA sum returns 0 when CAlist is empty, and returns the base EAC as soon
                ' as one CA lacks history.
                bacs = 0
                For Each CAName In CAlist
                    If HistoricaIncludesProject Then
                        historicaEAC = getCalc.gethistoricalCAByProject(period, Project, CAName, datatype, offsetConstantEnum.DataEAC)
                        If historicaEAC >= 0 Then
                            bacs += historicaEAC
                        Else
                            alternateEAC = MyBase.EAC(period, datatype)
                            Return alternateEAC
                        End If
                    Else
                        historicaEAC = getCalc.gethistoricalCAByProject(period, "", CAName, datatype, offsetConstantEnum.DataEAC)
                        If historicaEAC >= 0 Then
                            bacs += historicaEAC
                        Else
                            alternateEAC = MyBase.EAC(period, datatype)
                            Return alternateEAC
                        End If
                    End If
                Next
                Return bacs
            End If
        End If
        If historicaEAC < 0 Then
            Return MyBase.EAC(period, datatype)
        Else
            Return historicaEAC
        End If
    End Function
    ''' <summary>
    ''' Schedule-performance total, chosen in the same way as BAC and EAC but always from the cost
    ''' series.
    ''' </summary>
    Public Overrides Function SP(ByVal period As Integer) As Double
        Dim bacs As Double = 0.0
        Dim CAName As String
        Dim historicaSP As Double
        Dim historicaType As HistoricalType
        Dim highlight As Boolean = False
        Dim alternaeSP As Double

        If Not canDoHistorical Then Return MyBase.SP(period)

        If groupingLevel = 0 Then 'project level
            historicaSP = getCalc.gethistoricalProject(period, "All Projects", valueType.typeCost, offsetConstantEnum.DataSP)
        Else
            historicaType = HistoryType()
            If historicaType = HistoricalType.CA Then
                historicaSP = getCalc.gethistoricalCAByProject(period, "", HistoryCA(), valueType.typeCost, offsetConstantEnum.DataSP)
            ElseIf historicaType = HistoricalType.project Then
                historicaSP = getCalc.gethistoricalProject(period, Historyproject(), valueType.typeCost, offsetConstantEnum.DataSP)
            ElseIf historicaType = HistoricalType.projectCA Then
                historicaSP = getCalc.gethistoricalCAByProject(period, Historyproject(), HistoryCA(), valueType.typeCost, offsetConstantEnum.DataSP)
            Else
                ' The per-CA sum returns 0 for an empty CAlist and falls back to the base SP when
                ' one CA lacks history.
                bacs = 0
                For Each CAName In CAlist
                    If HistoricaIncludesProject Then
                        historicaSP = getCalc.gethistoricalCAByProject(period, Project, CAName, valueType.typeCost, offsetConstantEnum.DataSP)
                        If historicaSP >= 0 Then
                            bacs += historicaSP
                        Else
                            alternaeSP = MyBase.SP(period)
                            Return alternaeSP
                        End If
                    Else
                        historicaSP = getCalc.gethistoricalCAByProject(period, "", CAName, valueType.typeCost, offsetConstantEnum.DataSP)
                        If historicaSP >= 0 Then
                            bacs += historicaSP
                        Else
                            alternaeSP = MyBase.SP(period)
                            Return alternaeSP
                        End If
                    End If
                Next
                Return bacs
            End If
        End If
        If historicaSP < 0 Then
            Return MyBase.SP(period)
        Else
            Return historicaSP
        End If
    End Function

    ''' <summary>
    ''' Change in BAC since the previous period. For example, a BAC of 110 in period 5 and 100 in
    ''' period 4 gives 10. For period 0 it asks BAC for period -1.
    ''' </summary>
    Default Public Overrides ReadOnly Property BACvar(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return BAC(period, datatype) - BAC(period - 1, datatype)
        End Get
    End Property
    ''' <summary>
    ''' Reserve left after approved and unapproved variations: MR minus AV minus NV, with both
    ''' variations taken as cumulative sums up to the period.
    ''' </summary>
    Public ReadOnly Property RMR2(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return MR(period) - AV(period, datatype) - NV(period, datatype)
        End Get
    End Property
    ''' <summary>
    ''' Reserve left after approved variations only.
    ''' </summary>
    Public ReadOnly Property RMR1(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return MR(period) - AV(period, datatype)
        End Get
    End Property
    ''' <summary>
    ''' Cumulative cost variance, early form, plus approved and unapproved variation. The CV part is
    ''' always cost, whatever datatype is.
    ''' </summary>
    Public ReadOnly Property CVVariation(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return CV(period, valueType.typeCost, PeriodDataBase.PeriodDataType.Cumulative, True) + AV(period, datatype) + _
            NV(period, datatype)
        End Get
    End Property
    ''' <summary>
    ''' BAC plus the reserve left after all variations.
    ''' </summary>
    Public ReadOnly Property BAC_RMR2(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return BAC(period, datatype) + RMR2(period, datatype)
        End Get
    End Property
    ''' <summary>
    ''' BAC plus the reserve left after approved variations.
    ''' </summary>
    Public ReadOnly Property BAC_RMR1(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return BAC(period, datatype) + RMR1(period, datatype)
        End Get
    End Property
    ''' <summary>
    ''' Adds BAC, reserve and the early cumulative cost variance, then subtracts both variations,
    ''' which is the same as BAC_RMR2 plus cost CV.
    ''' </summary>
    Public ReadOnly Property BACMGRVariationCV(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return BAC(period, datatype) + MR(period) - AV(period, datatype) - NV(period, datatype) + _
            CV(period, valueType.typeCost, PeriodDataBase.PeriodDataType.Cumulative, True)
        End Get
    End Property
    ''' <summary>
    ''' BAC plus the management reserve for the period.
    ''' </summary>
    Public Overrides ReadOnly Property BACMGR(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return BAC(period, datatype) + MR(period)
        End Get
    End Property
    ''' <summary>
    ''' BAC plus RMR3, which mixes reserve with cost-only variance and variation.
    ''' </summary>
    Public Overrides ReadOnly Property BAC_RMR3(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return BAC(period, datatype) + RMR3(period, early)
        End Get
    End Property
    ''' <summary>
    ''' Per-period PV scaled by the CA's weighting for the given index. A CA group uses its own PV;
    ''' any other node sums its children, so a non-CA node without children returns 0.
    ''' </summary>
    Public ReadOnly Property PVrpWeighted(ByVal period As Integer, ByVal datatype As valueType, ByVal weight As CAInfo.Weighting) As Double
        Get
            Dim myPV As Double
            Dim currentGroup As Grouping
            Dim ChildCA As CAInfo
            Dim fieldDetails As CACollection
            If ParentGroupsBy = CAfieldType.CA Then ' single CA no need to sum childrens
                fieldDetails = OBSCollection.CAContainerFactory(CAfieldType.CA)
                ChildCA = fieldDetails.getRealCADetails(myCode)
                Return PV(period, datatype, PeriodDataBase.PeriodDataType.Period) * ChildCA.weightings(weight)
            Else
                myPV = 0
                For Each currentGroup In children.Values
                    myPV += currentGroup.PVrpWeighted(period, datatype, weight)
                Next
                Return myPV
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same as PVrpWeighted, but on cumulative PV instead of per-period PV.
    ''' </summary>
    Public ReadOnly Property PVWeighted(ByVal period As Integer, ByVal datatype As valueType, ByVal weight As CAInfo.Weighting) As Double
        Get
            Dim myPV As Double
            Dim currentGroup As Grouping
            Dim ChildCA As CAInfo
            Dim fieldDetails As CACollection
            If ParentGroupsBy = CAfieldType.CA Then ' single CA no need to sum childrens
                fieldDetails = OBSCollection.CAContainerFactory(CAfieldType.CA)
                ChildCA = fieldDetails.getRealCADetails(myCode)
                Return PV(period, datatype, PeriodDataBase.PeriodDataType.Cumulative) * ChildCA.weightings(weight)
            Else
                myPV = 0
                For Each currentGroup In children.Values
                    myPV += currentGroup.PVWeighted(period, datatype, weight)
                Next
                Return myPV
            End If
        End Get
    End Property
    ''' <summary>
    ''' Escalation index at the CA's base date for the given weighting. It depends only on myCode's
    ''' CA, so every period returns the same value, and it is meaningful only on CA groups.
    ''' </summary>
    Public ReadOnly Property BaseIndex(ByVal period As Integer, ByVal datatype As valueType, ByVal weight As CAInfo.Weighting) As Double
        Get
            Dim childCA As CAInfo
            Dim fieldDetails As CACollection
            Dim escalations As Global.EVEngine.EscalationIndex
            Dim baseDate As Date

            fieldDetails = OBSCollection.CAContainerFactory(CAfieldType.CA)
            childCA = fieldDetails.getRealCADetails(myCode)
            baseDate = childCA.BaseDate
            escalations = Global.EVEngine.EscalationIndex.getSharedEscalationIndex
            Return escalations.GetIndexForDate(baseDate, weight)
        End Get
    End Property
    ''' <summary>
    ''' Escalation index at the last date of the period, worked out from the calculation's start
    ''' date and period type. Periods that end before the CA's base date use the base index, so
    ''' their escalation is zero.
    ''' </summary>
    Public ReadOnly Property EscalationIndex(ByVal period As Integer, ByVal datatype As valueType, ByVal weight As CAInfo.Weighting) As Double
        Get
            Dim fieldDetails As CACollection
            Dim escalations As Global.EVEngine.EscalationIndex
            Dim indexdate As Date
            Dim childCA As CAInfo
            Dim mycalc As Calculation
            Dim CalcType As periodCalculations

            mycalc = getCalc()
            fieldDetails = OBSCollection.CAContainerFactory(CAfieldType.CA)
            childCA = fieldDetails.getRealCADetails(myCode)
            CalcType = mycalc.CalculationType
            indexdate = CalcType.getLastDateForPeriod(mycalc.StartDate, period)
            If indexdate < childCA.BaseDate Then
                Return BaseIndex(period, datatype, weight)
            Else
                escalations = Global.EVEngine.EscalationIndex.getSharedEscalationIndex
                Return escalations.GetIndexForDate(indexdate, weight)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Relative growth of the index since the base date. For example, base 100 and period index 104
    ''' give 0.04. A zero base index returns 0 instead of dividing.
    ''' </summary>
    Public ReadOnly Property EscalationPercent(ByVal period As Integer, ByVal datatype As valueType, ByVal weight As CAInfo.Weighting) As Double
        Get
            Dim baseindexvalue As Double
            Dim indexdate As Double
            baseindexvalue = BaseIndex(period, datatype, weight)
            If isZero(baseindexvalue) Then
                Return 0  'can not do escalation so return zero
            Else
                indexdate = EscalationIndex(period, datatype, weight)

                Return (indexdate - baseindexvalue) / baseindexvalue
            End If
        End Get
    End Property
    ''' <summary>
    ''' The CA's escalation percentage applied to its weighted per-period PV. Other nodes sum their
    ''' children.
    ''' </summary>
    Public ReadOnly Property EscalationWeightedRP(ByVal period As Integer, ByVal datatype As valueType, ByVal weight As CAInfo.Weighting) As Double
        Get
            If ParentGroupsBy = CAfieldType.CA Then
                Return EscalationPercent(period, datatype, weight) * PVrpWeighted(period, datatype, weight)
            Else
                Dim mysum As Double = 0
                For Each child As Grouping In children.Values
                    mysum += child.EscalationWeightedRP(period, datatype, weight)
                Next
                Return mysum
            End If
        End Get
    End Property
    ''' <summary>
    ''' Cumulative weighted escalation, summing the per-period values from period 0 to period. Each
    ''' call repeats that sum, so the cost grows with the period.
    ''' </summary>
    Public ReadOnly Property EscalationWeighted(ByVal period As Integer, ByVal datatype As valueType, ByVal weight As CAInfo.Weighting) As Double
        Get
            Dim mysum As Double = 0
            For c As Integer = 0 To period
                mysum += Me.EscalationWeightedRP(c, datatype, weight)
            Next
            Return mysum
        End Get
    End Property
    ''' <summary>
    ''' Weighted per-period PV plus its escalation for a CA, summed over children elsewhere.
    ''' </summary>
    Public ReadOnly Property EscalatedPVweightedRP(ByVal period As Integer, ByVal datatype As valueType, ByVal weight As CAInfo.Weighting) As Double
        Get
            If ParentGroupsBy = CAfieldType.CA Then
                Return EscalationWeightedRP(period, datatype, weight) + PVrpWeighted(period, datatype, weight)
            Else
                Dim mysum As Double = 0
                For Each child As Grouping In children.Values
                    mysum += child.EscalatedPVweightedRP(period, datatype, weight)
                Next
                Return mysum
            End If
        End Get
    End Property
    ''' <summary>
    ''' Cumulative weighted PV plus cumulative weighted escalation for a CA, summed over children
    ''' elsewhere.
    ''' </summary>
    Public ReadOnly Property EscalatedPVweighted(ByVal period As Integer, ByVal datatype As valueType, ByVal weight As CAInfo.Weighting) As Double
        Get
            If ParentGroupsBy = CAfieldType.CA Then
                Return EscalationWeighted(period, datatype, weight) + PVWeighted(period, datatype, weight)
            Else
                Dim mysum As Double = 0
                For Each child As Grouping In children.Values
                    mysum += child.EscalatedPVweighted(period, datatype, weight)
                Next
                Return mysum
            End If
        End Get
    End Property
    ''' <summary>
    ''' Total escalation for the period across all weightings. The loop steps through the enum
    ''' values from A to G, so it relies on those values being consecutive, and a weighting outside
    ''' that range is not counted.
    ''' </summary>
    Public ReadOnly Property EscalationRP(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Dim mysum As Double = 0
            If ParentGroupsBy = CAfieldType.CA Then
                For weight As CAInfo.Weighting = CAInfo.Weighting.A To CAInfo.Weighting.G
                    mysum += EscalationWeightedRP(period, datatype, weight)
                Next
                Return mysum
            Else
                For Each child As Grouping In children.Values
                    mysum += child.EscalationRP(period, datatype)
                Next
                Return mysum
            End If
        End Get
    End Property
    ''' <summary>
    ''' Cumulative escalation summed over weightings A to G for a CA, and over children elsewhere.
    ''' </summary>
    Public ReadOnly Property Escalation(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Dim mysum As Double = 0
            If ParentGroupsBy = CAfieldType.CA Then
                For weight As CAInfo.Weighting = CAInfo.Weighting.A To CAInfo.Weighting.G
                    mysum += EscalationWeighted(period, datatype, weight)
                Next
                Return mysum
            Else
                For Each child As Grouping In children.Values
                    mysum += child.Escalation(period, datatype)
                Next
                Return mysum
            End If
        End Get
    End Property
    ''' <summary>
    ''' Unweighted per-period PV plus the total per-period escalation for a CA, summed over children
    ''' elsewhere.
    ''' </summary>
    Public ReadOnly Property EscalatedPVrp(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Dim mysum As Double = 0
            If ParentGroupsBy = CAfieldType.CA Then
                Return EscalationRP(period, datatype) + PV(period, datatype, PeriodDataBase.PeriodDataType.Period)
            Else
                For Each child As Grouping In children.Values
                    mysum += child.EscalatedPVrp(period, datatype)
                Next
                Return mysum
            End If
        End Get
    End Property
    ''' <summary>
    ''' Unweighted cumulative PV plus cumulative escalation for a CA, summed over children
    ''' elsewhere.
    ''' </summary>
    Public ReadOnly Property EscalatedPV(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Dim mysum As Double = 0
            If ParentGroupsBy = CAfieldType.CA Then
                Return Escalation(period, datatype) + PV(period, datatype, PeriodDataBase.PeriodDataType.Cumulative)
            Else
                For Each child As Grouping In children.Values
                    mysum += child.EscalatedPV(period, datatype)
                Next
                Return mysum
            End If
        End Get
    End Property
    ''' <summary>
    ''' Writes BAC_RMR3 across one row, one column per period, and formats the cells as datatype.
    ''' </summary>
    Public Overrides Sub PrintBAC_RMR3(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.BAC_RMR3(i, datatype, early)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes BAC plus reserve across one row.
    ''' </summary>
    Public Overrides Sub PrintBACMGR(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.BACMGR(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes RMR2 across one row.
    ''' </summary>
    Public Sub PrintRMR2(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.RMR2(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes RMR1 across one row.
    ''' </summary>
    Public Sub PrintRMR1(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.RMR1(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes CVVariation across one row.
    ''' </summary>
    Public Sub PrintCVVariation(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.CVVariation(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes weighted per-period PV across one row. The row stays blank when there is no CA at or
    ''' below this node.
    ''' </summary>
    Public Overrides Sub PrintPVrpWeighted(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, _
ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoEscalation() Then Exit Sub

        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet
        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.PVrpWeighted(i, datatype, weighting)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes weighted cumulative PV across one row, with the same CA check as the per-period
    ''' version.
    ''' </summary>
    Public Overrides Sub PrintPVWeighted(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, _
ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoEscalation() Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.PVWeighted(i, datatype, weighting)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub

    ''' <summary>
    ''' Writes the base index, which is the same for every period, across one row in index format.
    ''' </summary>
    Public Overrides Sub PrintBaseIndex(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, _
ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        ' Subtotal nodes have no single CA base date, so only CA groups print an index.
        If ParentGroupsBy <> CAfieldType.CA Then Exit Sub 'no index for subtotal

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.BaseIndex(i, datatype, weighting)
        Next
        If Not StartPeriod > endPeriod Then
            formatIndexRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)))
        End If
    End Sub
    ''' <summary>
    ''' Writes the period-end escalation index across one row. Only CA groups print it.
    ''' </summary>
    Public Overrides Sub PrintEscalationIndex(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, _
  ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        If ParentGroupsBy <> CAfieldType.CA Then Exit Sub 'no index for subtotal
        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.EscalationIndex(i, datatype, weighting)
        Next
        If Not StartPeriod > endPeriod Then
            formatIndexRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)))
        End If
    End Sub
    ''' <summary>
    ''' Writes the escalation percentage across one row in percent format. Only CA groups print it.
    ''' </summary>
    Public Overrides Sub PrintEscalationPercent(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, _
    ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        If ParentGroupsBy <> CAfieldType.CA Then Exit Sub 'no escaltion for subtotal
        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.EscalationPercent(i, datatype, weighting)
        Next
        If Not StartPeriod > endPeriod Then
            formatPercentRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)))
        End If
    End Sub

    ''' <summary>
    ''' Writes weighted per-period escalation across one row. The row stays blank when there is no
    ''' CA at or below this node.
    ''' </summary>
    Public Overrides Sub PrintEscalationWeightedRP(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, _
  ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoEscalation() Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.EscalationWeightedRP(i, datatype, weighting)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes cumulative weighted escalation across one row. The row stays blank when there is no
    ''' CA below this node.
    ''' </summary>
    Public Overrides Sub PrintEscalationWeighted(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, _
ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoEscalation() Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.EscalationWeighted(i, datatype, weighting)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes weighted per-period PV plus escalation across one row.
    ''' </summary>
    Public Overrides Sub PrintEscalatedPVweightedRP(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, _
    ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoEscalation() Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.EscalatedPVweightedRP(i, datatype, weighting)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes weighted cumulative PV plus escalation across one row.
    ''' </summary>
    Public Overrides Sub PrintEscalatedPVweighted(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, _
  ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoEscalation() Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.EscalatedPVweighted(i, datatype, weighting)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes per-period escalation over all weightings across one row.
    ''' </summary>
    Public Overrides Sub PrintEscalationRP(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoEscalation() Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.EscalationRP(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes cumulative escalation over all weightings across one row.
    ''' </summary>
    Public Overrides Sub PrintEscalation(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoEscalation() Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.Escalation(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes per-period PV plus escalation across one row.
    ''' </summary>
    Public Overrides Sub PrintEscalatedPVrp(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoEscalation() Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.EscalatedPVrp(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes cumulative PV plus escalation across one row.
    ''' </summary>
    Public Overrides Sub PrintEscalatedPV(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        If Not canDoEscalation() Then Exit Sub
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.EscalatedPV(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes BAC_RMR2 across one row.
    ''' </summary>
    Public Sub PrintBAC_RMR2(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.BAC_RMR2(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes BAC_RMR1 across one row.
    ''' </summary>
    Public Sub PrintBAC_RMR1(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.BAC_RMR1(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes BACMGRVariationCV across one row.
    ''' </summary>
    Public Sub PrintBACMGRVariationCV(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.BACMGRVariationCV(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
        End If
    End Sub

    ''' <summary>
    ''' Change in EAC since the previous period, using the historical-aware EAC above.
    ''' </summary>
    Public Overrides ReadOnly Property EACvar(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return EAC(period, datatype) - EAC(period - 1, datatype)
        End Get
    End Property
    ''' <summary>
    ''' Change in SP since the previous period.
    ''' </summary>
    Public Overrides ReadOnly Property SPvar(ByVal period As Integer) As Double
        Get
            Return SP(period) - SP(period - 1)
        End Get
    End Property

    ''' <summary>
    ''' BACvar as a fraction of the previous period's BAC. For example, 100 then 110 gives 0.1. A
    ''' zero previous BAC returns 0 instead of dividing.
    ''' </summary>
    Public Overrides ReadOnly Property BACvarPercent(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Dim BACvalue As Double
            BACvalue = BAC(period - 1, datatype)
            If isZero(BACvalue) Then
                Return 0
            Else
                Return Me.BACvar(period, datatype) / BACvalue
            End If
        End Get
    End Property
    ''' <summary>
    ''' EACvar as a fraction of the previous period's EAC, or 0 when that EAC is zero.
    ''' </summary>
    Public Overrides ReadOnly Property EACvarPercent(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Dim EACvalue As Double
            EACvalue = EAC(period - 1, datatype)
            If isZero(EACvalue) Then
                Return 0
            Else
                Return EACvar(period, datatype) / EACvalue
            End If
        End Get
    End Property
    ''' <summary>
    ''' SPvar as a fraction of the previous period's SP, or 0 when that SP is zero.
    ''' </summary>
    Public Overrides ReadOnly Property SPvarPercent(ByVal period As Integer) As Double
        Get
            Dim SPvalue As Double
            SPvalue = SP(period - 1)
            If isZero(SPvalue) Then
                Return 0
            Else
                Return SPvar(period) / SPvalue
            End If
        End Get
    End Property
    ''' <summary>
    ''' Actual commitment for the period. The flags are tested in order: a CA group uses the base
    ''' calculation, a node whose children can calculate sums them, and a gathering node sums its
    ''' hidden per-CA groups. With none of the flags set, the result is 0.
    ''' </summary>
    Public Overrides ReadOnly Property ACOM(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Dim mysum As Double = 0
            Dim currentGroup As Grouping

            If CanCalculateCom Then
                mysum = MyBase.ACOM(period, datatype)
            ElseIf ChildrenCanCalculateCom Then
                For Each currentGroup In children.Values
                    mysum += currentGroup.ACOM(period, datatype)
                Next
            ElseIf GatherChildCom Then
                For Each currentGroup In hiddenTasks.Values
                    mysum += currentGroup.ACOM(period, datatype)
                Next
            End If
            Return mysum
        End Get
    End Property
    ''' <summary>
    ''' Critical-task count from the historical float series when available. CA groups use their CA,
    ''' with or without the project code, and Project groups use their project. When Level is 0, the
    ''' empty project key is used. Other nodes, or a negative lookup result, use the counts gathered
    ''' in addTaskValues.
    ''' </summary>
    Public Overrides Function CriticalTasks(ByVal period As Integer) As Integer
        Dim historicalCriticalTasks As Integer
        Dim highlight As Boolean = False
        If Not canDoHistorical Then Return mycritical(period)

        historicalCriticalTasks = -1
        If ParentGroupsBy = CAfieldType.CA Then
            If HistoricaIncludesProject Then
                historicalCriticalTasks = getCalc.gethistoricalCAfloatByProject(period, Project, CA, historical.floatType.Critical)
            Else
                historicalCriticalTasks = getCalc.gethistoricalCAfloatByProject(period, "", CA, historical.floatType.Critical)
            End If
        ElseIf ParentGroupsBy = CAfieldType.Project Then
            historicalCriticalTasks = getCalc.gethistoricalProjectfloat(period, Project, historical.floatType.Critical)
        ElseIf Level = 0 Then
            historicalCriticalTasks = getCalc.gethistoricalProjectfloat(period, "", historical.floatType.Critical)
        End If
        ' Negative marks "no historical count", including the -1 set when no branch applied.
        If historicalCriticalTasks < 0 Then
            Return mycritical(period)
        Else
            Return historicalCriticalTasks
        End If
    End Function
    ''' <summary>
    ''' Near-critical count, chosen in the same way as CriticalTasks.
    ''' </summary>
    Public Overrides Function NearCriticalTasks(ByVal period As Integer) As Integer
        Dim highlight As Boolean = False
        Dim historicalNearCriticalTasks As Integer

        If Not canDoHistorical Then Return mynearcritical(period)
        historicalNearCriticalTasks = -1
        If ParentGroupsBy = CAfieldType.CA Then
            If HistoricaIncludesProject Then
                historicalNearCriticalTasks = getCalc.gethistoricalCAfloatByProject(period, Project, CA, historical.floatType.NearCritical)
            Else
                historicalNearCriticalTasks = getCalc.gethistoricalCAfloatByProject(period, "", CA, historical.floatType.NearCritical)
            End If
        ElseIf ParentGroupsBy = CAfieldType.Project Then
            historicalNearCriticalTasks = getCalc.gethistoricalProjectfloat(period, Project, historical.floatType.NearCritical)

        ElseIf Level = 0 Then
            historicalNearCriticalTasks = getCalc.gethistoricalProjectfloat(period, "", historical.floatType.NearCritical)
        End If
        If historicalNearCriticalTasks < 0 Then
            Return mynearcritical(period)
        Else
            Return historicalNearCriticalTasks
        End If

    End Function
    ''' <summary>
    ''' Non-critical count, chosen in the same way as CriticalTasks.
    ''' </summary>
    Public Overrides Function nonCriticalTasks(ByVal period As Integer) As Integer
        Dim highlight As Boolean = False
        Dim historicalNonCriticalTasks As Integer

        If Not canDoHistorical Then Return mynoncritical(period)
        historicalNonCriticalTasks = -1
        If ParentGroupsBy = CAfieldType.CA Then
            If HistoricaIncludesProject Then
                historicalNonCriticalTasks = getCalc.gethistoricalCAfloatByProject(period, Project, CA, historical.floatType.NonCritical)
            Else
                historicalNonCriticalTasks = getCalc.gethistoricalCAfloatByProject(period, "", CA, historical.floatType.NonCritical)
            End If
        ElseIf ParentGroupsBy = CAfieldType.Project Then
            historicalNonCriticalTasks = getCalc.gethistoricalProjectfloat(period, Project, historical.floatType.NonCritical)

        ElseIf Level = 0 Then
            historicalNonCriticalTasks = getCalc.gethistoricalProjectfloat(period, "", historical.floatType.NonCritical)
        End If
        If historicalNonCriticalTasks < 0 Then
            Return mynoncritical(period)
        Else
            Return historicalNonCriticalTasks
        End If
    End Function
    ''' <summary>
    ''' Density values come only from the counts gathered in addTaskValues; there is no historical
    ''' lookup for them.
    ''' </summary>
    Public Overrides Function CriticalTaskDesnity(ByVal period As Integer) As Integer
        Return mycriticalDesnity(period)
    End Function
    Public Overrides Function NearCriticalTaskDesnity(ByVal period As Integer) As Integer
        Return mynearcriticalDesnity(period)
    End Function
    Public Overrides Function nonCriticalTaskDesnity(ByVal period As Integer) As Integer
        Return mynoncriticalDesnity(period)
    End Function

    ''' <summary>
    ''' Brings ManagementReserveCum up to date when reserve was added since the last read, then
    ''' returns that period's sum.
    ''' </summary>
    Public ReadOnly Property MR(ByVal period As Integer) As Double
        Get
            accumulateMangementReserve()
            Return ManagementReserveCum(period)
        End Get
    End Property
    Public ReadOnly Property RMR3(ByVal period As Integer, ByVal early As Boolean) As Double
        'only get the option produced by early wit IMR3 The other should use the traditional formula RMR2 or RMR1
        Get
            ' Unlike RMR1 and RMR2, this uses the cost series for both the variance and the
            ' approved variation, whatever data type the caller works in.
            Return MR(period) + CV(period, valueType.typeCost, PeriodDataBase.PeriodDataType.Cumulative, early) - AV(period, valueType.typeCost)
        End Get
    End Property
    ''' <summary>
    ''' Planned commitment, from the same three sources, in the same order, as ACOM.
    ''' </summary>
    Public Overrides ReadOnly Property PCOM(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Dim mysum As Double = 0
            Dim currentGroup As Grouping
            If CanCalculateCom Then
                mysum = MyBase.PCOM(period, datatype)
            ElseIf ChildrenCanCalculateCom Then
                For Each currentGroup In children.Values
                    mysum += currentGroup.PCOM(period, datatype)
                Next
            ElseIf GatherChildCom Then
                For Each currentGroup In hiddenTasks.Values
                    mysum += currentGroup.PCOM(period, datatype)
                Next
            End If
            Return mysum
        End Get
    End Property

    ''' <summary>
    ''' Scheduled commitment, from the same three sources, in the same order, as ACOM.
    ''' </summary>
    Public Overrides ReadOnly Property SCOM(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim mysum As Double = 0
            Dim currentGroup As Grouping
            If CanCalculateCom Then
                mysum = MyBase.SCOM(period, datatype, early)
            ElseIf ChildrenCanCalculateCom Then
                For Each currentGroup In children.Values
                    mysum += currentGroup.SCOM(period, datatype, early)
                Next
            ElseIf GatherChildCom Then
                For Each currentGroup In hiddenTasks.Values
                    mysum += currentGroup.SCOM(period, datatype, early)
                Next
            End If
            Return mysum
        End Get
    End Property

    ''' <summary>
    ''' Writes ACOM per period when any commitment flag is set. Otherwise the whole row is left to
    ''' the base class.
    ''' </summary>
    Public Overrides Sub PrintACOM(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)

        If CanCalculateCom Or ChildrenCanCalculateCom Or GatherChildCom Then
            For i = StartPeriod To endPeriod
                lastcolumn = columnno + i - StartPeriod
                wsheet.Cells(rowno, lastcolumn).value = Me.ACOM(i, datatype)
            Next
            If Not StartPeriod > endPeriod Then
                Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
            End If
        Else
            MyBase.PrintACOM(datatype, StartPeriod, endPeriod, Startcell)
        End If
    End Sub
    ''' <summary>
    ''' Writes the single ACOMdate value into every column of the range. This requires a commitment
    ''' flag and an existing ACOM date; otherwise the base class prints the row.
    ''' </summary>
    Public Overrides Sub PrintACOMdate(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)

        If (CanCalculateCom Or ChildrenCanCalculateCom Or GatherChildCom) And MyBase.HaveACOMdate Then

            For i = StartPeriod To endPeriod
                lastcolumn = columnno + i - StartPeriod
                wsheet.Cells(rowno, lastcolumn).value = Me.ACOMdate
            Next
            If Not StartPeriod > endPeriod Then
                Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typeDate)
            End If
        Else
            MyBase.PrintACOMdate(StartPeriod, endPeriod, Startcell)
        End If
    End Sub
    ''' <summary>
    ''' Writes PCOM per period when a commitment flag is set, and otherwise uses the base class.
    ''' </summary>
    Public Overrides Sub PrintPCOM(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        If CanCalculateCom Or ChildrenCanCalculateCom Or GatherChildCom Then
            For i = StartPeriod To endPeriod
                lastcolumn = columnno + i - StartPeriod
                wsheet.Cells(rowno, lastcolumn).value = Me.PCOM(i, datatype)
            Next
            If Not StartPeriod > endPeriod Then
                Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
            End If
        Else
            MyBase.PrintPCOM(datatype, StartPeriod, endPeriod, Startcell)
        End If
    End Sub
    ''' <summary>
    ''' Writes the single PCOMdate into every column when a commitment flag is set.
    ''' </summary>
    Public Overrides Sub PrintPCOMdate(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)

        If CanCalculateCom Or ChildrenCanCalculateCom Or GatherChildCom Then

            For i = StartPeriod To endPeriod
                lastcolumn = columnno + i - StartPeriod
                wsheet.Cells(rowno, lastcolumn).value = Me.PCOMdate
            Next
            If Not StartPeriod > endPeriod Then
                Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typeDate)
            End If
        Else
            MyBase.PrintPCOMdate(StartPeriod, endPeriod, Startcell)
        End If
    End Sub
    ''' <summary>
    ''' Writes SCOM per period for the early or late series when a commitment flag is set.
    ''' </summary>
    Public Overrides Sub PrintSCOM(ByVal datatype As valueType, ByVal early As Boolean, _
                        ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        If CanCalculateCom Or ChildrenCanCalculateCom Or GatherChildCom Then
            For i = StartPeriod To endPeriod
                lastcolumn = columnno + i - StartPeriod
                wsheet.Cells(rowno, lastcolumn).value = Me.SCOM(i, datatype, early)
            Next
            If Not StartPeriod > endPeriod Then
                Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), datatype)
            End If
        Else
            MyBase.PrintSCOM(datatype, early, StartPeriod, endPeriod, Startcell)
        End If
    End Sub
    ''' <summary>
    ''' Writes the single SCOMdate for the chosen series into every column when a commitment flag is
    ''' set.
    ''' </summary>
    Public Overrides Sub PrintSCOMdate(ByVal early As Boolean, _
ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)

        If CanCalculateCom Or ChildrenCanCalculateCom Or GatherChildCom Then

            For i = StartPeriod To endPeriod
                lastcolumn = columnno + i - StartPeriod
                wsheet.Cells(rowno, lastcolumn).value = Me.SCOMdate(early)
            Next
            If Not StartPeriod > endPeriod Then
                Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typeDate)
            End If
        Else
            MyBase.PrintSCOMdate(early, StartPeriod, endPeriod, Startcell)
        End If
    End Sub
    ''' <summary>
    ''' Writes the period-independent CBV value into every column, formatted as a plain number.
    ''' </summary>
    Public Overrides Sub PrintCBV(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        If CanCalculateCom Or ChildrenCanCalculateCom Or GatherChildCom Then
            For i = StartPeriod To endPeriod
                lastcolumn = columnno + i - StartPeriod
                wsheet.Cells(rowno, lastcolumn).value = Me.CBV(early)
            Next
            If Not StartPeriod > endPeriod Then
                Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typenumber)
            End If
        Else
            MyBase.PrintCBV(early, StartPeriod, endPeriod, Startcell)
        End If
    End Sub
    ''' <summary>
    ''' Writes MR per period in cost format. Each read may trigger the lazy reserve accumulation.
    ''' </summary>
    Public Overrides Sub PrintMR(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.MR(i)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typeCost)
        End If
    End Sub
    ''' <summary>
    ''' Writes RMR3 per period in cost format.
    ''' </summary>
    Public Overrides Sub PrimtRMR3(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.RMR3(i, early)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typeCost)
        End If
    End Sub
    ''' <summary>
    ''' Writes pFactor per period in index format.
    ''' </summary>
    Public Overrides Sub PrintPfactor(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.pFactor(i, datatype, early)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typeIndex)
        End If
    End Sub
    ''' <summary>
    ''' Writes cumulative approved variation per period. The cells are always formatted as cost,
    ''' whatever datatype is.
    ''' </summary>
    Public Overrides Sub PrintAV(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.AV(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typeCost)
        End If
    End Sub
    ''' <summary>
    ''' Writes cumulative unapproved variation per period in cost format.
    ''' </summary>
    Public Sub PrintNV(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.NV(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typeCost)
        End If
    End Sub
    ''' <summary>
    ''' Writes total variation, approved plus unapproved, per period in cost format.
    ''' </summary>
    Public Sub PrintVR(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        For i = StartPeriod To endPeriod
            lastcolumn = columnno + i - StartPeriod
            wsheet.Cells(rowno, lastcolumn).value = Me.VR(i, datatype)
        Next
        If Not StartPeriod > endPeriod Then
            Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typeCost)
        End If
    End Sub
    ''' <summary>
    ''' Writes the single CSV value into every column when a commitment flag is set and an ACOM date
    ''' exists; otherwise the base class prints the row.
    ''' </summary>
    Public Overrides Sub PrintCSV(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim rowno As Integer, columnno As Integer, i As Integer, lastcolumn As Integer
        Dim wsheet As Microsoft.Office.Interop.Excel.Worksheet

        columnno = Startcell.Column
        rowno = Startcell.Row
        wsheet = DirectCast(Startcell.Parent, Microsoft.Office.Interop.Excel.Worksheet)

        If (CanCalculateCom Or ChildrenCanCalculateCom Or GatherChildCom) And MyBase.HaveACOMdate Then
            For i = StartPeriod To endPeriod
                lastcolumn = columnno + i - StartPeriod
                wsheet.Cells(rowno, lastcolumn).value = Me.CSV(early)
            Next
            If Not StartPeriod > endPeriod Then
                Misc.FormatRange(wsheet(Startcell, wsheet.Cells(rowno, lastcolumn)), valueType.typenumber)
            End If
        Else
            MyBase.PrintCSV(early, StartPeriod, endPeriod, Startcell)
        End If
    End Sub

    ''' <summary>
    ''' For example, code "A1" with description "Design" gives "A1 - Design". Committed, awarded and
    ''' contract-type nodes always return the bare label.
    ''' </summary>
    Public Function GroupDescription() As String
        If HasDescription Then
            Return myCode & " - " & task_Renamed
        Else
            Return myCode
        End If
    End Function

    ''' <summary>
    ''' Nothing only at the root and in hidden per-CA groups; the ancestor walks stop before
    ''' reaching it by checking groupingLevel.
    ''' </summary>
    Public ParentGrouping As Grouping
    ''' <summary>
    ''' Tasks held at a leaf, where GroupChildrenBy is None.
    ''' </summary>
    Public lostTasks As New List(Of PeriodDataBase)

    ''' <summary>
    ''' Variation amounts per period, split by approval state and by series. addVariation fills
    ''' them, and AV and NV sum them.
    ''' </summary>
    Private approvedCostPhased As New NonZeroArray(Of Double)
    Private approvedSPPhased As New NonZeroArray(Of Double)
    Private approvedWorkPhased As New NonZeroArray(Of Double)
    Private approvedQtyPhased As New NonZeroArray(Of Double)
    Private notApprovedCostPhased As New NonZeroArray(Of Double)
    Private notApprovedSPPhased As New NonZeroArray(Of Double)
    Private notApprovedWorkPhased As New NonZeroArray(Of Double)
    Private notApprovedQtyPhased As New NonZeroArray(Of Double)
    ''' <summary>
    ''' Float-category counts and densities per period, summed once per distinct task in
    ''' addTaskValues and used when no historical value applies.
    ''' </summary>
    Private mynoncritical As New NonZeroArray(Of Integer)
    Private mycritical As New NonZeroArray(Of Integer)
    Private mynearcritical As New NonZeroArray(Of Integer)
    Private mynoncriticalDesnity As New NonZeroArray(Of Integer)
    Private mycriticalDesnity As New NonZeroArray(Of Integer)
    Private mynearcriticalDesnity As New NonZeroArray(Of Integer)
    ''' <summary>
    ''' Records that a quantity unit has been decided, even if that unit is blank, so later tasks
    ''' cannot replace it.
    ''' </summary>
    Private SeenQtyUnit As Boolean = False
    ''' <summary>
    ''' TaskHash keys of tasks already counted into the float arrays at this node.
    ''' </summary>
    Private seenTasks As New List(Of String)
    ''' <summary>
    ''' Puts a task's variation amounts into the approved or unapproved arrays, at the period
    ''' containing the task's start date. Tasks without a variation add nothing.
    ''' </summary>
    Private Sub addVariation(ByVal currenttask As PeriodDataBase)  'allocated to approved/non approved arrays
        If currenttask.Variation = VariationType.None Then Exit Sub
        Dim selectedCost As NonZeroArray(Of Double)
        Dim selectedSP As NonZeroArray(Of Double)
        Dim selectedQty As NonZeroArray(Of Double)
        Dim selectedWork As NonZeroArray(Of Double)
        If currenttask.Variation = VariationType.Approved Then

            selectedCost = approvedCostPhased
            selectedSP = approvedSPPhased
            selectedWork = approvedWorkPhased
            selectedQty = approvedQtyPhased
        ElseIf currenttask.Variation = VariationType.notApproved Then
            selectedCost = notApprovedCostPhased
            selectedSP = notApprovedSPPhased
            selectedWork = notApprovedWorkPhased
            selectedQty = notApprovedQtyPhased
        Else
            Exit Sub
        End If
        Dim vdate As Date
        Dim period As Integer
        vdate = currenttask.StartDate
        ' All four series go to the same period, the one that holds the task's start date.
        period = getCalc.getperiodfordate(vdate)
        selectedCost(period) += currenttask.CostVariation
        selectedSP(period) += currenttask.SPVariation
        selectedWork(period) += currenttask.WorkVariation
        selectedQty(period) += currenttask.QtyVariation

    End Sub
    ''' <summary>
    ''' Cumulative approved variation: the sum of the chosen array from period 0 to period. For
    ''' example, 5 in period 1 and 3 in period 3 give AV(2)=5 and AV(3)=8. A negative period, or an
    ''' unsupported datatype, gives 0.
    ''' </summary>
    Protected Overrides Function AV(ByVal period As Integer, ByVal datatype As valueType) As Double
        Dim total As Double
        Dim lcounter As Integer
        Dim valuearray As NonZeroArray(Of Double)

        total = 0
        If datatype = valueType.typeCost Then
            valuearray = approvedCostPhased
        ElseIf datatype = valueType.typeSP Then
            valuearray = approvedSPPhased
        ElseIf datatype = valueType.typeWork Then
            valuearray = approvedWorkPhased
        ElseIf datatype = valueType.typeQty Then
            valuearray = approvedQtyPhased
        Else
            Return 0
        End If


        For lcounter = 0 To period
            total += valuearray(lcounter)
        Next
        Return total
    End Function
    ''' <summary>
    ''' Cumulative unapproved variation, summed in the same way as AV.
    ''' </summary>
    Private Function NV(ByVal period As Integer, ByVal datatype As valueType) As Double
        Dim total As Double
        Dim lcounter As Integer
        Dim valuearray As NonZeroArray(Of Double)

        total = 0
        If datatype = valueType.typeCost Then
            valuearray = notApprovedCostPhased
        ElseIf datatype = valueType.typeSP Then
            valuearray = notApprovedSPPhased
        ElseIf datatype = valueType.typeWork Then
            valuearray = notApprovedWorkPhased
        ElseIf datatype = valueType.typeQty Then
            valuearray = notApprovedQtyPhased
        Else
            Return 0
        End If


        For lcounter = 0 To period
            total += valuearray(lcounter)
        Next
        Return total
    End Function
    ''' <summary>
    ''' Total cumulative variation, approved and unapproved.
    ''' </summary>
    Private Function VR(ByVal period As Integer, ByVal datatype As valueType) As Double
        Return AV(period, datatype) + NV(period, datatype)
    End Function

    ''' <summary>
    ''' Merges one task into this node: it adds the period totals, widens the date ranges, adds the
    ''' variations, adds the float counts once per task, and reconciles the quantity unit. addtask
    ''' and the task copies into hidden groups both call it.
    ''' </summary>
    Private Sub addTaskValues(ByVal currenttask As PeriodDataBase)
        Dim lcounter As Integer

        Me.PeriodTotals.AddTotoals(currenttask.PeriodTotals)
        updateStartDate(currenttask.StartDate, valueType.typeAll)
        updateEndDate(currenttask.EndDate, valueType.typeAll)
        updateBaselineStartDate(currenttask.baselineStartDate, valueType.typeAll)
        updateBaselineEndDate(currenttask.baselineEndDate, valueType.typeAll)
        updateBaseline2StartDate(currenttask.baselineStartDate, valueType.typeAll)
        updateBaseline2EndDate(currenttask.baselineEndDate, valueType.typeAll)

        updateLateStartDate(currenttask.lateStartDate, valueType.typeAll)
        updateLateEndDate(currenttask.lateEndDate, valueType.typeAll)
        addVariation(currenttask)
        CostVariation += currenttask.CostVariation
        SPVariation += currenttask.SPVariation
        WorkVariation += currenttask.WorkVariation
        QtyVariation += currenttask.QtyVariation
        ' The float counts are added only the first time a Project~UID key reaches this node, so a
        ' task arriving twice is counted once.
        If Not seenTasks.Contains(TaskHash(currenttask)) Then
            seenTasks.Add(TaskHash(currenttask))
            ' The loop starts at -1, so the slot before period 0 is also carried.
            For lcounter = -1 To getCalc.lastperiod
                mynoncritical(lcounter) += currenttask.nonCriticalTasks(lcounter)
                mycritical(lcounter) += currenttask.CriticalTasks(lcounter)
                mynearcritical(lcounter) += currenttask.NearCriticalTasks(lcounter)
                mynoncriticalDesnity(lcounter) += currenttask.nonCriticalTaskDesnity(lcounter)
                mycriticalDesnity(lcounter) += currenttask.CriticalTaskDesnity(lcounter)
                mynearcriticalDesnity(lcounter) += currenttask.NearCriticalTaskDesnity(lcounter)
            Next
        End If
        ' The first task decides the unit while none is set. After that, any non-blank unit that
        ' differs, ignoring case and outer spaces, blanks it. For example, "m" then "M " keeps
        ' "m", while "m" then "kg" gives "". A blank unit stays blank once SeenQtyUnit is True.
        If QtyUnit = "" Then
            If Not SeenQtyUnit Then
                QtyUnit = currenttask.QtyUnit
                SeenQtyUnit = True
            End If
        Else
            If Trim(currenttask.QtyUnit) <> "" Then
                If UCase(Trim(QtyUnit)) <> UCase(Trim(currenttask.QtyUnit)) Then
                    QtyUnit = ""
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Distinct CA codes seen by committed, awarded and contract-type nodes, filled from tasks,
    ''' actuals and reserve. BAC, EAC and SP sum per-CA history over it.
    ''' </summary>
    Private CAlist As New List(Of String)
    ''' <summary>
    ''' Actuals add only their period totals; they do not affect dates, variations, float counts or
    ''' the quantity unit.
    ''' </summary>
    Private Sub addTaskValues(ByVal currenttask As ActualGrouping)
        Me.PeriodTotals.AddTotoals(currenttask.PeriodTotals)
    End Sub

End Class
