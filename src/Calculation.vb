Imports System.Windows.Forms
Imports Microsoft.Office.Interop

''' <summary>
''' Holds the loaded tasks and the calculated totals for the whole project, by project and by
''' reporting-field value. It adds status-date, historical, actuals, cash-position and interest
''' handling on top of the base period data.
''' </summary>
Class Calculation
    Inherits PeriodDataBase

  
    Private headPtr As task
    Public firstdate As Date
    Public lastdate As Date
    Public options As CalculationOptions
    Public myMetaData As New MetaDataList
    Public MgmtReserve As New ManagementReserve

    Public lastperiod As Integer '  total no. of periods
    Public CalculationType As periodCalculations
    Private myCAes As OBSCollection
    Private myOBSes As SortedDictionary(Of String, String)
    Public datafile As evefile
    Public historicalData As historical
    Protected myHaveHistorical As Boolean

    Public filteredCACollection As SortedDictionary(Of String, CATask)
    Private unfilteredCAes As New Specialized.StringCollection
    'milestone only change
    Public CAByProject As SortedDictionary(Of String, SortedDictionary(Of String, CATask))
    Public TotalsByProject As SortedDictionary(Of String, CATask)

    Public HaveActuals As Boolean
    Public LastActualsPeriod As Integer
    Public actuals As ActualsContainer

    Private Calculated As Boolean
    Private DataLoaded As Boolean
    Public amInvetstmentAnalysis As Boolean = False
    Public amCashPosition As Boolean = False
    Public QtyUnitType As String = ""
    ''' <summary>
    ''' These flags are valid only after Calculate has run. Until then they throw, including after a
    ''' LoadData with SupressCalculation set.
    ''' </summary>
    Overrides ReadOnly Property hasEVCost() As Boolean
        Get
            If Not Calculated Then
                Throw New ApplicationException("Attempting to use hasEVost without calculating")
            End If
            Return MyBase.hasEVCost
        End Get
    End Property
    Overrides ReadOnly Property hasWork() As Boolean
        Get
            If Not Calculated Then
                Throw New ApplicationException("Attempting to use hasWork without calculating")
            End If
            Return MyBase.hasWork
        End Get
    End Property
    Overrides ReadOnly Property hasQty() As Boolean
        Get
            If Not Calculated Then
                Throw New ApplicationException("Attempting to use hasQty without calculating")
            End If
            Return MyBase.hasQty
        End Get
    End Property

    Overrides ReadOnly Property hasSP() As Boolean
        Get
            If Not Calculated Then
                Throw New ApplicationException("Attempting to use hasSp without calculating")
            End If
            Return MyBase.hasSP
        End Get
    End Property
    'end milestone only change
    Public Function getReprotField() As CAfieldType
        ' Valid only after LoadData has set options.
        Return options.ReportingField
    End Function
    Public Function getperiodfordate(ByVal reportDate As DateTime) As Integer
        Return CalculationType.calculateGap(Me.firstdate, reportDate)
    End Function
    Public Function GetCustomFloat() As Integer
        Return datafile.getNearCriticalLag
    End Function

    Public UnassignedGroupedActuals As New Dictionary(Of String, ActualGrouping)(System.StringComparer.CurrentCultureIgnoreCase)

    'milestone only change
    Public Function getActualGrouping(ByVal project As String, ByVal ca As String, ByVal obs As String, ByVal resource As String, ByVal Stage As String, ByVal Area As String, ByVal user1 As String, ByVal user2 As String) As ActualGrouping
        ' Groupings are keyed on all eight fields joined with "~*~", and the dictionary ignores
        ' case. Calls that differ only in letter case therefore share one grouping object, which
        ' keeps the casing of the first call.
        If Not UnassignedGroupedActuals.ContainsKey(GenerateUniqueIdForGrouping(project, ca, obs, resource, Stage, Area, user1, user2)) Then
            Dim ag As New ActualGrouping
            ag.Project = project
            ag.CA = ca
            ag.OBS = obs
            ag.Resource = resource
            ag.Stage = Stage
            ag.Area = Area
            ag.User1 = user1
            ag.User2 = user2
            UnassignedGroupedActuals.Add(GenerateUniqueIdForGrouping(project, ca, obs, resource, Stage, Area, user1, user2), ag)
            Return ag
        Else
            Return UnassignedGroupedActuals(GenerateUniqueIdForGrouping(project, ca, obs, resource, Stage, Area, user1, user2))
        End If
    End Function
    Private Function GenerateUniqueIdForGrouping(ByVal project As String, ByVal ca As String, ByVal obs As String, ByVal resource As String, ByVal Stage As String, ByVal Area As String, ByVal user1 As String, ByVal user2 As String) As String
        Return project & "~*~" & ca & "~*~" & obs & "~*~" & resource & "~*~" & Stage & "~*~" & Area & "~*~" & user1 & "~*~" & user2
    End Function

    Public ReadOnly Property CAtext() As String
        Get
            Return GetGroupingfieldName(options.ReportingField)
        End Get
    End Property

    Public ReadOnly Property CAshortText() As String
        Get
            Return GetShortGroupingfieldName(options.ReportingField)
        End Get
    End Property

    ''' <summary>
    ''' SP is a cost figure, so it uses the cost units.
    ''' </summary>
    Public Function GetScaling(ByVal datatype As valueType) As UnitScale
        Select Case datatype
            Case valueType.typeCost
                Return options.CostUnits
            Case valueType.typeSP
                Return options.CostUnits
            Case valueType.typeWork
                Return options.WorkUnits
            Case valueType.typeQty
                Return options.QtyUnits
            Case Else
                Throw New ArgumentException("Invalid argument to GetScaling")
        End Select
    End Function

    Public ReadOnly Property calculatedTasks() As Integer
        Get
            Return numberCalculatedTasks
        End Get
    End Property
    Private numberCalculatedTasks As Integer

    Private numberTotalTasks As Integer
    Private progressTotalNumTasks As Integer
    Public ReadOnly Property TaskCount() As Integer
        Get
            Return numberTotalTasks
        End Get
    End Property
    Public ReadOnly Property UsePercentComplete() As Boolean
        Get
            Return options.PercentComplete
        End Get
    End Property
    Public ReadOnly Property head() As task
        Get
            Return headPtr
        End Get
    End Property
    Public ReadOnly Property GetFilter() As Filters
        Get
            Return options.Filter
        End Get
    End Property


    Public ReadOnly Property GetCACollection() As OBSCollection
        Get
            ''''code changes for KPI if required
            Return OBSCollection.CAContainerFactory(options.ReportingField)
        End Get
    End Property
    Public ReadOnly Property historicalExists() As Boolean
        Get
            ' True whenever the workbook has a historical sheet, whether or not it was loaded.
            Return datafile.HistoricalDataSheet IsNot Nothing
        End Get
    End Property
    Public ReadOnly Property useHistorical() As Boolean
        Get
            ' Historical values exist only per CA, so they apply only when CA is the reporting
            ' field, even if the user loaded them.
            Return myHaveHistorical And options.Filter.CanDoHistorical _
             And options.ReportingField = CAfieldType.CA

        End Get
    End Property
    Public ReadOnly Property UserSelectedHistorical() As Boolean
        Get
            ' Unlike useHistorical, this ignores the filter and the reporting field.
            Return myHaveHistorical
        End Get
    End Property

    Public ReadOnly Property WorkUnits() As String
        Get
            If options.Staffing Then
                Return "Staff"
            Else
                Return "Work"
            End If
        End Get
    End Property
    Public ReadOnly Property QtyItemDescription() As String
        Get
            ' With a resource filter, the quantity unit is that resource's own unit. Otherwise the
            ' unit collected while loading tasks is used.
            If options.Filter.haveFilterForField(CAfieldType.Resource) Then
                ''''code changes for KPI if required
                Dim resources As ResourceCollection = OBSCollection.CAContainerFactory(CAfieldType.Resource)
                Dim resourceFetched As ResourceInfo
                resourceFetched = resources.getRealResourceDetails(options.Filter.GetStringForField(CAfieldType.Resource))
                Return resourceFetched.Unit
            Else
                Return QtyUnitType
            End If

        End Get
    End Property
    Public ReadOnly Property UseSPasBAC As Boolean
        Get
            Return options.SPasBAC
        End Get
    End Property
    Public ReadOnly Property UseBAC2asBAC As Boolean
        Get
            Return options.BAC2asBAC
        End Get
    End Property
    Public ReadOnly Property HasPVPercent As Boolean
        Get
            Return options.PVPercent
        End Get
    End Property
    Public Function projectname() As String
        Dim project, retstr As String

        ' With no project filter and exactly one project, the name comes from the head task's
        ' project.
        If options.Filter.ProjectFilter = "" And TotalsByProject.Count = 1 Then
            project = Me.headPtr.Project
            retstr = OBSCollection.CAContainerFactory(CAfieldType.Project).getCADetails(project).description
        ElseIf options.Filter.ProjectFilter = "" And TotalsByProject.Count <> 1 Then
            ' "All Projects" is also looked up in the project table, so a description entered
            ' under that name replaces the default text.
            project = "All Projects"
            retstr = OBSCollection.CAContainerFactory(CAfieldType.Project).getCADetails(project).description
            If retstr = "" Then
                Return "All Projects"
            Else
                Return retstr
            End If
        Else
            ' The project filter must be a key of TotalsByProject, or the lookup throws.
            project = TotalsByProject(options.Filter.ProjectFilter).Project
            retstr = OBSCollection.CAContainerFactory(CAfieldType.Project).getCADetails(project).description
        End If
        If retstr = "" Then
            Return project
        Else
            Return project & " - " & retstr
        End If
    End Function

