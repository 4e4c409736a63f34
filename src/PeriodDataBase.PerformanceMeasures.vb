' Derives earned-value style measures for one period data set from a small set of core accessors
' (ESP, PSP, EV, AC, PV, BAC, EAC, SP and their "2" forms). Most properties take a period index, a
' PeriodDataType format and an early/late flag and forward them unchanged, then take a difference
' or a ratio of two results. Ratios named "percent" return 0 when the divisor is zero by
' Misc.isZero, while the index-style ratios return 1 when either operand is zero. The commitment
' dates and amounts read additionalinfo and use it only when it is a CAInfo. IRR searches for the
' rate at which NPV reaches zero, and NPV sums PresentValue, which discounts each period's P value
' from the status period onward.
Option Strict On

Partial Friend Class PeriodDataBase

    ''' <summary>
    ''' The four ESP value properties that follow differ only in the PeriodDataType they pass to
    ''' ESP: Cumulative here, then Period, MovingAverage and Average; the early flag is passed
    ''' through unchanged.
    ''' </summary>
    Public ReadOnly Property ESPval(ByVal period As Integer, ByVal early As Boolean) As Double
        Get
            Return ESP(period, PeriodDataType.Cumulative, early)
        End Get
    End Property
    Public ReadOnly Property ESPrpVal(ByVal period As Integer, ByVal early As Boolean) As Double
        Get
            Return ESP(period, PeriodDataType.Period, early)
        End Get
    End Property
    Public ReadOnly Property ESPmovingAvgVal(ByVal period As Integer, ByVal early As Boolean) As Double
        Get
            Return ESP(period, PeriodDataType.MovingAverage, early)
        End Get
    End Property
    Public ReadOnly Property ESPavgVal(ByVal period As Integer, ByVal early As Boolean) As Double
        Get
            Return ESP(period, PeriodDataType.Average, early)
        End Get
    End Property
    ''' <summary>
    ''' Period value minus average value for the same period and flag; for example, a period value
    ''' of 120 against an average of 100 gives 20.
    ''' </summary>
    Public ReadOnly Property ESPavgVar(ByVal period As Integer, ByVal early As Boolean) As Double
        Get
            Return ESPrpVal(period, early) - ESPavgVal(period, early)
        End Get
    End Property
    ''' <summary>
    ''' The early flag picks which calculated row is averaged: the early SP row or the late SP row.
    ''' The value type is always typeCost, and AverageToPeriod receives both the period and the
    ''' status period.
    ''' </summary>
    Protected ReadOnly Property ESPavgToStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal early As Boolean) As Double
        Get
            Dim offset As offsetConstantEnum
            If early Then
                offset = offsetConstantEnum.EVECalculatedRowOffSPEarly
            Else
                offset = offsetConstantEnum.EVECalculatedRowOffSPLate
            End If

            Return AverageToPeriod(period, statusPeriod, valueType.typeCost, offset)

        End Get
    End Property
    ''' <summary>
    ''' Mirrors ESPavgToStatus, with the same row choice, but calls AverageFromPeriod instead of
    ''' AverageToPeriod.
    ''' </summary>
    Protected ReadOnly Property ESPavgFromStatus(ByVal period As Integer, ByVal statusPeriod As Integer, ByVal early As Boolean) As Double
        Get
            Dim offset As offsetConstantEnum
            If early Then
                offset = offsetConstantEnum.EVECalculatedRowOffSPEarly
            Else
                offset = offsetConstantEnum.EVECalculatedRowOffSPLate
            End If

            Return AverageFromPeriod(period, statusPeriod, valueType.typeCost, offset)

        End Get
    End Property
    ''' <summary>
    ''' Dispatches on dataFormat to one accessor, and every branch reads the baseline SP row as
    ''' typeCost. The Period branch goes through the class's default indexed property (Me(...)),
    ''' which returns the single-period value. Unlike the ESP wrappers, ToComplete is handled here.
    ''' Overridable, so a subclass can supply its own source.
    ''' </summary>
    Protected Overridable ReadOnly Property PSP(ByVal period As Integer, ByVal dataFormat As PeriodDataType) As Double
        Get
            If dataFormat = PeriodDataType.Cumulative Then
                Return CumPeriodData(period, valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPBaseline)
            End If
            If dataFormat = PeriodDataType.Period Then
                Return Me(period, valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPBaseline)
            End If

            If dataFormat = PeriodDataType.MovingAverage Then
                Return MovingAverageData(period, valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPBaseline)
            End If

            If dataFormat = PeriodDataType.ToComplete Then
                Return toCompletePeriodData(period, valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPBaseline)
            End If


            If dataFormat = PeriodDataType.Average Then
                Return average(period, valueType.typeCost, offsetConstantEnum.EVECalculatedRowOffSPBaseline)
            End If

            ' Reached for any format without a branch above, for example a PeriodDataType member
            ' that is added later without a matching If here.
            Throw New Exception("Invalid dataformat")
        End Get
    End Property
    Public ReadOnly Property PSPval(ByVal period As Integer) As Double
        Get
            Return PSP(period, PeriodDataType.Cumulative)
        End Get
    End Property
    Public ReadOnly Property PSPrpVal(ByVal period As Integer) As Double
        Get
            Return PSP(period, PeriodDataType.Period)
        End Get
    End Property
    Public ReadOnly Property PSPmovingAvgVal(ByVal period As Integer) As Double
        Get
            Return PSP(period, PeriodDataType.MovingAverage)
        End Get
    End Property
    Public ReadOnly Property PSPavgVal(ByVal period As Integer) As Double
        Get
            Return PSP(period, PeriodDataType.Average)
        End Get
    End Property
    ''' <summary>
    ''' Same single-period-minus-average difference as ESPavgVar, but on the baseline row, so there
    ''' is no early/late choice.
    ''' </summary>
    Public ReadOnly Property PSPavgVar(ByVal period As Integer) As Double
        Get
            Return PSPrpVal(period) - PSPavgVal(period)
        End Get
    End Property

    ''' <summary>
    ''' Unlike the ESP versions, there is no early/late flag: the baseline SP row is always averaged
    ''' up to the status period.
    ''' </summary>
    Protected ReadOnly Property PSPavgToStatus(ByVal period As Integer, ByVal statusPeriod As Integer) As Double
        Get
            Dim offset As offsetConstantEnum


            offset = offsetConstantEnum.EVECalculatedRowOffSPBaseline


            Return AverageToPeriod(period, statusPeriod, valueType.typeCost, offset)

        End Get
    End Property
    ''' <summary>
    ''' Baseline counterpart of ESPavgFromStatus; it always reads the baseline SP row.
    ''' </summary>
    Protected ReadOnly Property PSPavgFromStatus(ByVal period As Integer, ByVal statusPeriod As Integer) As Double
        Get
            Dim offset As offsetConstantEnum

            offset = offsetConstantEnum.EVECalculatedRowOffSPBaseline

            Return AverageFromPeriod(period, statusPeriod, valueType.typeCost, offset)

        End Get
    End Property
    ''' <summary>
    ''' Returns the CAInfo committed date only when additionalinfo is a CAInfo. In every other case
    ''' it returns Nothing, which for a Date is Date.MinValue rather than a null.
    ''' </summary>
    Public Overridable ReadOnly Property ACOMdate() As Date
        Get
            If Not additionalinfo Is Nothing Then
                If TypeOf additionalinfo Is CAInfo Then
                    Return CType(additionalinfo, CAInfo).ComittedDate
                End If
            End If
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Takes the last date of the current status period, measured from the calc's StartDate, and
    ''' asks CAInfo's default indexer about that date. Under Option Strict that indexer must yield a
    ''' Boolean. Without a CAInfo the answer is False.
    ''' </summary>
    Public Overridable ReadOnly Property HaveACOMdate() As Boolean
        Get
            If additionalinfo Is Nothing Then Return False
            If Not TypeOf additionalinfo Is CAInfo Then Return False
            Return CType(additionalinfo, CAInfo)(getCalc().CalculationType.getLastDateForPeriod(getCalc().StartDate(), getCalc().statusPeriod()))
        End Get
    End Property
    ''' <summary>
    ''' Step function over periods. The result is the full BAC for the period once CAInfo's indexer
    ''' reports true for that period's last date, and 0 before that or when there is no CAInfo.
    ''' HaveACOMdate makes the same test at the status period.
    ''' </summary>
    Public Overridable ReadOnly Property ACOM(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            If Not additionalinfo Is Nothing Then
                If TypeOf additionalinfo Is CAInfo Then
                    If CType(additionalinfo, CAInfo)(getCalc().CalculationType.getLastDateForPeriod(getCalc().StartDate(), period)) Then
                        Return BAC(period, datatype)
                    End If
                End If
            End If
            Return 0
        End Get
    End Property
    ''' <summary>
    ''' Starts from the baseline start date and moves it back by CommitmetLead days when a CAInfo is
    ''' present; for example, a lead of 10 gives a date 10 days before the baseline start. Without a
    ''' CAInfo the baseline start is returned unchanged.
    ''' </summary>
    Public Overridable Function PCOMdate() As Date
        Dim myDate As Date = baselineStartDate() 'PCOM =  baseline start date
        If additionalinfo Is Nothing Then Return myDate
        If Not TypeOf (additionalinfo) Is CAInfo Then Return myDate
        Return DateAdd(DateInterval.Day, -CType(additionalinfo, CAInfo).CommitmetLead, myDate)
    End Function
    ''' <summary>
    ''' calculateGap converts the span from the calc's first date to PCOMdate into a period count.
    ''' Periods below that count give 0 and later ones give the full BAC; for example, with a gap of
    ''' 3, periods 0 to 2 return 0 and period 3 returns BAC.
    ''' </summary>
    Public Overridable ReadOnly Property PCOM(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            If period < getCalc.CalculationType.calculateGap(getCalc.firstdate, PCOMdate) Then Return 0
            Return BAC(period, datatype)
        End Get
    End Property
    ''' <summary>
    ''' Early uses the scheduled start and late uses the late start. The same CommitmetLead is then
    ''' subtracted as in PCOMdate, so the difference between SCOMdate and PCOMdate equals the
    ''' difference between the chosen start and the baseline start.
    ''' </summary>
    Public Overridable Function SCOMdate(ByVal early As Boolean) As Date
        Dim myDate As Date
        If early Then
            myDate = StartDate()
        Else
            myDate = lateStartDate()
        End If
        If additionalinfo Is Nothing Then Return myDate
        If Not TypeOf (additionalinfo) Is CAInfo Then Return myDate
        Return DateAdd(DateInterval.Day, -CType(additionalinfo, CAInfo).CommitmetLead, myDate)
    End Function
    ''' <summary>
    ''' Same step rule as PCOM, but the threshold period comes from SCOMdate for the chosen early or
    ''' late schedule.
    ''' </summary>
    Public Overridable ReadOnly Property SCOM(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            If period < getCalc.CalculationType.calculateGap(getCalc.firstdate, SCOMdate(early)) Then Return 0
            Return BAC(period, datatype)
        End Get
    End Property
    ''' <summary>
    ''' Always 0 at this level; being Overridable lets a subclass supply an amount that BACorig then
    ''' removes.
    ''' </summary>
    Protected Overridable Function AV(ByVal period As Integer, ByVal datatype As valueType) As Double
        Return 0
    End Function
    ''' <summary>
    ''' With the base AV, this returns BAC unchanged; it differs only when AV is overridden.
    ''' </summary>
    Public Overridable Function BACorig(ByVal period As Integer, ByVal datatype As valueType) As Double
        Return BAC(period, datatype) - AV(period, datatype)
    End Function
    ''' <summary>
    ''' Signed day count from SCOMdate to PCOMdate, positive when PCOMdate is later. For example, an
    ''' SCOMdate on day 5 and a PCOMdate on day 12 give 7. Because both dates subtract the same
    ''' lead, the lead cancels out.
    ''' </summary>
    Public Overridable ReadOnly Property CBV(ByVal early As Boolean) As Long
        Get
            Return DateDiff(DateInterval.Day, SCOMdate(early), PCOMdate())
        End Get
    End Property
    ''' <summary>
    ''' Signed day count from ACOMdate to SCOMdate, positive when SCOMdate falls after the committed
    ''' date.
    ''' </summary>
    Public Overridable ReadOnly Property CSV(ByVal early As Boolean) As Long
        Get

            Return DateDiff(DateInterval.Day, ACOMdate, SCOMdate(early))
        End Get
    End Property
    ''' <summary>
    ''' Fraction of BAC that EV reaches in the requested format; for example, EV 250 against a BAC
    ''' of 1000 gives 0.25. A zero BAC gives 0 instead of a division by zero.
    ''' </summary>
    Protected ReadOnly Property EVpercent(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = BAC(period, datatype)
            If Misc.isZero(val) Then Return 0
            Return EV(period, datatype, dataFormat, early) / val
        End Get
    End Property
    ''' <summary>
    ''' Same as EVpercent, but uses EV2 over BAC2, so the numerator and divisor come from the same
    ''' family.
    ''' </summary>
    Protected ReadOnly Property EV2percent(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = BAC2(period, datatype)
            If Misc.isZero(val) Then Return 0
            Return EV2(period, datatype, dataFormat, early) / val
        End Get
    End Property
    ''' <summary>
    ''' PV as a fraction of BAC, with 0 when BAC is zero.
    ''' </summary>
    Protected ReadOnly Property PVpercent(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType) As Double
        Get
            Dim val As Double
            val = BAC(period, datatype)
            If Misc.isZero(val) Then Return 0
            Return PV(period, datatype, dataFormat) / val

        End Get
    End Property
    ''' <summary>
    ''' PV2 as a fraction of BAC2, with the same zero guard.
    ''' </summary>
    Protected ReadOnly Property PV2percent(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType) As Double
        Get
            Dim val As Double
            val = BAC2(period, datatype)
            If Misc.isZero(val) Then Return 0
            Return PV2(period, datatype, dataFormat) / val

        End Get
    End Property
    ''' <summary>
    ''' Unlike the other percent properties, the divisor here is EAC, not BAC.
    ''' </summary>
    Protected ReadOnly Property ACpercent(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = EAC(period, datatype)
            If Misc.isZero(val) Then Return 0
            Return AC(period, datatype, dataFormat, early) / val

        End Get
    End Property
    ''' <summary>
    ''' ESP in the requested format divided by SP for the period; a zero SP gives 0.
    ''' </summary>
    Protected ReadOnly Property ESPpercent(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = SP(period)
            If Misc.isZero(val) Then Return 0
            Return ESP(period, dataFormat, early) / val

        End Get
    End Property
    ''' <summary>
    ''' Baseline counterpart of ESPpercent over the same SP divisor.
    ''' </summary>
    Protected ReadOnly Property PSPpercent(ByVal period As Integer, ByVal dataFormat As PeriodDataType) As Double
        Get
            Dim val As Double
            val = SP(period)
            If Misc.isZero(val) Then Return 0
            Return PSP(period, dataFormat) / val

        End Get
    End Property
    ''' <summary>
    ''' BAC minus EVval for the period and flag.
    ''' </summary>
    Public ReadOnly Property BTC(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return BAC(period, datatype) - EVval(period, datatype, early)
        End Get
    End Property
    ''' <summary>
    ''' EAC minus ACval for the same period and flag.
    ''' </summary>
    Public ReadOnly Property ETC(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return EAC(period, datatype) - ACval(period, datatype, early)
        End Get
    End Property
    ''' <summary>
    ''' SP minus the cumulative ESP value.
    ''' </summary>
    Public ReadOnly Property SPTC(ByVal period As Integer, ByVal early As Boolean) As Double
        Get
            Return SP(period) - ESPval(period, early)
        End Get
    End Property
    ''' <summary>
    ''' Both operands use the same format, so period values are compared with period values; for
    ''' example, EV 400 and PV 500 give -100.
    ''' </summary>
    Protected ReadOnly Property SV(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return EV(period, datatype, dataFormat, early) - PV(period, datatype, dataFormat)
        End Get
    End Property
    Protected ReadOnly Property SV2(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return EV2(period, datatype, dataFormat, early) - PV2(period, datatype, dataFormat)
        End Get
    End Property
    ''' <summary>
    ''' SV relative to PV in the same format; continuing the SV example, -100 / 500 gives -0.2. A
    ''' zero PV gives 0.
    ''' </summary>
    Protected ReadOnly Property SVPercent(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = PV(period, datatype, dataFormat)
            If Misc.isZero(val) Then Return 0
            Return SV(period, datatype, dataFormat, early) / val

        End Get
    End Property
    ''' <summary>
    ''' The Cumulative wrapper; SVPercentRpVal below is the single-period one.
    ''' </summary>
    Public ReadOnly Property SVPercentVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return SVPercent(period, datatype, PeriodDataType.Cumulative, early)
        End Get
    End Property
    Public ReadOnly Property SVPercentRpVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return SVPercent(period, datatype, PeriodDataType.Period, early)
        End Get
    End Property
    ''' <summary>
    ''' EV minus AC in the same format, for example 400 - 450 = -50.
    ''' </summary>
    Protected ReadOnly Property CV(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return (EV(period, datatype, dataFormat, early) - AC(period, datatype, dataFormat, early))
        End Get
    End Property
    ''' <summary>
    ''' Mixes families: EV2 is compared with the plain AC, not an AC2.
    ''' </summary>
    Protected ReadOnly Property CV2(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return (EV2(period, datatype, dataFormat, early) - AC(period, datatype, dataFormat, early))
        End Get
    End Property
    ''' <summary>
    ''' Divides by EV, not by AC; continuing the CV example, -50 / 400 gives -0.125.
    ''' </summary>
    Protected ReadOnly Property CVPercent(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = EV(period, datatype, dataFormat, early)
            If Misc.isZero(val) Then Return 0
            Return CV(period, datatype, dataFormat, early) / val

        End Get
    End Property
    Public ReadOnly Property CVPercentVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return CVPercent(period, datatype, PeriodDataType.Cumulative, early)
        End Get
    End Property
    Public ReadOnly Property CVPercentRpVal(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return CVPercent(period, datatype, PeriodDataType.Period, early)
        End Get
    End Property
    ''' <summary>
    ''' PV minus AC in the same format.
    ''' </summary>
    Protected ReadOnly Property SPV(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return (PV(period, datatype, dataFormat) - AC(period, datatype, dataFormat, early))
        End Get
    End Property
    ''' <summary>
    ''' PV2 minus the plain AC, mirroring CV2.
    ''' </summary>
    Protected ReadOnly Property SPV2(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return (PV2(period, datatype, dataFormat) - AC(period, datatype, dataFormat, early))
        End Get
    End Property
    ''' <summary>
    ''' SPV relative to PV, with 0 when PV is zero.
    ''' </summary>
    Protected ReadOnly Property SPVPercent(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = PV(period, datatype, dataFormat)
            If Misc.isZero(val) Then Return 0
            Return SPV(period, datatype, dataFormat, early) / val

        End Get
    End Property
    ''' <summary>
    ''' BAC minus EAC; positive when the estimate is below the budget.
    ''' </summary>
    Protected ReadOnly Property VAC(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return BAC(period, datatype) - EAC(period, datatype)
        End Get
    End Property
    ''' <summary>
    ''' VAC as a fraction of BAC, with 0 for a zero BAC.
    ''' </summary>
    Public ReadOnly Property VACpercent(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Dim val As Double
            val = BAC(period, datatype)
            If Misc.isZero(val) Then Return 0
            Return VAC(period, datatype) / val

        End Get
    End Property
    ''' <summary>
    ''' EV divided by AC, for example 300 / 250 = 1.2. When either value is zero the result is a
    ''' neutral 1 rather than 0 or infinity, and the IEAC properties rely on that.
    ''' </summary>
    Protected ReadOnly Property CPI(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim r1, r2 As Double
            r1 = EV(period, datatype, dataFormat, early)
            r2 = AC(period, datatype, dataFormat, early)
            If Misc.isZero(r2) Or Misc.isZero(r1) Then Return 1
            Return r1 / r2
        End Get
    End Property
    ''' <summary>
    ''' EV divided by PV, with the same fallback to 1 when either value is zero.
    ''' </summary>
    Protected ReadOnly Property SPI(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim r1, r2 As Double
            r1 = EV(period, datatype, dataFormat, early)
            r2 = PV(period, datatype, dataFormat)
            If Misc.isZero(r2) Or Misc.isZero(r1) Then Return 1
            Return r1 / r2
        End Get
    End Property
    ''' <summary>
    ''' PV divided by AC, with the same fallback to 1.
    ''' </summary>
    Protected ReadOnly Property SRI(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim r1, r2 As Double
            r1 = PV(period, datatype, dataFormat)
            r2 = AC(period, datatype, dataFormat, early)
            If Misc.isZero(r2) Or Misc.isZero(r1) Then Return 1
            Return r1 / r2
        End Get
    End Property
    ''' <summary>
    ''' Remaining BAC work over remaining BAC money; for example, BAC 1000, EV 400 and AC 500 give
    ''' 600 / 500 = 1.2. A zero on either side gives 1.
    ''' </summary>
    Protected ReadOnly Property TCPIbac(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim r1, r2 As Double
            r1 = BAC(period, datatype) - EV(period, datatype, dataFormat, early)
            r2 = BAC(period, datatype) - AC(period, datatype, dataFormat, early)
            If Misc.isZero(r2) Or Misc.isZero(r1) Then Return 1
            Return r1 / r2
        End Get
    End Property
    ''' <summary>
    ''' Same numerator as TCPIbac, but the remaining amount is measured against EAC; for example,
    ''' EAC 1100 with the same figures gives 600 / 600 = 1.
    ''' </summary>
    Protected ReadOnly Property TCPIeac(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim r1, r2 As Double
            r1 = BAC(period, datatype) - EV(period, datatype, dataFormat, early)
            r2 = EAC(period, datatype) - AC(period, datatype, dataFormat, early)
            If Misc.isZero(r2) Or Misc.isZero(r1) Then Return 1
            Return r1 / r2

        End Get
    End Property
    ''' <summary>
    ''' AC as a fraction of BAC; a zero BAC gives 0.
    ''' </summary>
    Protected ReadOnly Property PercentSpentBAC(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = BAC(period, datatype)
            If Misc.isZero(val) Then Return 0
            Return AC(period, datatype, dataFormat, early) / val

        End Get
    End Property
    ''' <summary>
    ''' Delegates to ACpercent, so the divisor is EAC.
    ''' </summary>
    Protected ReadOnly Property PercentSpentEAC(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return ACpercent(period, datatype, dataFormat, early)

        End Get
    End Property
    ''' <summary>
    ''' Divides the cumulative SV by the single-period PV, so the two operands come in different
    ''' formats on purpose. A zero on either side gives 1.
    ''' </summary>
    Protected ReadOnly Property SC(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim r1, r2 As Double
            r1 = SV(period, datatype, PeriodDataType.Cumulative, early)
            r2 = PV(period, datatype, PeriodDataType.Period)
            If Misc.isZero(r1) Or Misc.isZero(r2) Then Return 1
            Return r1 / r2
        End Get
    End Property
    ''' <summary>
    ''' AC plus the remaining BAC work scaled by the cumulative CPI; for example, AC 500, BAC 1000,
    ''' EV 400 and CPI 0.8 give 500 + 600 / 0.8 = 1250. A near-zero index falls back to AC alone.
    ''' </summary>
    Protected ReadOnly Property IEAC1(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim r2 As Double
            r2 = CPI(period, datatype, PeriodDataType.Cumulative, early)

            If Misc.isZero(r2) Then Return AC(period, datatype, PeriodDataType.Cumulative, early)
            Return AC(period, datatype, PeriodDataType.Cumulative, early) + (BAC(period, datatype) - EV(period, datatype, PeriodDataType.Cumulative, early)) / r2

        End Get
    End Property
    ''' <summary>
    ''' Blends the indexes as 80% CPI and 20% SPI; for example, CPI 0.8 and SPI 1.0 give 0.84, so
    ''' 500 + 600 / 0.84 ≈ 1214.3.
    ''' </summary>
    Protected ReadOnly Property IEAC2(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim r2 As Double
            r2 = CPI(period, datatype, PeriodDataType.Cumulative, early) * 0.8R + SPI(period, datatype, PeriodDataType.Cumulative, early) * 0.2R
            If Misc.isZero(r2) Then Return AC(period, datatype, PeriodDataType.Cumulative, early)
            Return AC(period, datatype, PeriodDataType.Cumulative, early) + (BAC(period, datatype) - EV(period, datatype, PeriodDataType.Cumulative, early)) / r2
        End Get
    End Property

    ''' <summary>
    ''' Averages the cumulative CPI over up to three periods ending at this one. Period 0 uses only
    ''' itself, period 1 averages periods 0 and 1, and period 5, for example, averages periods 3, 4
    ''' and 5.
    ''' </summary>
    Protected ReadOnly Property IEAC3(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim r2 As Double
            If period = 0 Then
                r2 = CPI(0, datatype, PeriodDataType.Cumulative, early)
            ElseIf period = 1 Then
                r2 = (CPI(0, datatype, PeriodDataType.Cumulative, early) + CPI(1, datatype, PeriodDataType.Cumulative, early)) / 2.0R
            Else
                r2 = (CPI(period - 2, datatype, PeriodDataType.Cumulative, early) + CPI(period - 1, datatype, PeriodDataType.Cumulative, early) + CPI(period, datatype, PeriodDataType.Cumulative, early)) / 3.0R

            End If
            If Misc.isZero(r2) Then Return AC(period, datatype, PeriodDataType.Cumulative, early)
            Return AC(period, datatype, PeriodDataType.Cumulative, early) + (BAC(period, datatype) - EV(period, datatype, PeriodDataType.Cumulative, early)) / r2
        End Get
    End Property
    ''' <summary>
    ''' Uses the product CPI × SPI; for example, 0.8 × 0.9 = 0.72 gives 500 + 600 / 0.72 ≈ 1333.3.
    ''' </summary>
    Protected ReadOnly Property IEAC4(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim r2 As Double
            r2 = CPI(period, datatype, PeriodDataType.Cumulative, early) * SPI(period, datatype, PeriodDataType.Cumulative, early)
            If Misc.isZero(r2) Then Return AC(period, datatype, PeriodDataType.Cumulative, early)
            Return AC(period, datatype, PeriodDataType.Cumulative, early) + (BAC(period, datatype) - EV(period, datatype, PeriodDataType.Cumulative, early)) / r2

        End Get
    End Property
    ''' <summary>
    ''' Same formula as IEAC1 with SPI in place of CPI.
    ''' </summary>
    Protected ReadOnly Property IEAC5(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim r2 As Double
            r2 = SPI(period, datatype, PeriodDataType.Cumulative, early)
            If Misc.isZero(r2) Then Return AC(period, datatype, PeriodDataType.Cumulative, early)
            Return AC(period, datatype, PeriodDataType.Cumulative, early) + (BAC(period, datatype) - EV(period, datatype, PeriodDataType.Cumulative, early)) / r2

        End Get
    End Property
    ''' <summary>
    ''' Rolling average of up to three SPI values, with the same window rules as IEAC3.
    ''' </summary>
    Protected ReadOnly Property IEAC6(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Dim r2 As Double
            If period = 0 Then
                r2 = SPI(0, datatype, PeriodDataType.Cumulative, early)
            ElseIf period = 1 Then
                r2 = (SPI(0, datatype, PeriodDataType.Cumulative, early) + SPI(1, datatype, PeriodDataType.Cumulative, early)) / 2.0R
            Else
                r2 = (SPI(period - 2, datatype, PeriodDataType.Cumulative, early) + SPI(period - 1, datatype, PeriodDataType.Cumulative, early) + SPI(period, datatype, PeriodDataType.Cumulative, early)) / 3.0R

            End If
            If Misc.isZero(r2) Then Return AC(period, datatype, PeriodDataType.Cumulative, early)
            Return AC(period, datatype, PeriodDataType.Cumulative, early) + (BAC(period, datatype) - EV(period, datatype, PeriodDataType.Cumulative, early)) / r2
        End Get
    End Property
    ''' <summary>
    ''' Equivalent to the IEAC formula with an index of 1: the remaining BAC is added to AC without
    ''' scaling.
    ''' </summary>
    Protected ReadOnly Property MEAC(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return AC(period, datatype, PeriodDataType.Cumulative, early) + BAC(period, datatype) - EV(period, datatype, PeriodDataType.Cumulative, early)
        End Get
    End Property
    ''' <summary>
    ''' This object's BAC as a share of another PeriodDataBase's BAC, for example 250 / 1000 = 0.25.
    ''' A zero total gives 0.
    ''' </summary>
    Protected ReadOnly Property BACWeight(ByVal period As Integer, ByVal datatype As valueType, ByVal total As PeriodDataBase) As Double
        Get
            Dim val As Double
            val = total.BAC(period, datatype)
            If Misc.isZero(val) Then Return 0
            Return BAC(period, datatype) / val
        End Get
    End Property
    ''' <summary>
    ''' Share of the total's EAC; total.EAC is evaluated twice, once for the guard and once for the
    ''' division.
    ''' </summary>
    Protected ReadOnly Property EACWeight(ByVal period As Integer, ByVal datatype As valueType, ByVal total As PeriodDataBase) As Double
        Get
            If Misc.isZero(total.EAC(period, datatype)) Then Return 0
            Return EAC(period, datatype) / total.EAC(period, datatype)
        End Get
    End Property


    ''' <summary>
    ''' SP minus the cost BAC.
    ''' </summary>
    Protected ReadOnly Property PPAC(ByVal period As Integer) As Double
        Get

            Return SP(period) - BAC(period, valueType.typeCost)
        End Get
    End Property

    ''' <summary>
    ''' PPAC relative to the cost BAC.
    ''' </summary>
    Protected ReadOnly Property PPACpercent(ByVal period As Integer) As Double
        Get
            Dim val As Double
            val = BAC(period, valueType.typeCost)
            If Misc.isZero(val) Then Return 0
            Return PPAC(period) / val

        End Get
    End Property
    ''' <summary>
    ''' SP minus the cost EAC.
    ''' </summary>
    Protected ReadOnly Property PAC(ByVal period As Integer) As Double
        Get
            Return SP(period) - EAC(period, valueType.typeCost)
        End Get
    End Property
    ''' <summary>
    ''' PAC is divided by BAC, not by EAC, matching PPACpercent.
    ''' </summary>
    Protected ReadOnly Property PACpercent(ByVal period As Integer) As Double
        Get
            Dim val As Double
            val = BAC(period, valueType.typeCost)
            If Misc.isZero(val) Then Return 0
            Return PAC(period) / val

        End Get
    End Property
    ''' <summary>
    ''' SP cancels between the two terms, so this equals cost BAC minus cost EAC; for example, BAC
    ''' 1000 and EAC 1100 give -100.
    ''' </summary>
    Protected ReadOnly Property PVAC(ByVal period As Integer) As Double
        Get
            Return PAC(period) - PPAC(period)
        End Get
    End Property
    ''' <summary>
    ''' PVAC relative to PPAC, with 0 when PPAC is zero.
    ''' </summary>
    Protected ReadOnly Property PVACpercent(ByVal period As Integer) As Double
        Get
            Dim val As Double
            val = PPAC(period)
            If Misc.isZero(val) Then Return 0
            Return PVAC(period) / val

        End Get
    End Property


    ''' <summary>
    ''' ESP minus PSP in the same format and flag.
    ''' </summary>
    Protected ReadOnly Property SPSV(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return ESP(period, dataFormat, early) - PSP(period, dataFormat)
        End Get
    End Property


    ''' <summary>
    ''' SPSV relative to PSP in the same format.
    ''' </summary>
    Protected ReadOnly Property SPSVpercent(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = PSP(period, dataFormat)
            If Misc.isZero(val) Then Return 0
            Return SPSV(period, dataFormat, early) / val

        End Get
    End Property

    ''' <summary>
    ''' ESP over PSP; a zero on either side gives 1, like the other index properties.
    ''' </summary>
    Protected ReadOnly Property SPSPI(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim a, b As Double
            a = ESP(period, dataFormat, early)
            b = PSP(period, dataFormat)
            If Misc.isZero(b) Or Misc.isZero(a) Then Return 1
            Return a / b
        End Get
    End Property


    ''' <summary>
    ''' ESP minus the cost EV, both in the same format.
    ''' </summary>
    Protected ReadOnly Property PP(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return ESP(period, dataFormat, early) - EV(period, valueType.typeCost, dataFormat, early)
        End Get
    End Property


    ''' <summary>
    ''' PP relative to the cost EV.
    ''' </summary>
    Protected ReadOnly Property PPpercent(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = EV(period, valueType.typeCost, dataFormat, early)
            If Misc.isZero(val) Then Return 0
            Return PP(period, dataFormat, early) / val

        End Get
    End Property

    ''' <summary>
    ''' ESP minus the cost AC. PresentValue discounts the single-period form of this value.
    ''' </summary>
    Protected ReadOnly Property P(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Return ESP(period, dataFormat, early) - AC(period, valueType.typeCost, dataFormat, early)
        End Get
    End Property


    ''' <summary>
    ''' P relative to the cost AC, with 0 for a zero AC.
    ''' </summary>
    Protected ReadOnly Property Ppercent(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = AC(period, valueType.typeCost, dataFormat, early)
            If Misc.isZero(val) Then Return 0
            Return P(period, dataFormat, early) / val

        End Get
    End Property
    ''' <summary>
    ''' ESP over the cost AC; a zero on either side gives 1.
    ''' </summary>
    Protected ReadOnly Property PPI(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim r1, r2 As Double
            r1 = ESP(period, dataFormat, early)
            r2 = AC(period, valueType.typeCost, dataFormat, early)
            If Misc.isZero(r2) Or Misc.isZero(r1) Then Return 1
            Return r1 / r2
        End Get
    End Property
    ''' <summary>
    ''' ESP cancels between P and PP, so this equals the cost EV minus the cost AC in the same
    ''' format.
    ''' </summary>
    Protected ReadOnly Property PVAR(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal Early As Boolean) As Double
        Get
            Return P(period, dataFormat, Early) - PP(period, dataFormat, Early)
        End Get
    End Property
    ''' <summary>
    ''' PVAR relative to PP, with 0 when PP is zero.
    ''' </summary>
    Protected ReadOnly Property PVARpercent(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            val = PP(period, dataFormat, early)
            If Misc.isZero(val) Then Return 0
            Return PVAR(period, dataFormat, early) / val

        End Get
    End Property

    ''' <summary>
    ''' Finds the rate where NPV crosses zero. It first probes from rate 0 toward -1 when NPV at
    ''' rate 0 is negative, or toward +1 when it is positive, then doubles the probe until the sign
    ''' flips. It then bisects between 0 and the probe. An NPV of zero at rate 0 returns 0.
    ''' </summary>
    Public ReadOnly Property IRR(ByVal period As Integer, ByVal early As Boolean) As Double
        Get
            Dim iUp, rate, npv1, npv2, iDw, npvMid As Double
            Dim positive As Boolean = True
            npv1 = NPV(period, 0, early)
            If Misc.isZero(npv1) Then Return 0
            If npv1 < 0 Then
                iUp = 0
                rate = -1
            ElseIf npv1 > 0 Then
                iUp = 0
                rate = 1
            End If
            npv2 = NPV(period, rate, early)
            ' Keep doubling while the probe's NPV has the same sign as the NPV at rate 0; for
            ' example, the probe goes 1, 2, 4 and so on until the sign changes.
            While npv2 * npv1 > 0
                rate *= 2
                ' Repeated doubling eventually overflows a Double to infinity, which is returned
                ' with the probe's sign instead of looping without end.
                If Double.IsInfinity(rate) Then Return rate ' out of bounds
                npv2 = NPV(period, rate, early)
            End While
            ' Seeded so that, when the bracket is already narrow enough, the loop is skipped and
            ' the probe rate itself is returned.
            iDw = rate
            ' Stops once the bracket width times 100000 counts as zero by Misc.isZero, so the
            ' accepted precision is Misc.isZero's tolerance divided by 100000.
            While Not Misc.isZero((rate - iUp) * 100000)
                iDw = (rate + iUp) / 2
                npvMid = NPV(period, iDw, early)
                If Misc.isZero(npvMid) Then Return iDw
                ' Keeps the bracket valid: iUp always holds the sign of the original npv1, and
                ' rate holds the opposite sign.
                If npvMid * npv1 < 0 Then
                    rate = iDw
                    npv2 = npvMid
                Else
                    iUp = iDw
                    npv1 = npvMid
                End If
            End While
            Return iDw
        End Get
    End Property
    ''' <summary>
    ''' Discounts one period's P value. Periods up to the status period are not discounted. After
    ''' it, the exponent is period - statusPeriod - 1, so the first period after the status period
    ''' also has exponent 0; for example, status 3 and period 6 give exponent 2. The base is 1 +
    ''' yearFraction(last date of the period) × interest.
    ''' </summary>
    Protected ReadOnly Property PresentValue(ByVal period As Integer, ByVal interest As Double, ByVal early As Boolean) As Double
        Get
            Dim val As Double
            Dim statusPeriod = getCalc.statusPeriod()
            ' A status period below -1 is clamped to -1, so period 0 and every later period then
            ' fall into the discounted branch.
            If statusPeriod < -1 Then statusPeriod = -1
            Dim exp As Integer
            If period <= statusPeriod Then
                exp = 0
            Else
                exp = period - statusPeriod - 1
            End If
            Dim base As Double = 1
            val = (System.Math.Pow(base + getCalc.CalculationType.yearFraction(getCalc.CalculationType.getLastDateForPeriod(getCalc.firstdate, period)) * interest, exp))
            Return P(period, PeriodDataType.Period, early) / val

        End Get
    End Property
    ''' <summary>
    ''' Sums PresentValue for periods 0 through period inclusive, so a negative period runs no
    ''' iterations and returns 0. IRR calls this repeatedly with different rates.
    ''' </summary>
    Public ReadOnly Property NPV(ByVal period As Integer, ByVal interest As Double, ByVal early As Boolean) As Double
        Get
            Dim total As Double = 0
            Dim i As Integer
            Dim rp As Double = 0
            For i = 0 To period
                rp = PresentValue(i, interest, early)
                total += rp
            Next
            Return total
        End Get
    End Property


    ''' <summary>
    ''' Maps a value type to a slot in a date array: index 0 for cost, 1 for work and 2 for qty. Any
    ''' other type yields new Date(0), which is Date.MinValue. The arrays need at least three
    ''' entries for the qty case.
    ''' </summary>
    Private Function getRightDateValue(ByVal myDates() As Date, ByVal datatype As valueType) As Date
        Select Case datatype
            Case valueType.typeCost
                Return myDates(0)
            Case valueType.typeWork
                Return myDates(1)
            Case valueType.typeQty
                Return myDates(2)
            Case Else
                Dim d As New Date(0)
                Return d
        End Select
    End Function
    ''' <summary>
    ''' Start date for the value type, taken from startDates when Early is true and from
    ''' lateStartDates otherwise.
    ''' </summary>
    Private Function SS(ByVal Early As Boolean, ByVal datatype As valueType) As Date
        If Early Then
            Return getRightDateValue(startDates, datatype)
        Else
            Return getRightDateValue(lateStartDates, datatype)
        End If
    End Function
    ''' <summary>
    ''' Finish date for the value type, taken from endDates when Early is true and from lateEndDates
    ''' otherwise.
    ''' </summary>
    Private Function SF(ByVal Early As Boolean, ByVal datatype As valueType) As Date
        If Early Then
            Return getRightDateValue(endDates, datatype)
        Else
            Return getRightDateValue(lateEndDates, datatype)
        End If
    End Function
    ''' <summary>
    ''' Baseline start for the value type, read through the same slot mapping.
    ''' </summary>
    Private Function BS(ByVal datatype As valueType) As Date
        Return getRightDateValue(baselineStartDates, datatype)
    End Function
    ''' <summary>
    ''' Baseline finish for the value type, read through the same slot mapping.
    ''' </summary>
    Private Function BF(ByVal datatype As valueType) As Date
        Return getRightDateValue(baselineEndDates, datatype)
    End Function
    ''' <summary>
    ''' Inclusive day count between SS and SF: a start and finish on the same day give 1, and a
    ''' finish 9 days after the start gives 10.
    ''' </summary>
    Private Function ED(ByVal early As Boolean, ByVal datatype As valueType) As Long
        Return CLng(DateDiff(DateInterval.Day, SS(early, datatype), SF(early, datatype)) + 1)
    End Function

End Class
