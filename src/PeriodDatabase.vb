' Holds one record's start and end dates for cost, work and quantity, and answers per-period
' figure requests by reading rows from its ProjectTotals object. Each date update folds an
' incoming date into a three-slot array, keeping the earliest start or the latest end, and the
' date getters reduce those slots to one date while skipping unset (zero-tick) slots. The EV, EV2,
' PV, PV2, AC and ESP families each choose a row offset (early, late or baseline) and then a view
' of that row (cumulative, per period, moving average, to-complete or average), all served by
' PeriodTotals. setCalc must run before Awarded, Comitted or PV is called, because getCalc throws
' when no Calculation is stored. The variance properties return zero here and are overridable.
Partial Friend Class PeriodDataBase
    ''' <summary>
    ''' Created empty in the constructor, and every figure getter below reads from this one object,
    ''' so replacing it changes every EV, PV, AC, SP and total result at once.
    ''' </summary>
    Friend PeriodTotals As ProjectTotals

    ''' <summary>
    ''' Stays Nothing until setCalc runs. Awarded, Comitted and PV read it through getCalc, which
    ''' throws instead of returning Nothing.
    ''' </summary>
    Protected WeakCalc As Calculation
    ''' <summary>
    ''' Rejects Nothing up front, so once a Calculation has been stored, getCalc can only fail if
    ''' the field is cleared some other way.
    ''' </summary>
    Protected Sub setCalc(ByVal calc As Calculation)
        If calc Is Nothing Then
            Throw New Exception("Attempting to save Calculation that is Nothing.")
        End If
        WeakCalc = calc
    End Sub
    ''' <summary>
    ''' Returns the Calculation stored by setCalc. Callers need its status date or options, and it
    ''' throws here so that a missing Calculation does not surface later as a null reference.
    ''' </summary>
    Protected Function getCalc() As Calculation
        If Not WeakCalc Is Nothing Then
            Return WeakCalc
        Else
            Throw New Exception("Stored Calculation is not set")
        End If
    End Function
    ''' <summary>
    ''' Returns False when additionalinfo is missing or is an OBSInfo other than CAInfo. Only a
    ''' CAInfo goes on to need the stored Calculation, so a missing Calculation throws only in that
    ''' case.
    ''' </summary>
    Public Function Awarded() As Boolean
        If additionalinfo Is Nothing Then Return False
        If Not TypeOf additionalinfo Is CAInfo Then Return False
        Return CType(additionalinfo, CAInfo).awarded(getCalc.statusdate)
    End Function
    ''' <summary>
    ''' Uses the same two guards as Awarded. Only a CAInfo is queried, and it is given the stored
    ''' Calculation's status date.
    ''' </summary>
    Public Function Comitted() As Boolean
        If additionalinfo Is Nothing Then Return False
        If Not TypeOf additionalinfo Is CAInfo Then Return False
        Return CType(additionalinfo, CAInfo)(getCalc.statusdate)
    End Function
    ''' <summary>
    ''' Needs no Calculation, so it is safe to call before setCalc. Anything other than a CAInfo
    ''' reports unspecified.
    ''' </summary>
    Public Function CAType() As CAtypeField
        If additionalinfo Is Nothing Then Return CAtypeField.unspecified
        If Not TypeOf additionalinfo Is CAInfo Then Return CAtypeField.unspecified
        Return CType(additionalinfo, CAInfo).CAtype
    End Function

    ''' <summary>
    ''' Maps a CAfieldType to the matching text field of this record. The combined CA-resource value
    ''' is built on the fly rather than read from a stored field.
    ''' </summary>
    Public Function GetFieldValue(ByVal field As CAfieldType) As String
        Select Case field
            Case CAfieldType.CA
                Return CA
            Case CAfieldType.OBS
                Return OBS
            Case CAfieldType.Resource
                Return Resource
            Case CAfieldType.CAResource
                ' For example, CA "A1" and Resource "R2" give "A1-R2". If either field is Nothing,
                ' concatenation treats it as empty, so CA "A1" with no resource gives "A1-".
                Return CA & "-" & Resource
            Case CAfieldType.Stage
                Return Stage
            Case CAfieldType.Area
                Return Area
            Case CAfieldType.User1
                Return userdefined1
            Case CAfieldType.User2
                Return userdefined2
            ' Any CAfieldType without a case here, including values added to the enum later,
            ' throws instead of returning an empty string.
            Case Else
                Throw New Exception("Unknown field to print")
        End Select
    End Function
    ''' <summary>
    ''' Slot 0 holds cost, slot 1 work and slot 2 quantity. typeAll passes every test, so it updates
    ''' all three slots, and a valueType other than these four leaves every slot unchanged.
    ''' </summary>
    Protected Sub updateStartDates(ByVal newdate As Date, ByRef olddate() As Date, ByVal datatype As valueType)
        If datatype = valueType.typeCost Or datatype = valueType.typeAll Then
            updateStartDates2(newdate, olddate, 0)
        End If
        If datatype = valueType.typeWork Or datatype = valueType.typeAll Then
            updateStartDates2(newdate, olddate, 1)
        End If
        If datatype = valueType.typeQty Or datatype = valueType.typeAll Then
            updateStartDates2(newdate, olddate, 2)
        End If
    End Sub
    ''' <summary>
    ''' Keeps the earliest start date in slot i. For example, a slot holding day 10 becomes day 5
    ''' when given day 5, and stays day 10 when given day 20.
    ''' </summary>
    Protected Sub updateStartDates2(ByVal newdate As Date, ByRef olddate() As Date, ByVal i As Integer)
        ' Zero ticks is the unset marker left by the constructor's ReDim, so the first date always
        ' fills the slot whatever its value.
        If olddate(i).Ticks = 0 Then
            olddate(i) = newdate
        ElseIf Date.Compare(olddate(i), newdate) > 0 Then
            olddate(i) = newdate
        End If
    End Sub

    ''' <summary>
    ''' Uses the same slot mapping as updateStartDates (cost 0, work 1, quantity 2, typeAll for all
    ''' three), but keeps the latest date in each slot.
    ''' </summary>
    Protected Sub updateEndDates(ByVal newdate As Date, ByRef olddate() As Date, ByVal datatype As valueType)
        If datatype = valueType.typeCost Or datatype = valueType.typeAll Then
            updateEndDates2(newdate, olddate, 0)
        End If
        If datatype = valueType.typeWork Or datatype = valueType.typeAll Then
            updateEndDates2(newdate, olddate, 1)
        End If
        If datatype = valueType.typeQty Or datatype = valueType.typeAll Then
            updateEndDates2(newdate, olddate, 2)
        End If
    End Sub
    ''' <summary>
    ''' Keeps the latest end date in the slot. For example, a slot holding day 10 becomes day 20
    ''' when given day 20, and ignores day 5.
    ''' </summary>
    Protected Sub updateEndDates2(ByVal newdate As Date, ByRef olddate() As Date, ByVal field As Integer)
        ' An unset slot takes the first date it is given. Once set, a zero-tick newdate is earlier
        ' than any real date, so it never replaces the stored value.
        If olddate(field).Ticks = 0 Then
            olddate(field) = newdate
        ElseIf Date.Compare(olddate(field), newdate) < 0 Then
            olddate(field) = newdate
        End If
    End Sub


    ''' <summary>
    ''' Each public updater chooses which array pair to fold into: current, baseline, baseline2 or
    ''' late. Every start variant keeps the earliest date and every end variant keeps the latest,
    ''' per value type.
    ''' </summary>
    Public Sub updateStartDate(ByVal newdate As Date, ByVal datatype As valueType)
        updateStartDates(newdate, startDates, datatype)
    End Sub
    Public Sub updateEndDate(ByVal newdate As Date, ByVal datatype As valueType)
        updateEndDates(newdate, endDates, datatype)
    End Sub
    ''' <summary>
    ''' Baseline updaters follow the same earliest-start and latest-end rules, but write into the
    ''' public baseline arrays that baselineStartDate and baselineEndDate read.
    ''' </summary>
    Public Sub updateBaselineStartDate(ByVal newdate As Date, ByVal datatype As valueType)
        updateStartDates(newdate, baselineStartDates, datatype)
    End Sub
    Public Sub updateBaselineEndDate(ByVal newdate As Date, ByVal datatype As valueType)
        updateEndDates(newdate, baselineEndDates, datatype)
    End Sub
    ''' <summary>
    ''' Baseline2 updaters feed baseline2StartDates and baseline2EndDates, which baseline2StartDate
    ''' and baseline2EndDate reduce.
    ''' </summary>
    Public Sub updateBaseline2StartDate(ByVal newdate As Date, ByVal datatype As valueType)
        updateStartDates(newdate, baseline2StartDates, datatype)
    End Sub
    Public Sub updateBaseline2EndDate(ByVal newdate As Date, ByVal datatype As valueType)
        updateEndDates(newdate, baseline2EndDates, datatype)
    End Sub
    ''' <summary>
    ''' Late updaters feed lateStartDates and lateEndDates, which lateStartDate and lateEndDate
    ''' reduce.
    ''' </summary>
    Public Sub updateLateStartDate(ByVal newdate As Date, ByVal datatype As valueType)
        updateStartDates(newdate, lateStartDates, datatype)
    End Sub
    Public Sub updateLateEndDate(ByVal newdate As Date, ByVal datatype As valueType)
        updateEndDates(newdate, lateEndDates, datatype)
    End Sub


    ''' <summary>
    ''' One date slot each for cost, work and quantity, and empty period totals.
    ''' </summary>
    Public Sub New()
        ' ReDim (2) gives indexes 0 to 2, matching the cost, work and quantity slots used by
        ' updateStartDates2 and updateEndDates2. Every new element is the default Date with zero
        ' ticks, which all later code reads as unset.
        ReDim startDates(2), endDates(2), baselineStartDates(2), baselineEndDates(2)
        ReDim baseline2StartDates(2), baseline2EndDates(2), lateStartDates(2), lateEndDates(2)
        PeriodTotals = New ProjectTotals
    End Sub

    ''' <summary>
    ''' These two are protected, so outside the class hierarchy they change only through
    ''' updateStartDate and updateEndDate. The baseline and late arrays below are public and can
    ''' also be written directly.
    ''' </summary>
    Protected startDates() As Date
    Protected endDates() As Date

    ''' <summary>
    ''' If one of these public arrays is replaced with a shorter array, the update methods will
    ''' index past its end when they reach slot 1 or 2.
    ''' </summary>
    Public baselineStartDates() As Date
    Public baselineEndDates() As Date

    Public baseline2StartDates() As Date
    Public baseline2EndDates() As Date

    Public lateStartDates() As Date
    Public lateEndDates() As Date
    ''' <summary>
    ''' Returns the earliest set date among the slots, or the zero date if all are unset. For
    ''' example, {unset, day 8, day 3} gives unset at i=0, day 8 at i=1, then day 3.
    ''' </summary>
    Private Function GetEarliestDate(ByVal dateset() As Date) As Date
        Dim ReturnDate As Date = New Date(0)
        For i As Integer = 0 To UBound(dateset)
            ' While nothing has been found yet, the current slot is taken as it is, even if it is
            ' also unset. This lets leading unset slots pass through until the first real date
            ' appears.
            If ReturnDate.Ticks = 0 Then
                ReturnDate = dateset(i)
            ElseIf Date.Compare(ReturnDate, dateset(i)) > 0 And dateset(i).Ticks <> 0 Then
                ReturnDate = dateset(i)
            End If
        Next
        Return ReturnDate
    End Function
    ''' <summary>
    ''' Returns the latest date among the slots, or the zero date if all are unset. For example,
    ''' {day 5, unset, day 9} gives day 9. An unset slot never wins here because zero is earlier
    ''' than any set date.
    ''' </summary>
    Private Function GetLatestDate(ByVal dateset() As Date) As Date
        Dim ReturnDate As Date = New Date(0)
        For i As Integer = 0 To UBound(dateset)
            If ReturnDate.Ticks = 0 Then
                ReturnDate = dateset(i)
            ElseIf Date.Compare(ReturnDate, dateset(i)) < 0 Then
                ReturnDate = dateset(i)
            End If
        Next
        Return ReturnDate
    End Function
    ''' <summary>
    ''' Reduces the three start slots to one date, so a record with cost starting on day 4 and work
    ''' on day 2 reports day 2.
    ''' </summary>
    Public Function StartDate() As Date
        Return GetEarliestDate(startDates)
    End Function
    Public Function EndDate() As Date
        Return GetLatestDate(endDates)
    End Function
    ''' <summary>
    ''' The period argument is ignored here and the overall latest end is returned. It exists so
    ''' that derived classes can override with a per-period answer.
    ''' </summary>
    Public Overridable Function EndDate(ByVal period As Integer) As Date
        Return GetLatestDate(endDates)
    End Function

    Public Function baselineStartDate() As Date
        Return GetEarliestDate(baselineStartDates)
    End Function
    Public Function baselineEndDate() As Date
        Return GetLatestDate(baselineEndDates)
    End Function
    ''' <summary>
    ''' Like EndDate(period), this base version ignores the period and returns the latest baseline
    ''' end.
    ''' </summary>
    Public Overridable Function baselineEndDate(ByVal period As Integer) As Date
        Return GetLatestDate(baselineEndDates)
    End Function
    Public Function baseline2StartDate() As Date
        Return GetEarliestDate(baseline2StartDates)
    End Function
    Public Function baseline2EndDate() As Date
        Return GetLatestDate(baseline2EndDates)
    End Function

    Public Function lateStartDate() As Date
        Return GetEarliestDate(lateStartDates)
    End Function
    Public Function lateEndDate() As Date
        Return GetLatestDate(lateEndDates)
    End Function
    ''' <summary>
    ''' Ignores the period in this base version, in the same way as the other period-taking end date
    ''' overloads.
    ''' </summary>
    Public Overridable Function lateEndDate(ByVal period As Integer) As Date
        Return GetLatestDate(lateEndDates)
    End Function

    'These are the "period totals" that get allocated to periods and rolled into project totals

    Public Overridable ReadOnly Property hasCost() As Boolean
        Get
            ' True if either cost EV data or SP data exists. The non-short-circuit Or evaluates
            ' both properties, so overrides of either one are always called.
            Return hasEVCost Or hasSP
        End Get
    End Property
    ''' <summary>
    ''' Each hasX property asks PeriodTotals whether any EV data exists for one value type. Derived
    ''' classes may override these to report differently.
    ''' </summary>
    Public Overridable ReadOnly Property hasEVCost() As Boolean
        Get
            Return PeriodTotals.HasEVdata(valueType.typeCost)
        End Get
    End Property
    Public Overridable ReadOnly Property hasWork() As Boolean
        Get
            Return PeriodTotals.HasEVdata(valueType.typeWork)
        End Get
    End Property
    Public Overridable ReadOnly Property hasQty() As Boolean
        Get
            Return PeriodTotals.HasEVdata(valueType.typeQty)
        End Get
    End Property
    Public Overridable ReadOnly Property hasSP() As Boolean
        Get
            Return PeriodTotals.HasSPdata
        End Get
    End Property
    ''' <summary>
    ''' This is the default property, so the object can be indexed as Me(period, type, field). The
    ''' generic DataBAC, DataEAC and DataSP fields are turned into their early calculated rows
    ''' before lookup. TotalData also maps DataBAC2, but this property does not.
    ''' </summary>
    Protected Default ReadOnly Property PeriodData(ByVal period As Integer, ByVal dataType As valueType, ByVal dataField As offsetConstantEnum) As Double
        Get
            If dataField = offsetConstantEnum.DataBAC Then
                dataField = offsetConstantEnum.EVECalculatedRowOffBACEarly
            ElseIf dataField = offsetConstantEnum.DataEAC Then
                dataField = offsetConstantEnum.EVECalculatedRowOffEACEarly
            ElseIf dataField = offsetConstantEnum.DataSP Then
                dataField = offsetConstantEnum.EVECalculatedRowOffSPEarly
            End If
            ' PeriodTotals.index takes its arguments in the order type, field, period, not in this
            ' property's period-first order.
            Return PeriodTotals.index(dataType, dataField, period)
        End Get
    End Property
    ''' <summary>
    ''' Running total through the given period, taken from PeriodTotals with no field remapping, so
    ''' callers must pass a concrete calculated row offset.
    ''' </summary>
    Protected ReadOnly Property CumPeriodData(ByVal period As Integer, ByVal dataType As valueType, ByVal dataField As offsetConstantEnum) As Double
        Get
            Return PeriodTotals.CumulativeValue(dataType, dataField, period)
        End Get
    End Property
    ''' <summary>
    ''' Remaining value after the period, as computed by PeriodTotals. The raw field is passed
    ''' through without remapping.
    ''' </summary>
    Protected ReadOnly Property toCompletePeriodData(ByVal period As Integer, ByVal dataType As valueType, ByVal dataField As offsetConstantEnum) As Double
        Get
            Return PeriodTotals.toCompleteValue(dataType, dataField, period)
        End Get
    End Property
    ''' <summary>
    ''' PeriodTotals.Average takes period first, unlike the other PeriodTotals calls in this class,
    ''' which take type, field, period.
    ''' </summary>
    Protected ReadOnly Property average(ByVal period As Integer, ByVal dataType As valueType, ByVal dataField As offsetConstantEnum) As Double
        Get
            Return PeriodTotals.Average(period, dataType, dataField)
        End Get
    End Property
    ''' <summary>
    ''' Moving average of the row at the period, taken from PeriodTotals.MovingAverageValue using
    ''' its own window rules.
    ''' </summary>
    Protected ReadOnly Property MovingAverageData(ByVal period As Integer, ByVal dataType As valueType, ByVal dataField As offsetConstantEnum) As Double
        Get
            Return PeriodTotals.MovingAverageValue(dataType, dataField, period)
        End Get
    End Property
    ''' <summary>
    ''' Averages the per-period values from the row's first period through the status period, or
    ''' through its last period if that is earlier. The period argument only decides whether a value
    ''' is returned; it does not change the range summed.
    ''' </summary>
    Private ReadOnly Property AverageToPeriod(ByVal period As Integer, ByVal StatusPeriod As Integer, ByVal datatype As valueType, ByVal offset As offsetConstantEnum) As Double
        Get
            Dim avg As Double = 0
            Dim FirstPeriod As Integer
            Dim LastPeriod As Integer
            Dim NumValues As Integer = 0
            FirstPeriod = PeriodTotals.firstPeriod(datatype, offset)
            LastPeriod = PeriodTotals.LastPeriod(datatype, offset)
            ' If the row starts after the status period, there is nothing up to status to average,
            ' so the result is 0.
            If FirstPeriod > StatusPeriod Then Return 0
            ' A period outside the row's own first-to-last range also gives 0. For example, with
            ' data in periods 2 to 6, period 1 or 7 returns 0 whatever the status period is.
            If period < FirstPeriod Or period > LastPeriod Then Return 0
            ' Example: first 2, last 6, status 4, with values 10, 20 and 30 in periods 2 to 4,
            ' sums 60 over 3 periods and returns 20.
            For i As Integer = FirstPeriod To Math.Min(LastPeriod, StatusPeriod)
                avg += PeriodTotals.index(datatype, offset, i)
                NumValues += 1
            Next
            ' The guards above ensure that first is no later than status and no later than last,
            ' so the loop runs at least once and NumValues is never zero.
            Return avg / NumValues
        End Get
    End Property
    ''' <summary>
    ''' Averages the per-period values after the status period through the row's last period. This
    ''' is the counterpart of AverageToPeriod, and the period argument again only gates the result.
    ''' </summary>
    Private ReadOnly Property AverageFromPeriod(ByVal period As Integer, ByVal StatusPeriod As Integer, ByVal datatype As valueType, ByVal offset As offsetConstantEnum) As Double
        Get
            Dim avg As Double = 0
            Dim FirstPeriod As Integer
            Dim LastPeriod As Integer
            Dim NumValues As Integer = 0
            FirstPeriod = PeriodTotals.firstPeriod(datatype, offset)
            LastPeriod = PeriodTotals.LastPeriod(datatype, offset)
            ' If the row ends on or before the status period, there is no remaining data, so the
            ' result is 0.
            If LastPeriod <= StatusPeriod Then Return 0
            If period < FirstPeriod Or period > LastPeriod Then Return 0
            ' Starts one period after status, but not before the row's first period. Example:
            ' first 2, last 6, status 4, with values 40 and 50 in periods 5 and 6, gives 45.
            For i As Integer = Math.Max(FirstPeriod, StatusPeriod + 1) To LastPeriod
                avg += PeriodTotals.index(datatype, offset, i)
                NumValues += 1
            Next
            ' Because last is later than status and no earlier than first, the loop covers at
            ' least one period, so the division is never by zero.
            Return avg / NumValues
        End Get
    End Property

    ''' <summary>
    ''' Whole-record total for one row. The generic DataBAC, DataBAC2, DataEAC and DataSP fields are
    ''' mapped to their early calculated rows, and any other field is passed to PeriodTotals.Total
    ''' unchanged.
    ''' </summary>
    Public ReadOnly Property TotalData(ByVal dataType As valueType, ByVal dataField As offsetConstantEnum) As Double
        Get
            If dataField = offsetConstantEnum.DataBAC Then
                dataField = offsetConstantEnum.EVECalculatedRowOffBACEarly
            ElseIf dataField = offsetConstantEnum.DataBAC2 Then
                dataField = offsetConstantEnum.EVECalculatedRowOffBAC2Early
            ElseIf dataField = offsetConstantEnum.DataEAC Then
                dataField = offsetConstantEnum.EVECalculatedRowOffEACEarly
            ElseIf dataField = offsetConstantEnum.DataSP Then
                dataField = offsetConstantEnum.EVECalculatedRowOffSPEarly
            End If
            Return PeriodTotals.Total(dataType, dataField)
        End Get
    End Property
    ''' <summary>
    ''' The period is ignored in this base version: the total of the early BAC row is returned for
    ''' every period. It is overridable so derived classes can vary it by period.
    ''' </summary>
    Public Overridable Function BAC(ByVal period As Integer, ByVal datatype As valueType) As Double
        Return TotalData(datatype, offsetConstantEnum.EVECalculatedRowOffBACEarly)
    End Function
    Public Overridable ReadOnly Property BAC2(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return TotalData(datatype, offsetConstantEnum.EVECalculatedRowOffBAC2Early)
        End Get
    End Property
    ''' <summary>
    ''' Like BAC, this ignores the period and returns the total of the early EAC row.
    ''' </summary>
    Public Overridable Function EAC(ByVal period As Integer, ByVal datatype As valueType) As Double
        Return TotalData(datatype, offsetConstantEnum.EVECalculatedRowOffEACEarly)
    End Function
    ''' <summary>
    ''' SP always reads the cost type, so it takes no datatype argument.
    ''' </summary>
    Public Overridable Function SP(ByVal period As Integer) As Double
        Return TotalData(valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPEarly)
    End Function

    Public Variation As VariationType
    ''' <summary>
    ''' Difference between the two budget totals. For example, BAC 100 and BAC2 80 give 20. Because
    ''' BAC and BAC2 are overridable, the result follows any override.
    ''' </summary>
    Public Overridable ReadOnly Property BACdelta(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return BAC(period, datatype) - BAC2(period, datatype)
        End Get
    End Property
    Public CostVariation As Double
    ''' <summary>
    ''' The variance properties BACvar, EACvar, SPvar and their percent forms all return 0 in this
    ''' class and are overridable for derived classes to supply real values.
    ''' </summary>
    Public Overridable ReadOnly Property BACvar(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return 0
        End Get
    End Property
    Public Overridable ReadOnly Property EACvar(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return 0
        End Get
    End Property
    Public SPVariation As Double
    Public Overridable ReadOnly Property SPvar(ByVal period As Integer) As Double
        Get
            Return 0
        End Get
    End Property
    Public WorkVariation As Double
    Public QtyVariation As Double
    Public Summary As Boolean
    Public Level As Integer
    Public task_Renamed As String
    Public Overridable ReadOnly Property BACvarPercent(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return 0
        End Get
    End Property
    Public Overridable ReadOnly Property EACvarPercent(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return 0
        End Get
    End Property
    Public Overridable ReadOnly Property SPvarPercent(ByVal period As Integer) As Double
        Get
            Return 0
        End Get
    End Property
    Public RealPercentCompleteC As Double
    Public RealPercentCompleteW As Double
    Public RealPercentCompleteQ As Double
    ''' <summary>
    ''' The four PercentComplete properties forward their arguments unchanged: BAC to EVpercent,
    ''' BAC2 to EV2percent, EAC to ACpercent and SP to ESPpercent.
    ''' </summary>
    Protected ReadOnly Property PercentCompleteBAC(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return EVpercent(period, datatype, dataFormat, early)
        End Get
    End Property
    Protected ReadOnly Property PercentCompleteBAC2(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return EV2percent(period, datatype, dataFormat, early)
        End Get
    End Property
    Protected ReadOnly Property PercentCompleteEAC(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return ACpercent(period, datatype, dataFormat, early)
        End Get
    End Property
    Protected ReadOnly Property PercentCompleteSP(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return ESPpercent(period, dataFormat, early)
        End Get
    End Property
    ''' <summary>
    ''' Chooses the early or late BAC row, then passes it to the accessor that matches dataFormat.
    ''' Every PeriodDataType view goes through PeriodTotals.
    ''' </summary>
    Protected Overridable ReadOnly Property EV(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim dataField As offsetConstantEnum
            ' Early takes the early BAC row and anything else takes the late one. There is no
            ' third option.
            If early Then
                dataField = offsetConstantEnum.EVECalculatedRowOffBACEarly
            Else
                dataField = offsetConstantEnum.EVECalculatedRowOffBACLate
            End If

            If dataFormat = PeriodDataType.Cumulative Then
                Return CumPeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.Period Then
                Return PeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.MovingAverage Then
                Return MovingAverageData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.ToComplete Then
                Return toCompletePeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.Average Then
                Return average(period, datatype, dataField)
            End If
            ' This is reached only for a dataFormat that none of the five branches handles.
            Throw New Exception("Invalid dataformat")
        End Get
    End Property
    ''' <summary>
    ''' The public EV wrappers fix dataFormat so callers pick the view by property name: val is
    ''' cumulative, rpVal per period, movingAvgVal moving average and avgVal average.
    ''' </summary>
    Public ReadOnly Property EVval(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return EV(period, datatype, PeriodDataType.Cumulative, early)
        End Get
    End Property
    Public ReadOnly Property EVrpVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return EV(period, datatype, PeriodDataType.Period, early)
        End Get
    End Property
    Public ReadOnly Property EVmovingAvgVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return EV(period, datatype, PeriodDataType.MovingAverage, early)
        End Get
    End Property
    Public ReadOnly Property EVavgVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return EV(period, datatype, PeriodDataType.Average, early)
        End Get
    End Property
    ''' <summary>
    ''' Per-period value minus the average for the same row. For example, a period EV of 30 against
    ''' an average of 25 gives 5, and a period below average gives a negative number.
    ''' </summary>
    Public ReadOnly Property EVavgVar(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return EVrpVal(period, datatype, early) - EVavgVal(period, datatype, early)
        End Get
    End Property
    ''' <summary>
    ''' Uses the same early or late BAC row choice as EV, then averages it up to the status period
    ''' with AverageToPeriod.
    ''' </summary>
    Protected ReadOnly Property EVavgToStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim dataField As offsetConstantEnum
            If early Then
                dataField = offsetConstantEnum.EVECalculatedRowOffBACEarly
            Else
                dataField = offsetConstantEnum.EVECalculatedRowOffBACLate
            End If
            Return AverageToPeriod(period, statusPeriod, datatype, dataField)
        End Get
    End Property
    ''' <summary>
    ''' Uses the same row choice, but averages only the periods after the status period, using
    ''' AverageFromPeriod.
    ''' </summary>
    Protected ReadOnly Property EVavgFromStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim dataField As offsetConstantEnum
            If early Then
                dataField = offsetConstantEnum.EVECalculatedRowOffBACEarly
            Else
                dataField = offsetConstantEnum.EVECalculatedRowOffBACLate
            End If
            Return AverageFromPeriod(period, statusPeriod, datatype, dataField)
        End Get
    End Property
    ''' <summary>
    ''' Mirrors EV, but reads the BAC2 early or late rows, so EV2 figures are based on the second
    ''' budget.
    ''' </summary>
    Protected Overridable ReadOnly Property EV2(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim dataField As offsetConstantEnum
            If early Then
                dataField = offsetConstantEnum.EVECalculatedRowOffBAC2Early
            Else
                dataField = offsetConstantEnum.EVECalculatedRowOffBAC2Late
            End If

            If dataFormat = PeriodDataType.Cumulative Then
                Return CumPeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.Period Then
                Return PeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.MovingAverage Then
                Return MovingAverageData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.ToComplete Then
                Return toCompletePeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.Average Then
                Return average(period, datatype, dataField)
            End If
            Throw New Exception("Invalid dataformat")
        End Get
    End Property
    Public ReadOnly Property EV2val(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return EV2(period, datatype, PeriodDataType.Cumulative, early)
        End Get
    End Property
    Public ReadOnly Property EV2rpVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return EV2(period, datatype, PeriodDataType.Period, early)
        End Get
    End Property
    Public ReadOnly Property EV2movingAvgVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return EV2(period, datatype, PeriodDataType.MovingAverage, early)
        End Get
    End Property
    Public ReadOnly Property EV2avgVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return EV2(period, datatype, PeriodDataType.Average, early)
        End Get
    End Property
    ''' <summary>
    ''' Per-period EV2 minus the average EV2 for the same row, computed the same way as EVavgVar.
    ''' </summary>
    Public ReadOnly Property EV2avgVar(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return EV2rpVal(period, datatype, early) - EV2avgVal(period, datatype, early)
        End Get
    End Property
    Protected ReadOnly Property EV2avgToStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim dataField As offsetConstantEnum
            If early Then
                dataField = offsetConstantEnum.EVECalculatedRowOffBAC2Early
            Else
                dataField = offsetConstantEnum.EVECalculatedRowOffBAC2Late
            End If
            Return AverageToPeriod(period, statusPeriod, datatype, dataField)
        End Get
    End Property
    Protected ReadOnly Property EV2avgFromStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim dataField As offsetConstantEnum
            If early Then
                dataField = offsetConstantEnum.EVECalculatedRowOffBAC2Early
            Else
                dataField = offsetConstantEnum.EVECalculatedRowOffBAC2Late
            End If
            Return AverageFromPeriod(period, statusPeriod, datatype, dataField)
        End Get
    End Property
    ''' <summary>
    ''' When the stored Calculation's UsePV2asPV option is set, every PV view is answered by PV2
    ''' instead. Because of this, PV throws if setCalc has not run.
    ''' </summary>
    Protected Overridable ReadOnly Property PV(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType) As Double
        Get
            If getCalc.options.UsePV2asPV Then
                Return PV2(period, datatype, dataFormat)
            End If
            ' Without the option, PV reads the BAC baseline row, and there is no early or late
            ' choice.
            Dim dataField As offsetConstantEnum = offsetConstantEnum.EVECalculatedRowOffBACBaseline
            If dataFormat = PeriodDataType.Cumulative Then
                Return CumPeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.Period Then
                Return PeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.MovingAverage Then
                Return MovingAverageData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.ToComplete Then
                Return toCompletePeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.Average Then
                Return average(period, datatype, dataField)
            End If
            Throw New Exception("Invalid dataformat")
        End Get
    End Property
    Public ReadOnly Property PVval(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return PV(period, datatype, PeriodDataType.Cumulative)
        End Get
    End Property
    Public ReadOnly Property PVrpVal(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return PV(period, datatype, PeriodDataType.Period)
        End Get
    End Property
    Public ReadOnly Property PVmovingAvgVal(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return PV(period, datatype, PeriodDataType.MovingAverage)
        End Get
    End Property
    Public ReadOnly Property PVavgVal(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return PV(period, datatype, PeriodDataType.Average)
        End Get
    End Property
    Public ReadOnly Property PVavgVar(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return PVrpVal(period, datatype) - PVavgVal(period, datatype)
        End Get
    End Property
    ''' <summary>
    ''' The PV averaging helpers always read the BAC baseline row and do not check UsePV2asPV, so
    ''' they can differ from PV when that option is on.
    ''' </summary>
    Protected ReadOnly Property PVavgToStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal datatype As valueType) As Double
        Get
            Dim dataField As offsetConstantEnum = offsetConstantEnum.EVECalculatedRowOffBACBaseline
            Return AverageToPeriod(period, statusPeriod, datatype, dataField)
        End Get
    End Property
    Protected ReadOnly Property PVavgFromStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal datatype As valueType) As Double
        Get
            Dim dataField As offsetConstantEnum = offsetConstantEnum.EVECalculatedRowOffBACBaseline
            Return AverageFromPeriod(period, statusPeriod, datatype, dataField)
        End Get
    End Property
    ''' <summary>
    ''' Reads the BAC2 baseline2 row with the same five dataFormat views as PV. It does not depend
    ''' on the stored Calculation.
    ''' </summary>
    Protected Overridable ReadOnly Property PV2(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType) As Double
        Get
            Dim dataField As offsetConstantEnum = offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2
            If dataFormat = PeriodDataType.Cumulative Then
                Return CumPeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.Period Then
                Return PeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.MovingAverage Then
                Return MovingAverageData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.ToComplete Then
                Return toCompletePeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.Average Then
                Return average(period, datatype, dataField)
            End If
            Throw New Exception("Invalid dataformat")
        End Get
    End Property
    Public ReadOnly Property PV2val(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return PV2(period, datatype, PeriodDataType.Cumulative)
        End Get
    End Property
    Public ReadOnly Property PV2rpVal(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return PV2(period, datatype, PeriodDataType.Period)
        End Get
    End Property
    Public ReadOnly Property PV2movingAvgVal(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return PV2(period, datatype, PeriodDataType.MovingAverage)
        End Get
    End Property
    Public ReadOnly Property PV2avgVal(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return PV2(period, datatype, PeriodDataType.Average)
        End Get
    End Property
    Public ReadOnly Property PV2avgVar(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return PV2rpVal(period, datatype) - PV2avgVal(period, datatype)
        End Get
    End Property
    Protected ReadOnly Property PV2avgToStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal datatype As valueType) As Double
        Get
            Dim dataField As offsetConstantEnum = offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2
            Return AverageToPeriod(period, statusPeriod, datatype, dataField)
        End Get
    End Property
    Protected ReadOnly Property PV2avgFromStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal datatype As valueType) As Double
        Get
            Dim dataField As offsetConstantEnum = offsetConstantEnum.EVECalculatedRowOffBAC2Baseline2
            Return AverageFromPeriod(period, statusPeriod, datatype, dataField)
        End Get
    End Property
    ''' <summary>
    ''' Mirrors EV, but reads the EAC early or late rows.
    ''' </summary>
    Protected Overridable ReadOnly Property AC(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim dataField As offsetConstantEnum
            If early Then
                dataField = offsetConstantEnum.EVECalculatedRowOffEACEarly
            Else
                dataField = offsetConstantEnum.EVECalculatedRowOffEACLate
            End If

            If dataFormat = PeriodDataType.Cumulative Then
                Return CumPeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.Period Then
                Return PeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.MovingAverage Then
                Return MovingAverageData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.ToComplete Then
                Return toCompletePeriodData(period, datatype, dataField)
            ElseIf dataFormat = PeriodDataType.Average Then
                Return average(period, datatype, dataField)
            End If
            Throw New Exception("Invalid dataformat")
        End Get
    End Property
    Public ReadOnly Property ACval(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return AC(period, datatype, PeriodDataType.Cumulative, early)
        End Get
    End Property

    ''' <summary>
    ''' The per-period AC divided by the fraction. For example, 50 with fraction 0.5 gives 100.
    ''' Because this is Double division, a fraction of 0 gives infinity, or NaN when the AC is also
    ''' 0, rather than an exception.
    ''' </summary>
    Public ReadOnly Property ACrpFractionVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean, ByVal fraction As Double) As Double
        Get
            Return ACrpVal(period, datatype, early) / fraction
        End Get
    End Property

    Public ReadOnly Property ACrpVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return AC(period, datatype, PeriodDataType.Period, early)
        End Get
    End Property
    Public ReadOnly Property ACmovingAvgVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return AC(period, datatype, PeriodDataType.MovingAverage, early)
        End Get
    End Property
    Public ReadOnly Property ACavgVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return AC(period, datatype, PeriodDataType.Average, early)
        End Get
    End Property
    ''' <summary>
    ''' Per-period AC minus the average AC for the same row, so a value above average is positive.
    ''' </summary>
    Public ReadOnly Property ACavgVar(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return ACrpVal(period, datatype, early) - ACavgVal(period, datatype, early)
        End Get
    End Property
    Protected ReadOnly Property ACavgToStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim dataField As offsetConstantEnum
            If early Then
                dataField = offsetConstantEnum.EVECalculatedRowOffEACEarly
            Else
                dataField = offsetConstantEnum.EVECalculatedRowOffEACLate
            End If
            Return AverageToPeriod(period, statusPeriod, datatype, dataField)
        End Get
    End Property
    Protected ReadOnly Property ACavgFromStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim dataField As offsetConstantEnum
            If early Then
                dataField = offsetConstantEnum.EVECalculatedRowOffEACEarly
            Else
                dataField = offsetConstantEnum.EVECalculatedRowOffEACLate
            End If
            Return AverageFromPeriod(period, statusPeriod, datatype, dataField)
        End Get
    End Property

    ''' <summary>
    ''' Reads the SP early or late row and is always fixed to the cost type, matching SP.
    ''' </summary>
    Protected Overridable ReadOnly Property ESP(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim dataField As offsetConstantEnum
            If early Then
                dataField = offsetConstantEnum.EVECalculatedRowOffSPEarly
            Else
                dataField = offsetConstantEnum.EVECalculatedRowOffSPLate
            End If
            If dataFormat = PeriodDataType.Cumulative Then
                Return CumPeriodData(period, valueType.typeCost, dataField)
            ElseIf dataFormat = PeriodDataType.Period Then
                Return PeriodData(period, valueType.typeCost, dataField)
            ElseIf dataFormat = PeriodDataType.MovingAverage Then
                Return MovingAverageData(period, valueType.typeCost, dataField)
            ElseIf dataFormat = PeriodDataType.ToComplete Then
                Return toCompletePeriodData(period, valueType.typeCost, dataField)
            ElseIf dataFormat = PeriodDataType.Average Then
                Return average(period, valueType.typeCost, dataField)
            End If
            Throw New Exception("Invalid dataformat")
        End Get
    End Property

    ''' <summary>
    ''' These plain total fields are not read by any calculation in this class, which takes totals
    ''' from PeriodTotals instead.
    ''' </summary>
    Public bacValue As Double
    Public BAC2Value As Double
    Public eacValue As Double
    Public spValue As Double
    Public bacwValue As Double
    Public BACW2value As Double
    Public eacwValue As Double
    Public bacqValue As Double
    Public BACQ2value As Double
    Public eacqValue As Double
    Public ReportingField As String
    Public QtyUnit As String
    Public WBS As String
    Public OBS As String
    Public CA As String
    Public Resource As String
    ''' <summary>
    ''' GetFieldValue does not read this field. It builds the combined value from CA and Resource on
    ''' each call.
    ''' </summary>
    Public CAResource As String
    Public Stage As String
    Public Area As String
    Public userdefined1 As String
    Public userdefined2 As String
    Public profile_Renamed As String
    Public Milestone As String
    Public Project As String
    Public UID As String
    ''' <summary>
    ''' Awarded, Comitted and CAType use this only when it is a CAInfo, and treat Nothing or any
    ''' other OBSInfo as not awarded, not committed and unspecified.
    ''' </summary>
    Public additionalinfo As OBSInfo

End Class