#Region "Minor calculations"

    ''' <summary>
    ''' Includes Period itself: Period 2 sums indices 0, 1 and 2, and a Period of -1 returns 0. The
    ''' ByRef arguments are not changed.
    ''' </summary>
    Public Function Cumulative(ByRef data As ProjectTotalArray, ByRef row As offsetConstantEnum, _
                               ByRef Period As Integer) As Double
        'returns the sum of the values for all periods up to and including 'period'
        Dim retval As Double
        Dim i As Integer
        For i = 0 To Period
            retval += data.index(row, i)
        Next i
        Return retval
    End Function
    Public Sub ExpandProject(ByRef newFinishDate As Date, ByRef newFinishPeriod As Integer)
        ' Only moves the end of the project. Period totals are not recalculated here.
        lastperiod = newFinishPeriod
        lastdate = newFinishDate
    End Sub
#End Region
#Region "Historical code"

    'for interactive mode, it's only necessary to load the requested filter
    ' for reporting purposes, multiple filters must be loaded, so you just
    ' load the whole thing.
    Protected Function getHistoricalValue(ByVal currentPeriod As Integer, ByVal datatype As valueType,
    ByVal datafield As offsetConstantEnum) As Double
        ' Returns the historical value for the current filter. When none is found, it returns the
        ' calculated total for the filtered project, or for everything when there is no project
        ' filter.
        Dim found As Boolean = False
        Dim hvalue As Double
        'the work around for cumulative data. I can't subtract cummulative historical data
        If options.Filter.CanDoOnlyByfield(CAfieldType.CA) And
        options.ReportingField = CAfieldType.CA Then
            ' A filter on CA alone, with CA reporting, is answered from that CA's figures rather
            ' than the project's.
            Return getHistoricalCAValue(currentPeriod, options.Filter.GetStringForField(CAfieldType.CA), datatype, datafield)
        End If
        If myHaveHistorical And options.Filter.CanDoHistorical Then
            hvalue = historicalData.HistoricalProjectDataForPeriod(currentPeriod, options.Filter.ProjectFilter, datatype, datafield, _
            options, found)
        End If
        If Not found Then
            If options.Filter.ProjectFilter = "" Then
                Return MyBase.TotalData(datatype, datafield)
            Else
                Return TotalsByProject(options.Filter.ProjectFilter).TotalData(datatype, datafield)
            End If
        Else
            Return hvalue
        End If
    End Function

    Public Function getHistoricalCAValue(ByVal currentPeriod As Integer, ByVal CA As String, ByVal datatype As valueType,
    ByVal datafield As offsetConstantEnum) As Double
        ' Falls back to the calculated CA total. With a project filter, the CA must exist under
        ' that project in CAByProject.
        Dim found As Boolean = False
        Dim hvalue As Double
        If myHaveHistorical And options.Filter.CanDoHistorical And
        options.ReportingField = CAfieldType.CA Then
            hvalue = historicalData.HistoricalCADataForPeriod(currentPeriod, options.Filter.ProjectFilter, CA, datatype, datafield, _
            options, found)
        End If
        If Not found Then
            If options.Filter.ProjectFilter = "" Then
                Return filteredCACollection(CA).TotalData(datatype, datafield)
            Else
                Return CAByProject(options.Filter.ProjectFilter)(CA).TotalData(datatype, datafield)
            End If
        Else
            Return hvalue
        End If
    End Function
    Public Function getHistoricalCAfloat(ByVal currentPeriod As Integer, ByVal CA As String,
                                         ByVal datafield As historical.floatType) As Integer
        Dim found As Boolean = False
        Dim hvalue As Integer
        If myHaveHistorical And options.Filter.CanDoHistorical And
        options.ReportingField = CAfieldType.CA Then
            hvalue = historicalData.HistoricalCAFloatForPeriod(currentPeriod, options.Filter.ProjectFilter, _
                        CA, datafield, found)
        End If
        ' -1 means no historical float was found.
        If Not found Then Return -1
        Return hvalue

    End Function
    Public Function gethistoricalCAByProject(ByVal currentPeriod As Integer,
    ByVal project As String, ByVal CA As String, _
     ByVal datatype As valueType, ByVal datafield As offsetConstantEnum) As Double
        ' Returns -1 when historical data cannot be used here; otherwise it returns whatever the
        ' lookup gives.
        Dim found As Boolean
        If myHaveHistorical And options.Filter.CanDoHistorical And
        options.ReportingField = CAfieldType.CA Then
            Return historicalData.HistoricalCADataForPeriod(currentPeriod, project, CA, datatype, datafield, _
            options, found)
        End If
        Return -1
    End Function
    Public Function gethistoricalCADateByProject(ByVal currentPeriod As Integer,
    ByVal project As String, ByVal CA As String, _
     ByVal datafield As historical.DateType) As Date
        ' Date.MinValue means historical data cannot be used here.
        Dim found As Boolean
        If myHaveHistorical And options.Filter.CanDoHistorical And
        options.ReportingField = CAfieldType.CA Then
            Return historicalData.HistoricalCADateForPeriod(currentPeriod, project, CA, datafield, _
                        found)
        End If
        Return Date.MinValue
    End Function
    Public Function gethistoricalCAfloatByProject(ByVal currentPeriod As Integer,
    ByVal project As String, ByVal CA As String, _
     ByVal datafield As historical.floatType) As Integer
        Dim found As Boolean
        If Me.useHistorical Then
            Return historicalData.HistoricalCAFloatForPeriod(currentPeriod, project, CA, datafield, _
                        found)
        End If
        Return -1
    End Function

    Public Function gethistoricalProject(ByVal currentPeriod As Integer, _
   ByVal project As String, _
     ByVal datatype As valueType, ByVal datafield As offsetConstantEnum) As Double
        Dim found As Boolean
        If Me.useHistorical Then
            Return historicalData.HistoricalProjectDataForPeriod(currentPeriod, project, datatype, datafield, _
            options, found)
        End If
        Return -1
    End Function
    Public Function gethistoricalProjectDate(ByVal currentPeriod As Integer, _
     ByVal project As String, _
     ByVal datafield As historical.DateType) As Date
        Dim found As Boolean
        If Me.useHistorical Then
            Return historicalData.HistoricalDateForPeriod(currentPeriod, project, datafield, _
                        found)
        End If
        Return Date.MinValue
    End Function
    Public Function gethistoricalProjectfloat(ByVal currentPeriod As Integer, _
    ByVal project As String, _
     ByVal datafield As historical.floatType) As Integer
        Dim found As Boolean
        If Me.useHistorical Then
            Return historicalData.HistoricalFloatForPeriod(currentPeriod, project, datafield, _
                        found)
        End If
        Return -1
    End Function


    Overrides Function BAC(ByVal period As Integer, _
            ByVal datatype As valueType) As Double
        'milestone only change
        If Not (Me.myHaveHistorical) Or Me.options.BAC2asBAC Then
            Return MyBase.BAC(period, datatype)
        Else
            '/end only change
            Dim HVALUE As Double
            HVALUE = getHistoricalValue(period, datatype, offsetConstantEnum.DataBAC)
            ' A negative historical value is treated as missing, and the calculated BAC is used.
            If HVALUE < 0 Then
                Return MyBase.BAC(period, datatype)
            Else
                Return HVALUE
            End If
        End If
        'end milestone only change
    End Function
    Overrides Function EAC(ByVal period As Integer, _
            ByVal datatype As valueType) As Double
        Dim HVALUE As Double
        If Not myHaveHistorical Then
            Return MyBase.EAC(period, datatype)
        End If
        HVALUE = getHistoricalValue(period, datatype, offsetConstantEnum.DataEAC)
        If HVALUE < 0 Then
            Return MyBase.EAC(period, datatype)
        Else
            Return HVALUE
        End If
    End Function
    Overrides Function SP(ByVal period As Integer) As Double
        Dim HVALUE As Double
        If Not myHaveHistorical Then
            Return MyBase.SP(period)
        End If
        HVALUE = getHistoricalValue(period, valueType.typeCost, offsetConstantEnum.DataSP)
        If HVALUE < 0 Then
            Return MyBase.SP(period)
        Else
            Return HVALUE
        End If
    End Function
    Public Function haveHistoric() As Boolean
        ' Calculate sets historicalData to Nothing when loading fails or finds nothing, so this is
        ' False in both cases.
        If historicalData Is Nothing Or Not myHaveHistorical Then

            Return False
        Else
            Return historicalData.havehistoricaldata
        End If
    End Function
#End Region
    Public Function statusdate() As Date
        'returns the end date of the status period

        Return CalculationType.getLastPeriodDay(CalculationType.getLastDateForPeriod(firstdate, realStatusPeriod))

    End Function
    Private DirtyStatus As Boolean = True
    Private NoValidStatus As Boolean = False
    Private CachedStatusDate As DateTime


    Public Function ActualStatusDate() As DateTime
        ' Reads the status date from cell B2 of the control sheet. A valid date is cached and B2
        ' is not read again, so later edits to the cell are not seen. An empty cell sets
        ' NoValidStatus; after that the sheet is not read and firstdate is returned. Text that is
        ' not a date is not cached, so the cell is read again on every call. HaveCalcualtedStatus
        ' is True only while firstdate stands in for the status date.
        Dim temp As String
        If DirtyStatus Then
            temp = ""
            If Not NoValidStatus Then
                If datafile.ControlSheet.Range("B2").Value Is Nothing Then
                    temp = ""
                    NoValidStatus = True
                Else
                    temp = datafile.ControlSheet.Range("B2").Value.ToString
                End If
            End If
            If Trim(temp) = "" Or Not IsDate(temp) Then
                ActualStatusDate = Me.firstdate
                HaveCalcualtedStatus = True

            Else
                ActualStatusDate = CDate(temp)
                Me.CachedStatusDate = ActualStatusDate
                Me.DirtyStatus = False
                HaveCalcualtedStatus = False
            End If
            Return ActualStatusDate
        Else
            Return CachedStatusDate
        End If
    End Function

    Public Function ConvertDateToPeriod(ByVal myDate As Date) As Integer
        ' Returns the last period that is complete on myDate. A date on the last day of the period
        ' calculateGap gives for it keeps that period; any other date steps back one. Example: a
        ' date in the middle of period 3 gives 2, the last day of period 3 gives 3, and a date
        ' inside period 0 gives -1.
        Dim statusDateEndPeriod As Integer
        statusDateEndPeriod = CalculationType.calculateGap(firstdate, myDate)
        If myDate <> CalculationType.getLastPeriodDay(CalculationType.getLastDateForPeriod(firstdate, statusDateEndPeriod)) Then statusDateEndPeriod = statusDateEndPeriod - 1
        Return statusDateEndPeriod
    End Function

    Public Function realStatusPeriod() As Integer
        Return ConvertDateToPeriod(ActualStatusDate())
    End Function
    Public Function statusPeriod0() As Integer
        ' Clamped to 0 through lastperiod, so it can index period arrays even when the status date
        ' falls outside the project.
        Return Math.Max(Math.Min(realStatusPeriod, lastperiod), 0)
    End Function
    Public Function statusPeriod() As Integer
        'returns the period in which the current status date falls, -1 if the status date precedes the start of the project
        Dim retval As Integer
        ' The upper bound is lastperiod, so a status date after the end of the project reports the
        ' last period.
        retval = Math.Max(Math.Min(realStatusPeriod, lastperiod), (-1))
        Return retval
    End Function
    'milestone only change

    Public Function statusInProject() As Boolean
        'returns true if the status date falls within the project
        Dim result As Integer
        ' Uses the same period rule as ConvertDateToPeriod but without clamping. A date before the
        ' first complete period, or past lastperiod, gives False.
        result = CalculationType.calculateGap(firstdate, ActualStatusDate)
        If ActualStatusDate <> CalculationType.getLastPeriodDay(CalculationType.getLastDateForPeriod(firstdate, result)) Then result = result - 1
        Return result >= 0 And result <= lastperiod
    End Function


    'end milestone only change
#Region "Loading Data"

    'loads the descriptions for each CA
    Private Sub fillCADescriptions()
        ' Sets each total's display text to its description, or to its code when there is no
        ' description. A blank code with no description is shown as "Unspecified" followed by the
        ' reporting field's name.
        Dim temp As CATask

        Dim caObject As OBSCollection
        caObject = GetCACollection()
        For Each temp In filteredCACollection.Values
            Dim description As String
            description = caObject.getCADetails(temp.ReportingField).description
            If description = "" And temp.ReportingField = "" Then
                description = "Unspecified " & CAtext
            End If
            If description = "" Then
                temp.task_Renamed = temp.ReportingField
            Else
                temp.task_Renamed = description
            End If
        Next
        For Each byproject As SortedDictionary(Of String, CATask) In CAByProject.Values
            For Each temp In byproject.Values
                Dim description As String
                description = caObject.getCADetails(temp.ReportingField).description
                If description = "" And temp.ReportingField = "" Then
                    description = "Unspecified " & CAtext

                End If
                If description = "" Then
                    temp.task_Renamed = temp.ReportingField
                Else
                    temp.task_Renamed = description
                End If
            Next
        Next

        'milestone only change
        caObject = OBSCollection.CAContainerFactory(CAfieldType.Project)
        ' Project totals always use the project table, whatever the reporting field is.
        For Each temp In TotalsByProject.Values
            Dim description As String
            description = caObject.getCADetails(temp.Project).description
            If description = "" Then
                temp.task_Renamed = temp.Project
            Else
                temp.task_Renamed = description
            End If
        Next
        'end milestone only change
    End Sub

    Public ReadOnly Property HasStaffing() As Boolean
        Get
            Return options.Staffing
        End Get
    End Property

    Public ReadOnly Property StaffingLevel() As Double
        Get
            Return options.StaffingRate
        End Get
    End Property


    Public ReadOnly Property hasCurrencyAdjustment() As Boolean
        Get
            Return options.CostConversion
        End Get
    End Property
    Public ReadOnly Property currencyAdjsutment() As Double
        Get
            Return options.CostconversionValue
        End Get
    End Property
    'milestone only change
    Public Function GerProjectList() As Specialized.StringCollection
        ' return the names of all of the projects for the filter menu.
        Dim CAes As New Specialized.StringCollection
        ' "All Projects" always comes first. Project names follow in TotalsByProject's sorted,
        ' case-insensitive order.
        CAes.Add("All Projects")
        For Each caid As CATask In TotalsByProject.Values
            CAes.Add(caid.Project)
        Next
        Return CAes
    End Function

    Public Function projectExists(ByVal projectname As String) As Boolean
        ' Any lookup error, such as a missing key, turns into False and the error state is
        ' cleared.
        projectExists = True
        On Error Resume Next
        Dim temp_caid As CATask
        temp_caid = TotalsByProject(UCase(Trim(projectname)))
        If Err.Number <> 0 Then
            On Error GoTo 0
            projectExists = False
        End If
        On Error GoTo 0
    End Function
    'end milestone only change
#End Region

    Public Function GetallCAes() As Specialized.StringCollection
        ' Returns each unfiltered CA after rollup, once per rolled-up name, in sorted order.
        Dim orgrollup As String
        Dim newrollup As String
        Dim rpcas As New Specialized.StringCollection

        For Each orgrollup In unfilteredCAes
            newrollup = options.rollup.Rollup(orgrollup)
            If Not rpcas.Contains(newrollup) Then rpcas.Add(newrollup)
        Next
        ' ArrayList.Adapter wraps the collection, so the sort reorders rpcas itself.
        ArrayList.Adapter(rpcas).Sort()
        Return rpcas

    End Function
    Public Function GetallOBSes() As SortedDictionary(Of String, String)
        Return myOBSes
    End Function
    Public HaveCalcualtedStatus As Boolean = False

    ''' <summary>
    ''' Loads escalation, OBS, tasks and management reserve, in that order, then calculates unless
    ''' SupressCalculation is set. After any stage with errors it returns at once unless
    ''' continueOnError is set. Anything that reads options or datafile needs this to have run
    ''' first.
    ''' </summary>
    Public Function LoadData(ByRef sourcebook As evefile, _
  ByVal options As CalculationOptions, _
  ByVal progressBar As ProgressBar, ByVal progressIncludesCalculate As Boolean) As ErrorList
        'loads the task- and resource lists from a spreadsheet
        'sourcebook points to the source workbook

        Dim hasStartEarly, haveStartLate, hasYearEarly, hasYearLate, haveEarlyStaff As Boolean
        Dim totalBACWorkEarly, totalBACWorkLate, totalBACEarly, totalBACLate, totalSP, totalWorkSP As Double
        Dim totalProjectQtyEarly, totalProjectQtyLate, totalProjectBudgetSTaff As Double
        Dim totalProjectBacWithoutESC As Double
        Dim rngTasks As Excel.Range
        Dim results(,) As Object
        Dim rtnErrors As New ErrorList
        Me.options = options
        Dim allWorkAreas As New Dictionary(Of String, PeriodDataBase)(System.StringComparer.CurrentCultureIgnoreCase)
        CAByProject = New SortedDictionary(Of String, SortedDictionary(Of String, CATask))(System.StringComparer.CurrentCultureIgnoreCase)
        TotalsByProject = New SortedDictionary(Of String, CATask)(System.StringComparer.CurrentCultureIgnoreCase)

        Dim maxProgress As Integer
        Dim firstRow As Integer
        setCursor(Excel.XlMousePointer.xlWait)

        ' Estimate data can run without a status date, so only other data gets this warning.
        If Not options.EstimateData AndAlso sourcebook.ControlSheet.Range("B2").Value Is Nothing Then
            rtnErrors.AddError(New EVEError("There is no status date for this project", _
            EVEError.ErrorLevel.Warning))
        End If
        System.Windows.Forms.Application.DoEvents()
        myOBSes = New SortedDictionary(Of String, String)(System.StringComparer.CurrentCultureIgnoreCase)

        CalculationType = options.calculationtype
        Me.datafile = sourcebook

        filteredCACollection = New SortedDictionary(Of String, CATask)(System.StringComparer.CurrentCultureIgnoreCase)
        rtnErrors.AddErrorList(EscalationIndex.getSharedEscalationIndex().LoadData(datafile, options))
        If rtnErrors.HasErrors And Not options.continueOnError Then
            restoreCursor()
            Return rtnErrors
        End If
        'Load the OBS and Location tables, if user wants to use those CA fields
        rtnErrors.AddErrorList(OBSCollection.init(datafile, options))
        If rtnErrors.HasErrors And Not options.continueOnError Then
            restoreCursor()
            Return rtnErrors
        End If
        headPtr = New task

        'Data is one, two or three rows with column names then one row for each task
        'rngTasks grabs the data rows
        '========================================================================================================
        '=================        Definition of Data storage in EVE spreadsheet       ===========================
        '========================================================================================================
        If IsNumeric(CType(datafile.datasheet.Cells(1, 3), Excel.Range).Value) Then
            firstRow = 1
        Else
            firstRow = 2
        End If
        ' head.LoadData counts from the first data row. The count is turned back into a number of
        ' tasks further down.
        numberTotalTasks = firstRow

        rngTasks = CType(datafile.datasheet.Cells(firstRow, 1), Excel.Range).CurrentRegion
        ' there is a bug in Excel:
        'if there are no columns referenced, (for example, P or higher in a date list, 
        'Excel orbests the current region to P1:IV65536
        'fix by expanding the range if there are too few columns
        ' with version 1.23 change to 42 (AH) Would like to make it more general, but, today, ah is the rightmost column in the sheet
        If rngTasks.Columns.Count < 43 Then
            rngTasks = datafile.datasheet.Range(datafile.datasheet.Cells(firstRow, 1), datafile.datasheet.Cells(firstRow + rngTasks.Rows.Count - 1, 43))
        End If
        ' Excel returns a 1-based two-dimensional array, rows first, then columns.
        results = rngTasks.Value
        If Not progressBar Is Nothing Then
            maxProgress = rngTasks.Rows.Count
            ' The header row is counted in the progress total.
            If firstRow = 2 Then maxProgress = maxProgress + 1
            progressTotalNumTasks = maxProgress
        End If
        ' There is one slot per result row. head.LoadData fills in escalation text for the rows
        ' that need it.
        Dim escalatedResources(UBound(results, 1)) As String
        ' circular association of header and datamatrix
        'put results into a matrix with row 1 values
        'and work down the columns

        firstdate = Date.FromOADate(0)
        ' firstdate and lastdate restart at the OLE Automation base date before head.LoadData sets
        ' them.
        lastdate = Date.FromOADate(0)

        rtnErrors.AddErrorList(head.LoadData(Me, results, numberTotalTasks, hasStartEarly, haveStartLate, hasYearEarly, hasYearLate, _
                            haveEarlyStaff, firstdate, lastdate, _
                            True, filteredCACollection, unfilteredCAes, CAByProject, TotalsByProject, _
                            totalBACWorkEarly, _
                             totalBACWorkLate, totalBACEarly, totalBACLate, totalSP, _
                             totalWorkSP, totalProjectQtyEarly, totalProjectQtyLate, totalProjectBudgetSTaff, _
                             totalProjectBacWithoutESC, _
                              options, myOBSes, myMetaData, allWorkAreas, GetCACollection, _
                              QtyUnitType, escalatedResources, progressBar, maxProgress, progressIncludesCalculate))
        If rtnErrors.HasErrors And Not options.continueOnError Then
            restoreCursor()
            Return rtnErrors
        End If
        'copy escalations back to datasheet for saving
        Dim rowidx As Integer
        For rowidx = 0 To UBound(escalatedResources)
            ' Only non-blank entries are written, so a row with no escalation keeps whatever
            ' column 43 already holds.
            If Trim(escalatedResources(rowidx)) <> "" Then CType(datafile.datasheet.Cells(rowidx, 43), Excel.Range).Value = escalatedResources(rowidx)

        Next

        'load MgmtReserve
        rtnErrors.AddErrorList(MgmtReserve.loadData(Me, options))
        If rtnErrors.HasErrors And Not options.continueOnError Then
            restoreCursor()
            Return rtnErrors
        End If

        ' Example: firstRow 2 and a count of 102 left by head.LoadData give 101 tasks.
        numberTotalTasks = numberTotalTasks - firstRow + 1


        DataLoaded = True
        ' 30 is the share of the progress bar already taken by loading.
        If Not options.SupressCalculation Then rtnErrors.AddErrorList(Me.Calculate(options, progressBar, True, 30))
        System.Windows.Forms.Application.DoEvents()

        restoreCursor()
        Return rtnErrors

    End Function

    ''' <summary>
    ''' Runs the task calculation into new PeriodTotals, then loads actuals and historical data and
    ''' applies rollups, historical figures and groupings. Transposing for cash position comes last.
    ''' Returns Nothing when CheckAndGetKeys fails.
    ''' </summary>
    Private Function Calculate(ByVal options As CalculationOptions, ByVal progressBar As ProgressBar, ByVal progressIncludesLoaddata As Boolean, ByVal progressLoadDataPercent As Integer) As ErrorList
        System.Windows.Forms.Application.DoEvents()
        If Not CheckAndGetKeys() Then
            Return Nothing
        End If
        Return CalculateLicensed(options, progressBar, progressIncludesLoaddata, progressLoadDataPercent)
    End Function

    ''' <summary>
    ''' The calculation itself; Calculate runs it once the licence check has passed.
    ''' </summary>
    Friend Function CalculateLicensed(ByVal options As CalculationOptions, ByVal progressBar As ProgressBar, ByVal progressIncludesLoaddata As Boolean, ByVal progressLoadDataPercent As Integer) As ErrorList
        Dim rtnErrors As New ErrorList
        Dim actualsworksheet As Excel.Worksheet
        Dim key As String
        Dim catasks As List(Of Grouping) = New List(Of Grouping)
        Dim topGroupings As New Dictionary(Of String, Grouping)(System.StringComparer.CurrentCultureIgnoreCase)

        Dim temp1 As ErrorList
        Dim myPeriodTypes As Stack(Of CAfieldType)
        Dim topGrouping As Grouping
        Dim missingCAes As New Dictionary(Of String, Grouping)(System.StringComparer.CurrentCultureIgnoreCase)
        setCursor(Excel.XlMousePointer.xlWait)
        PeriodTotals = New ProjectTotals
        'Calculate each task
        lastperiod = Me.head.CalculateData(Me.CalculationType, Me.firstdate, statusdate, options, _
                                           numberCalculatedTasks, PeriodTotals, TotalsByProject, filteredCACollection, _
                                           CAByProject, Nothing, progressBar, progressLoadDataPercent, _
                                           progressTotalNumTasks)
        ' Set right after the task calculation so the steps below can use the hasX properties and
        ' BAC.
        Calculated = True


        If options.UsePV2asPV Then
            'check that PV is equal to PV2 at the current period
            If Not isZero(Me.BAC(statusPeriod, valueType.typeCost) - Me.BAC2(statusPeriod, valueType.typeCost)) Then
                If Not options.silenceRollups Then
                    preForm()
                    MsgBox("BAC and BAC2 must be equal when substituting PV2 for PV")
                    postForm()
                    rtnErrors.AddError(New EVEError("BAC and BAC2 must be equal when substituting PV2 for PV", EVEError.ErrorLevel.FatalError, datafile.datasheet))
                End If
            End If
            If Not isZero(Me.BAC(statusPeriod, valueType.typeWork) - Me.BAC2(statusPeriod, valueType.typeWork)) Then
                If Not options.silenceRollups Then
                    preForm()
                    MsgBox("BACW and BACW2 must be equal when substituting PV2 for PV")
                    postForm()
                    rtnErrors.AddError(New EVEError("BACW and BACW2 must be equal when substituting PV2 for PV", EVEError.ErrorLevel.FatalError, datafile.datasheet))
                End If
            End If
            If Not isZero(Me.BAC(statusPeriod, valueType.typeQty) - Me.BAC2(statusPeriod, valueType.typeQty)) Then
                If Not options.silenceRollups Then
                    preForm()
                    MsgBox("BACQ and BACQ2 must be equal when substituting PV2 for PV")
                    postForm()
                    rtnErrors.AddError(New EVEError("BACQ and BACQ2 must be equal when substituting PV2 for PV", EVEError.ErrorLevel.FatalError, datafile.datasheet))
                End If
            End If
        End If
        'load actuals, if provided, and not transposed
        actualsworksheet = datafile.ActualDataSheet
        ' For cash position, actuals are loaded by transpose after the data has been transposed.
        ' transpose throws if actuals were loaded first.
        If Not actualsworksheet Is Nothing And options.Actuals And Not options.CashPosition Then
            HaveActuals = True
            temp1 = loadActuals(options)
            If temp1.HasErrors Then
                If options.StrictErrorChecking Then
                    rtnErrors.AddErrorList(temp1)

                Else
                    If Not options.silentErrors Then
                        preForm()
                        MsgBox("An error occured while loading actuals. The actual data will be ignored.")
                        postForm()
                    End If
                End If
                ' A failed load turns actuals off, whether or not the errors are passed back.
                HaveActuals = False
                actuals = Nothing
            Else
                ' An actuals sheet with no entries counts as no actuals.
                If actuals.actualscount = 0 Then
                    HaveActuals = False
                    actuals = Nothing
                Else
                    LastActualsPeriod = actuals.LastActualsPeriod
                    HaveActuals = True
                End If
            End If


        End If
        'load historicals
        If options.historical AndAlso Not datafile.HistoricalDataSheet Is Nothing Then

            historicalData = New historical(Me)
            temp1 = historicalData.loaddata(options)
            If temp1.HasErrors Then
                If options.StrictErrorChecking Then
                    rtnErrors.AddErrorList(temp1)

                Else
                    If Not options.silentErrors Then
                        preForm()
                        MsgBox("An error occured while loading Historical Data. The hisotrical data will be ignored.")
                        postForm()
                    End If
                End If
                myHaveHistorical = False
            Else
                myHaveHistorical = historicalData.havehistoricaldata

            End If
            ' historicalData is kept only when it holds data, and haveHistoric relies on that.
            If Not myHaveHistorical Then
                historicalData = Nothing
            End If
        Else
            myHaveHistorical = False
        End If


        fillCADescriptions()
        ' -1 means no WBS rollup.
        If options.WBSRollupLevel <> -1 Then
            head.performWBSRollup()
        End If

        If haveHistoric() Then
            'call a different sub that doesn't update CAdata
            ' in the body of the calculation
            If Not options.BAC2asBAC Then
                Me.ApplyHistoricalEVperiodData(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACEarly)
                Me.ApplyHistoricalEVperiodData(valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACEarly)
                Me.ApplyHistoricalEVperiodData(valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACEarly)
                Me.ApplyHistoricalEVperiodData(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffBACLate)
                Me.ApplyHistoricalEVperiodData(valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffBACLate)
                Me.ApplyHistoricalEVperiodData(valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffBACLate)
            End If
            Me.ApplyHistoricalEspperiodData(offsetConstantEnum.EVECalculatedRowOffSPEarly)
            Me.ApplyHistoricalEspperiodData(offsetConstantEnum.EVECalculatedRowOffSPLate)
            ' Loaded actuals take precedence over historical figures for these rows.
            If Not HaveActuals Then
                Me.ApplyHistoricalACperiodData(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACEarly)
                Me.ApplyHistoricalACperiodData(valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACEarly)
                Me.ApplyHistoricalACperiodData(valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACEarly)
                Me.ApplyHistoricalACperiodData(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffEACLate)
                Me.ApplyHistoricalACperiodData(valueType.typeWork, offsetConstantEnum.EVECalculatedRowOffEACLate)
                Me.ApplyHistoricalACperiodData(valueType.typeQty, offsetConstantEnum.EVECalculatedRowOffEACLate)

            End If
        End If

        '''''code changes for KPI if required
        myPeriodTypes = New Stack(Of CAfieldType)
        myPeriodTypes.Push(options.ReportingField)
        ' There is one top grouping on the reporting field, and loadGrouping adds every task to
        ' it.
        topGrouping = New Grouping(myPeriodTypes, options.ReportingField, "", 0, Nothing, datafile, Me)
        catasks.Add(topGrouping)
        loadGrouping(catasks, head)

        For Each key In topGrouping.children.Keys
            topGroupings.Add(key, topGrouping.children(key))

        Next

        'clean up after doing things like rolling up future names for CAes
        For Each key In filteredCACollection.Keys
            If Not topGroupings.ContainsKey(key) Then
                missingCAes.Add(key, Nothing)
            End If
        Next
        For Each key In missingCAes.Keys
            filteredCACollection.Remove(key)
        Next
        If Not progressBar Is Nothing Then
            progressBar.Value = 100
        End If
        ' Transpose runs after the groupings are built and while no actuals are loaded.
        If options.CashPosition Then transpose(options)
        System.Windows.Forms.Application.DoEvents()
        restoreCursor()
        Return rtnErrors
    End Function

    'milestone only change

    Private Sub loadGrouping(ByVal topGroupings As List(Of Grouping), ByVal current As task)
        ' Walks the task tree depth first, parent before children. A summary task is added only
        ' when UseTask is set.
        Dim tsk As task
        Dim cg As Grouping
        Dim child As task
        For Each cg In topGroupings

            If current.UseTask Or Not current.Summary Then cg.addtask(current)

        Next
        If Not current.Child Is Nothing Then
            loadGrouping(topGroupings, current.Child)

        End If
        ' Only the first task of a sibling chain walks the chain. Later siblings are reached from
        ' it and do not walk it again, so no task is visited twice.
        If Not current.isSibling Then
            child = current.GetSibling
            Do Until child Is Nothing

                tsk = child
                loadGrouping(topGroupings, tsk)
                child = tsk.GetSibling
            Loop
        End If
    End Sub

    'for us in calulating historical data.
    'this routine applies historical data, by period, to EV data
    'by subtracting each period's historical data from the next
    'for example, EVE calculated a total of 6m$ for the first period of a project
    'historical data for the period indicates a total of 8m$ due to reprogramming
    'Then this routine go in and resets the EV for that period to 8m$
    'It computes this by finding the EV for the first period based on the finding values for all projects that
    'have no historical data, then subtracting that from the first historical period, 
    'leavingthe value for the first period, and so on.
    'After a period has been dealt with, the table stored by PeriodTotals is updtaed.
    '
    'Then the total CA, project and total EV data is updated from the values in PeriodTotals
    Private Sub ApplyHistoricalEVperiodData(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum)
        ' Replaces the grand-total row for one data type and field so that periods 0 to
        ' lastUsedPeriod follow the historical cumulative figures. Whatever is left of the
        ' calculated value goes into period lastUsedPeriod + 1. Example: historical cumulative
        ' values of 8 at period 0 and 11 at period 1, with a calculated value of 15 at period 2,
        ' give period values of 8, 3 and 15 - 11 = 4. Periods after lastUsedPeriod + 1 are not
        ' touched.
        Dim previousEV As Double = 0
        Dim CA As String
        Dim retEVForPeriod, adjustedValueForPeriod, finalEVinPeriod As Double
        Dim foundData As Boolean = False
        Dim period, lasthistorical As Integer
        Dim lastUsedPeriod As Integer
        Dim project As String = ""
        ' Historical figures are held by CA. With any other reporting field, or a filter that
        ' cannot use historical data, the calculated totals stay as they are.
        If Not options.Filter.CanDoHistorical Or options.ReportingField <> CAfieldType.CA Then
            Exit Sub
        End If
        lasthistorical = historicalData.lastHistoricalPeriod
        ' A negative last period means the historical sheet gave no usable period.
        If lasthistorical < 0 Then Exit Sub
        'do not go beyond the last historical period, and, if the
        'status date has been entered, not beyond the status date
        lastUsedPeriod = Math.Min(lasthistorical, statusPeriod0 - 1)
        'First capture the EV for the current period. The historicals must sum to this
        'number
        finalEVinPeriod = PeriodTotals(datatype, datafield, lastUsedPeriod + 1)
        ' An empty project filter asks the historical lookup for all projects, and an empty CA
        ' asks for no particular CA.
        project = options.Filter.ProjectFilter
        If options.Filter.PrimaryFilterField = CAfieldType.CA Then
            CA = options.Filter.PrimaryFilterText
        ElseIf options.Filter.SecondaryFilterField = CAfieldType.CA Then
            CA = options.Filter.SecondaryFilterText
        Else
            CA = ""
        End If

        'make a pass through the periods, adjusting the total ev for each period by subtracting
        'the sum of all period to date historicals from the previous period, to the current
        For period = 0 To lastUsedPeriod
            'get the historical data, cumulative at this period
            retEVForPeriod = historicalData.HistoricalCumEVdataForPeriod(period, project, CA, datatype, datafield, options, foundData)
            ' The historical values are cumulative, so each period gets only the step from the
            ' previous cumulative value.
            adjustedValueForPeriod = retEVForPeriod - previousEV
            PeriodTotals.setvalue(datatype, datafield, period) = adjustedValueForPeriod
            ' the cumulative total
            previousEV = retEVForPeriod
        Next
        'now remove the adjusted balance from the current period
        adjustedValueForPeriod = finalEVinPeriod - previousEV
        PeriodTotals.setvalue(datatype, datafield, lastUsedPeriod + 1) = adjustedValueForPeriod
        ' The grand-total row is done first. The same rewrite is then repeated on every project,
        ' CA and CA-by-project total so that they agree with it.
        applyHistoricalEVperiodDataToTotals(datatype, datafield)

    End Sub
    ''' <summary>
    ''' Same rewrite as ApplyHistoricalEVperiodData, but the field is always held as cost and the
    ''' values come from HistoricalCumESPdataForPeriod.
    ''' </summary>
    Private Sub ApplyHistoricalEspperiodData(ByVal datafield As offsetConstantEnum)
        Dim previousEV As Double = 0
        Dim CA As String
        Dim retEVForPeriod, adjustedValueForPeriod, finalEVinPeriod As Double
        Dim foundData As Boolean = False
        Dim period, lasthistorical As Integer
        Dim lastUsedPeriod As Integer
        Dim project As String = ""
        If Not options.Filter.CanDoHistorical Or options.ReportingField <> CAfieldType.CA Then
            Exit Sub
        End If
        lasthistorical = historicalData.lastHistoricalPeriod
        If lasthistorical < 0 Then Exit Sub
        'do not go beyond the last historical period, and, if the
        'status date has been entered, not beyond the status date
        lastUsedPeriod = Math.Min(lasthistorical, statusPeriod0 - 1)
        'First capture the EV for the current period. The historicals must sum to this
        'number
        finalEVinPeriod = PeriodTotals(valueType.typeCost, datafield, lastUsedPeriod + 1)
        project = options.Filter.ProjectFilter
        If options.Filter.PrimaryFilterField = CAfieldType.CA Then
            CA = options.Filter.PrimaryFilterText
        ElseIf options.Filter.SecondaryFilterField = CAfieldType.CA Then
            CA = options.Filter.SecondaryFilterText
        Else
            CA = ""
        End If

        'make a pass through the periods, adjusting the total ev for each period by subtracting
        'the sum of all period to date historicals from the previous period, to the current
        For period = 0 To lastUsedPeriod
            'get the historical data, cumulative at this period
            retEVForPeriod = historicalData.HistoricalCumESPdataForPeriod(period, project, CA, datafield, options, foundData)
            adjustedValueForPeriod = retEVForPeriod - previousEV
            PeriodTotals.setvalue(valueType.typeCost, datafield, period) = adjustedValueForPeriod
            ' the cumulative total
            previousEV = retEVForPeriod
        Next
        'now remove the adjusted balance from the current period
        adjustedValueForPeriod = finalEVinPeriod - previousEV
        PeriodTotals.setvalue(valueType.typeCost, datafield, lastUsedPeriod + 1) = adjustedValueForPeriod
        applyHistoricalESPperiodDataToTotals(datafield)

    End Sub

    'as above, but with actuals
    Private Sub ApplyHistoricalACperiodData(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum)
        '''''code changes for KPI if required
        Dim previousEV As Double = 0
        ' Same rewrite as ApplyHistoricalEVperiodData, with values from
        ' HistoricalCumACdataForPeriod. Calculate only calls this when no actuals were loaded.
        Dim CA As String
        Dim retEVForPeriod, adjustedValueForPeriod, finalEVinPeriod As Double
        Dim foundData As Boolean = False
        Dim period, lasthistorical As Integer
        Dim lastUsedPeriod As Integer
        Dim project As String = ""
        If Not options.Filter.CanDoHistorical Or options.ReportingField <> CAfieldType.CA Then
            Exit Sub
        End If
        lasthistorical = historicalData.lastHistoricalPeriod
        If lasthistorical < 0 Then Exit Sub
        'do not go beyond the last historical period, and, if the
        'status date has been entered, not beyond the status date
        lastUsedPeriod = Math.Min(lasthistorical, statusPeriod0 - 1)
        'First capture the EV for the current period. The historicals must sum to this
        'number
        finalEVinPeriod = PeriodTotals(datatype, datafield, lastUsedPeriod + 1)
        project = options.Filter.ProjectFilter
        If options.Filter.PrimaryFilterField = CAfieldType.CA Then
            CA = options.Filter.PrimaryFilterText
        ElseIf options.Filter.SecondaryFilterField = CAfieldType.CA Then
            CA = options.Filter.SecondaryFilterText
        Else
            CA = ""
        End If

        'make a pass through the periods, adjusting the total ev for each period by subtracting
        'the sum of all period to date historicals from the previous period, to the current
        For period = 0 To lastUsedPeriod
            'get the historical data, cumulative at this period
            retEVForPeriod = historicalData.HistoricalCumACdataForPeriod(period, project, CA, datatype, datafield, options, foundData)
            adjustedValueForPeriod = retEVForPeriod - previousEV
            PeriodTotals.setvalue(datatype, datafield, period) = adjustedValueForPeriod
            ' the cumulative total
            previousEV = retEVForPeriod
        Next
        'now remove the adjusted balance from the current period
        adjustedValueForPeriod = finalEVinPeriod - previousEV
        PeriodTotals.setvalue(datatype, datafield, lastUsedPeriod + 1) = adjustedValueForPeriod
        applyHistoricalACperiodDataToTotals(datatype, datafield)
    End Sub


    Public Sub applyHistoricalEVperiodDataToTotals(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum)
        ' lastUsedPeriod is worked out the same way as in the caller, so every total is cut at the
        ' same period as the grand total.
        Dim lasthistorical As Integer = historicalData.lastHistoricalPeriod
        'do not go beyond the last historical period, and, if the
        'status date has been entered, not beyond the status date
        Dim lastUsedPeriod As Integer = Math.Min(lasthistorical, statusPeriod0 - 1)
        Dim current1 As CATask
        Dim current2 As CATask
        For Each current1 In TotalsByProject.Values

            ' Project totals are looked up by project, with no CA.
            AddHistoricalEVtoPeriods(datatype, datafield, current1.PeriodTotals, lastUsedPeriod, "", _
                                     current1.Project)
        Next


        'the results are now adjusted by total data for the appropriate CA
        'but must still be adjusted in Filteredcacollection and CAbyproject data
        'for the periods between statusperiod0 and the ending period
        For Each current2 In filteredCACollection.Values

            ' CA totals across all projects are looked up by CA, with an empty project.
            AddHistoricalEVtoPeriods(datatype, datafield, current2.PeriodTotals, lastUsedPeriod, current2.ReportingField, "")

        Next
        For Each byproject As SortedDictionary(Of String, CATask) In CAByProject.Values
            For Each current3 As CATask In byproject.Values

                ' CA-by-project totals need both keys.
                AddHistoricalEVtoPeriods(datatype, datafield, current3.PeriodTotals, lastUsedPeriod, current3.ReportingField, _
                                         current3.Project)
            Next
        Next
    End Sub
    Public Sub applyHistoricalESPperiodDataToTotals(ByVal datafield As offsetConstantEnum)
        Dim lasthistorical As Integer = historicalData.lastHistoricalPeriod
        'do not go beyond the last historical period, and, if the
        'status date has been entered, not beyond the status date
        Dim lastUsedPeriod As Integer = Math.Min(lasthistorical, statusPeriod0 - 1)
        Dim current1 As CATask
        Dim current2 As CATask
        For Each current1 In TotalsByProject.Values

            AddHistoricalESPtoPeriods(datafield, current1.PeriodTotals, lastUsedPeriod, "", _
                                     current1.Project)
        Next


        'the results are now adjusted by total data for the appropriate CA
        'but must still be adjusted in Filteredcacollection and CAbyproject data
        'for the periods between statusperiod0 and the ending period
        For Each current2 In filteredCACollection.Values

            AddHistoricalESPtoPeriods(datafield, current2.PeriodTotals, lastUsedPeriod, current2.ReportingField, "")

        Next
        For Each byproject As SortedDictionary(Of String, CATask) In CAByProject.Values
            For Each current3 As CATask In byproject.Values

                AddHistoricalESPtoPeriods(datafield, current3.PeriodTotals, lastUsedPeriod, current3.ReportingField, _
                                         current3.Project)
            Next
        Next
    End Sub

    'as above but with actuals
    Public Sub applyHistoricalACperiodDataToTotals(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum)
        Dim lasthistorical As Integer = historicalData.lastHistoricalPeriod
        'do not go beyond the last historical period, and, if the
        'status date has been entered, not beyond the status date
        Dim lastUsedPeriod As Integer = Math.Min(lasthistorical, statusPeriod0 - 1)
        Dim current1 As CATask
        Dim current2 As CATask
        For Each current1 In TotalsByProject.Values

            AddHistoricalACtoPeriods(datatype, datafield, current1.PeriodTotals, lastUsedPeriod, "", _
                                     current1.Project)
        Next


        'the results are now adjusted by total data for the appropriate CA
        'but must still be adjusted in Filteredcacollection and CAbyproject data
        'for the periods between statusperiod0 and the ending period
        For Each current2 In filteredCACollection.Values

            AddHistoricalACtoPeriods(datatype, datafield, current2.PeriodTotals, lastUsedPeriod, current2.ReportingField, "")

        Next
        For Each byproject As SortedDictionary(Of String, CATask) In CAByProject.Values
            For Each current3 As CATask In byproject.Values

                AddHistoricalACtoPeriods(datatype, datafield, current3.PeriodTotals, lastUsedPeriod, current3.ReportingField, _
                                         current3.Project)
            Next
        Next
    End Sub

    Private Sub AddHistoricalEVtoPeriods(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum, _
    ByVal currentTotals As ProjectTotals, ByVal lastUsedPeriod As Integer, _
    ByVal CA As String, ByVal project As String)
        ' Same per-period rewrite as ApplyHistoricalEVperiodData, applied to the single set of
        ' totals passed in. currentTotals is changed in place.
        Dim retEVForPeriod, adjustedValueForPeriod, finalEVinPeriod As Double
        Dim foundData As Boolean = False
        Dim period As Integer
        Dim previousEV As Double = 0
        finalEVinPeriod = currentTotals(datatype, datafield, lastUsedPeriod + 1)
        'make a pass through the periods, adjusting the total ev for each period by subtracting
        'the sum of all period to date historicals from the previous period, to the current
        For period = 0 To lastUsedPeriod
            'get the historical data, cumulative at this period
            retEVForPeriod = historicalData.HistoricalCumEVdataForPeriod(period, project, CA, datatype, datafield, options, foundData)
            adjustedValueForPeriod = retEVForPeriod - previousEV
            currentTotals.setvalue(datatype, datafield, period) = adjustedValueForPeriod
            ' the cumulative total
            previousEV = retEVForPeriod
        Next
        'now remove the adjusted balance from the current period
        adjustedValueForPeriod = finalEVinPeriod - previousEV
        currentTotals.setvalue(datatype, datafield, lastUsedPeriod + 1) = adjustedValueForPeriod

    End Sub

    Private Sub AddHistoricalESPtoPeriods(ByVal datafield As offsetConstantEnum, _
ByVal currentTotals As ProjectTotals, ByVal lastUsedPeriod As Integer, _
ByVal CA As String, ByVal project As String)
        Dim retEVForPeriod, adjustedValueForPeriod, finalEVinPeriod As Double
        Dim foundData As Boolean = False
        Dim period As Integer
        Dim previousEV As Double = 0
        finalEVinPeriod = currentTotals(valueType.typeCost, datafield, lastUsedPeriod + 1)
        'make a pass through the periods, adjusting the total ev for each period by subtracting
        'the sum of all period to date historicals from the previous period, to the current
        For period = 0 To lastUsedPeriod
            'get the historical data, cumulative at this period
            retEVForPeriod = historicalData.HistoricalCumESPdataForPeriod(period, project, CA, datafield, options, foundData)
            adjustedValueForPeriod = retEVForPeriod - previousEV
            currentTotals.setvalue(valueType.typeCost, datafield, period) = adjustedValueForPeriod
            ' the cumulative total
            previousEV = retEVForPeriod
        Next
        'now remove the adjusted balance from the current period
        adjustedValueForPeriod = finalEVinPeriod - previousEV
        currentTotals.setvalue(valueType.typeCost, datafield, lastUsedPeriod + 1) = adjustedValueForPeriod

    End Sub
    Private Sub AddHistoricalACtoPeriods(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum, _
    ByVal currentTotals As ProjectTotals, ByVal lastUsedPeriod As Integer, _
    ByVal CA As String, ByVal project As String)
        Dim retEVForPeriod, adjustedValueForPeriod, finalEVinPeriod As Double
        Dim foundData As Boolean = False
        Dim period As Integer
        Dim previousEV As Double = 0
        finalEVinPeriod = currentTotals(datatype, datafield, lastUsedPeriod + 1)
        'make a pass through the periods, adjusting the total ev for each period by subtracting
        'the sum of all period to date historicals from the previous period, to the current
        For period = 0 To lastUsedPeriod
            'get the historical data, cumulative at this period
            retEVForPeriod = historicalData.HistoricalCumACdataForPeriod(period, project, CA, datatype, datafield, options, foundData)
            adjustedValueForPeriod = retEVForPeriod - previousEV
            currentTotals.setvalue(datatype, datafield, period) = adjustedValueForPeriod
            ' the cumulative total
            previousEV = retEVForPeriod
        Next
        'now remove the adjusted balance from the current period
        adjustedValueForPeriod = finalEVinPeriod - previousEV
        currentTotals.setvalue(datatype, datafield, lastUsedPeriod + 1) = adjustedValueForPeriod

    End Sub

    Public Function loadActuals(ByVal options As CalculationOptions) As ErrorList
        ' The container is created on first use and reused after that.
        If actuals Is Nothing Then
            actuals = New ActualsContainer

        End If
        Return actuals.LoadActuals(datafile, firstdate, Me, options, CalculationType, Me.PeriodTotals, _
                                   TotalsByProject, filteredCACollection, CAByProject)

    End Function


    Private Function IsTransposedCA(ByRef CA As String, ByRef bacterms As Integer, _
    ByRef bac2terms As Integer, ByRef eacterms As Integer, ByRef spterms As Integer) As Boolean

        ' A CA can be transposed only when the reporting collection is a CACollection and the CA
        ' has a positive BAC, BAC2, EAC or SP term count. The counts are returned through the ByRef
        ' arguments.
        Dim temp As CAInfo
        Dim canbetransposed As Boolean = False

        ' The collection is fetched once and kept for later calls.
        If myCAes Is Nothing Then myCAes = GetCACollection

        ' check that user has included a definition for the CA
        'cast the CA collection to the appropriate collection to check the type of the collection
        If TypeOf myCAes Is CACollection Then

            temp = CType(myCAes, CACollection).getRealCADetails(CA)
            If temp.bacterms > 0 Or temp.bac2terms > 0 Or temp.eacterms > 0 _
            Or temp.spterms > 0 Then
                'ok, the CA is defined
                bacterms = temp.bacterms
                bac2terms = temp.bac2terms
                eacterms = temp.eacterms
                spterms = temp.spterms

                canbetransposed = True
            End If

        End If
        Return canbetransposed
    End Function
    Private Sub transpose(ByVal options As CalculationOptions)
        'this only will work on a transposed data file
        amCashPosition = True
        If Not (Me.actuals Is Nothing) Then
            ' Transposing has to happen before any actuals are loaded.
            If Me.actuals.hasActuals Then Throw New Exception("Transpose called while actuals have been loaded")
        End If
        If HaveActuals Then
            Throw New Exception("Transpose called while actuals have been loaded")
        End If
        myTranspose(head)
        Dim temp As ErrorList
        ' A fresh container, so actuals are read into the transposed totals.
        actuals = New ActualsContainer
        'load actuals, if provided
        Dim actualsworksheet As Excel.Worksheet
        actualsworksheet = datafile.ActualDataSheet
        If Not actualsworksheet Is Nothing And options.Actuals Then
            HaveActuals = True
            temp = actuals.LoadActuals(datafile, firstdate, Me, options, CalculationType, Me.PeriodTotals, _
                                   TotalsByProject, filteredCACollection, CAByProject)

            If temp.HasErrors Then

                preForm()
                MsgBox("An error occured while loading actuals. The actual data will be ignored.")
                postForm()
                HaveActuals = False
                actuals = Nothing
            Else
                If actuals.actualscount = 0 Then
                    HaveActuals = False
                    actuals = Nothing
                Else
                    LastActualsPeriod = actuals.LastActualsPeriod
                End If
            End If


        End If

    End Sub
    'this sub does not recurse properly
    Protected Sub myTranspose(ByRef currenttask As task)
        ' Transposes each task's rows whose term count is not zero, then visits children and
        ' siblings in the same order as loadGrouping.
        Dim baccas, bac2cas, eaccas, spcas As Integer
        Dim tmptask As task
        Dim CA As String
        CA = currenttask.ReportingField

        If IsTransposedCA(CA, baccas, bac2cas, eaccas, spcas) Then

            'Some, but not necessarily all of these will be false, depending
            'upon the user's data
            If baccas <> 0 Then
                currenttask.transpose(offsetConstantEnum.DataBAC, baccas, Me, PeriodTotals, TotalsByProject, filteredCACollection, CAByProject)
            End If
            If bac2cas <> 0 Then
                currenttask.transpose(offsetConstantEnum.DataBAC2, bac2cas, Me, PeriodTotals, TotalsByProject, filteredCACollection, CAByProject)
            End If
            If eaccas <> 0 Then
                currenttask.transpose(offsetConstantEnum.DataEAC, eaccas, Me, PeriodTotals, TotalsByProject, filteredCACollection, CAByProject)
            End If
            If spcas <> 0 Then
                currenttask.transpose(offsetConstantEnum.DataSP, spcas, Me, PeriodTotals, TotalsByProject, filteredCACollection, CAByProject)
            End If
        End If
        If Not currenttask.Child Is Nothing Then

            myTranspose(currenttask.Child)
        End If

        If Not currenttask.isSibling Then
            tmptask = currenttask.GetSibling
            Do Until tmptask Is Nothing
                currenttask = tmptask
                tmptask = currenttask.GetSibling
                myTranspose(currenttask)
            Loop
        End If

    End Sub

    ''' <summary>
    ''' For each period with a negative cumulative balance, adds interest on its size, multiplied by
    ''' the year fraction for the period's last date, to that period's EAC row. Example: a rate of
    ''' 0.05, a cumulative balance of -1000 and a year fraction of 0.25 add 12.5. Zero or positive
    ''' balances add nothing.
    ''' </summary>
    Public Sub ApplyInterest(ByVal interestRate As Double)
        Dim period As Integer
        Dim additionalinterest, cumSP, cumAC As Double
        For period = 0 To Me.lastperiod
            cumSP = MyBase.P(period, PeriodDataType.Cumulative, True)
            cumAC = MyBase.P(period, PeriodDataType.Cumulative, False)
            If cumSP < 0 Then
                additionalinterest = interestRate * Math.Abs(cumSP)
                additionalinterest = additionalinterest * Me.CalculationType.yearFraction( _
                Me.CalculationType.getLastDateForPeriod(Me.firstdate, period))
                Me.PeriodTotals.adjustvalue(valueType.typeCost, _
                    offsetConstantEnum.EVECalculatedRowOffEACEarly, period, additionalinterest)
            End If
            ' The second balance goes to the EACLate row instead of EACEarly.
            If cumAC < 0 Then
                additionalinterest = interestRate * Math.Abs(cumAC)
                additionalinterest = additionalinterest * Me.CalculationType.yearFraction( _
                Me.CalculationType.getLastDateForPeriod(Me.firstdate, period))
                Me.PeriodTotals.adjustvalue(valueType.typeCost, _
                    offsetConstantEnum.EVECalculatedRowOffEACLate, period, additionalinterest)
            End If
        Next
    End Sub


    Public Sub New()
        'resets everything
        setCalc(Me)
        ' Until LoadData and Calculate have run, the hasX properties throw.
        DataLoaded = False
        Calculated = False
    End Sub

End Class
