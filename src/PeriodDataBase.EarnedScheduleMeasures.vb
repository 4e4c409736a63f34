' Computes schedule measures in days for one item across a series of periods, plus cost forecasts,
' guarded ratios, criticality flags and routines that write per-period values into an Excel
' worksheet row. ES is the core: it finds the last period whose cumulative PV has not passed the
' current cumulative EV and turns the remainder into a day count measured from BS(datatype).
' ESDate, SVt, SPIt, the TSPI pair, IEACt and VACt all build on ES, AT and PD, so a change to any
' of these three shifts every measure above it. Nothing is cached; every call recomputes its
' inputs through getCalc() and the PV, EV and AC accessors. The criticality functions return only
' 0 or 1 for this single item. The print routines share one layout, with StartPeriod in
' Startcell's column and later periods running rightward.
Imports Microsoft.Office.Interop
Partial Class PeriodDataBase

    '**********************************************************
    '*
    '* TITLE:    PERIOD DATA (NON PUBLIC SECTION)
    '*
    '* PURPOSE:  Provide Non Public Data Storage Services
    '*           related to Periods in MonteCarlo Scenarios
    '* UPDATED:  Jun 1, 2013
    '*
    '**********************************************************


    Private Function PD(ByVal datatype As valueType) As Long
        ' Inclusive day count from BS to BF, so a span that starts and ends on the same day gives
        ' 1. The week arguments to DateDiff have no effect when the interval is Day.
        Return DateDiff(DateInterval.Day, BS(datatype), BF(datatype), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
    End Function
    ''' <summary>
    ''' Works the whole-day count up to the end of period nextperiod and then adds a fraction of the
    ''' following period's days. The result is measured from BS(datatype), with BS itself counting
    ''' as day 1.
    ''' </summary>
    Private Function ES(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Long
        Dim thiscalc As Calculation = getCalc()
        ' A positive diff means cumulative PV is ahead of cumulative EV, so the matching point
        ' lies at or before this period. A negative diff means the matching point lies after it.
        Dim diff As Double = PV(period, datatype, PeriodDataType.Cumulative) - EV(period, datatype, PeriodDataType.Cumulative, early)

        ' When EV matches PV exactly, no interpolation is done. Both being zero means nothing has
        ' started, so the result is 0. Otherwise the result is AT capped at PD, so ES can never
        ' exceed the planned span.
        If isZero(diff) Then
            If isZero(PV(period, datatype, PeriodDataType.Cumulative)) And _
                isZero(EV(period, datatype, PeriodDataType.Cumulative, early)) Then Return 0
            If PD(datatype) < AT(period, datatype) Then Return PD(datatype)
            Return AT(period, datatype)
        End If
        Dim nextperiod, i As Integer
        Dim add As Double
        Dim nt As Integer
        nextperiod = period
        ' Steps back until cumulative PV at nextperiod is no longer above EV. This leaves
        ' nextperiod on the last period whose cumulative PV is at or below EV.
        If diff > 0 Then
            While PV(nextperiod, datatype, PeriodDataType.Cumulative) > EV(period, datatype, PeriodDataType.Cumulative, early) And _
                Not isZero(PV(nextperiod, datatype, PeriodDataType.Cumulative) - EV(period, datatype, PeriodDataType.Cumulative, early))
                nextperiod -= 1
            End While
        Else
            ' Steps forward past every period whose cumulative PV is still below EV, then backs up
            ' one. That also leaves nextperiod on the last period below EV, the same meaning as in
            ' the branch above.
            While PV(nextperiod, datatype, PeriodDataType.Cumulative) < EV(period, datatype, PeriodDataType.Cumulative, early) And _
                Not isZero(PV(nextperiod, datatype, PeriodDataType.Cumulative) - EV(period, datatype, PeriodDataType.Cumulative, early))
                nextperiod += 1
            End While
            nextperiod -= 1
        End If

        ' diff1 is the EV earned beyond the cumulative PV of nextperiod. diff2 is that amount as a
        ' fraction of the PV planned in period nextperiod + 1. A diff2 of 0.4 means EV reached 40%
        ' of the way into that period.
        Dim diff1 As Double = EV(period, datatype, PeriodDataType.Cumulative, early) - PV(nextperiod, datatype, PeriodDataType.Cumulative)
        Dim diff2 As Double = diff1 / PV(nextperiod + 1, datatype, PeriodDataType.Period)

        ' Chooses how many days period nextperiod + 1 contributes. If that period holds BS, only
        ' the days from BS onward count. If it holds BF, only the days up to BF count. Otherwise
        ' the whole period counts.
        If thiscalc.CalculationType.calculateGap(thiscalc.CalculationType.getLastDateForPeriod(thiscalc.firstdate, nextperiod + 1), BS(datatype)) = 0 Then
            nt = thiscalc.CalculationType.daysLeftInPeriod(BS(datatype))
        ElseIf thiscalc.CalculationType.calculateGap(thiscalc.CalculationType.getLastDateForPeriod(thiscalc.firstdate, nextperiod + 1), BF(datatype)) = 0 Then
            nt = thiscalc.CalculationType.daysPastInPeriod(BF(datatype))
        Else
            nt = thiscalc.CalculationType.DaysInPeriod(thiscalc.CalculationType.getLastDateForPeriod(thiscalc.firstdate, nextperiod + 1))
        End If
        ' Worked example with 7-day periods, BS on the first day of period 0,
        ' calculateGap(firstdate, BS) = 0 and nextperiod = 2. The first partial period gives 7
        ' days, and the loop adds 7 each for i = 1 and 2, giving 21. If diff1 = 40 against a
        ' period PV of 100, add = 0.4 × 7 = 2.8, floored to 2, so ES = 23.
        add = diff2 * nt
        ' The days left in BS's own period are counted only when nextperiod + 1 lies after that
        ' period. If the match falls inside BS's period, only the interpolated days count.
        If nextperiod + 1 > thiscalc.CalculationType.calculateGap(thiscalc.firstdate, BS(datatype)) Then ES = thiscalc.CalculationType.daysLeftInPeriod(BS(datatype))

        ' Adds whole periods strictly after BS's period, up to and including nextperiod. If
        ' nextperiod is at or before BS's period, the loop does not run.
        For i = thiscalc.CalculationType.calculateGap(thiscalc.firstdate, BS(datatype)) + 1 To nextperiod
            ES += thiscalc.CalculationType.DaysInPeriod(thiscalc.CalculationType.getLastDateForPeriod(thiscalc.firstdate, i))
        Next
        Return ES + CLng(Math.Floor(add))

    End Function
    ''' <summary>
    ''' Converts the ES day count back to a calendar date. The -1 undoes the inclusive counting, so
    ''' ES = 1 maps to BS itself.
    ''' </summary>
    Protected Function ESDate(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Date
        Return BS(datatype).AddDays(ES(period, datatype, early) - 1)
    End Function



    ''' <summary>
    ''' Earned Value to Plan Value Correality Factor
    ''' </summary>
    Public Overridable Function EVj(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean, ByVal esdate As Date) As Double
        'Here we are not using es as it will not meet the condition "For the period x, EVj is a collection sum of EV for given number of periods where each respective plan value PVt is greater than or equal to baseline start date (x.j-1)"
        If baselineStartDate() <= esdate Then
            ' As written here, the result is either the full cumulative EV or 0, depending only on
            ' whether baselineStartDate() is on or before the supplied date.
            Return EV(period, datatype, PeriodDataType.Cumulative, early)
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Gives the share of cumulative EV that EVj accepts. It returns 1 when EV is zero so callers
    ''' that multiply by it are unaffected. With the base EVj, the ratio can only be 1 or 0.
    ''' </summary>
    Protected Overridable Function pFactor(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        If isZero(EV(period, datatype, PeriodDataType.Cumulative, early)) Then Return 1
        Return EVj(period, datatype, early, ESDate(period, datatype, early)) / EV(period, datatype, PeriodDataType.Cumulative, early)
    End Function
    ''' <summary>
    ''' Inclusive days from BS to the end of the period, capped by Min at SF(True, datatype). The
    ''' True argument is passed regardless of any early flag. Periods that end before BS give 0.
    ''' </summary>
    Private Function AT(ByVal period As Integer, ByVal datatype As valueType) As Long
        Dim thiscalc As Calculation = getCalc()

        If thiscalc.CalculationType.getLastDateForPeriod(thiscalc.firstdate, period) < BS(datatype) Then
            AT = 0
        Else
            ' Example: BS on day 1 and a period ending on day 14, with SF later, gives 14. If SF
            ' fell on day 10, the result would be 10.
            AT = DateDiff(DateInterval.Day, BS(datatype), Min(thiscalc.CalculationType.getLastDateForPeriod(thiscalc.firstdate, period), SF(True, datatype))) + 1
        End If
    End Function
    ''' <summary>
    ''' A negative value means ES trails the actual elapsed days.
    ''' </summary>
    Private Function SVt(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        SVt = ES(period, datatype, early) - AT(period, datatype)
    End Function
    ''' <summary>
    ''' Schedule variance as a fraction of ES. It returns 0 when ES is zero, to avoid dividing by
    ''' zero before anything is earned.
    ''' </summary>
    Private Function SVtPercent(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        If isZero(ES(period, datatype, early)) Then
            SVtPercent = 0
        Else
            SVtPercent = SVt(period, datatype, early) / ES(period, datatype, early)
        End If
    End Function
    ''' <summary>
    ''' Ratio of ES to AT. It returns 1 when AT is zero, meaning the period ends before BS, so a
    ''' not-yet-started item reads as on schedule.
    ''' </summary>
    Private Function SPIt(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        If isZero(AT(period, datatype)) Then
            SPIt = 1
        Else
            SPIt = CDbl(ES(period, datatype, early)) / CDbl(AT(period, datatype))
        End If
    End Function
    ''' <summary>
    ''' Ratio of remaining planned days (PD - ES) to remaining days in the plan (PD - AT). It
    ''' returns 1 when no planned days remain, which avoids a zero divisor.
    ''' </summary>
    Private Function TSPIpd(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        If isZero(PD(datatype) - AT(period, datatype)) Then
            TSPIpd = 1
        Else
            TSPIpd = CDbl(PD(datatype) - ES(period, datatype, early)) / CDbl(PD(datatype) - AT(period, datatype))
        End If
    End Function
    ''' <summary>
    ''' Same numerator as TSPIpd, but the remaining days are measured against ED(early, datatype)
    ''' instead of PD.
    ''' </summary>
    Private Function TSPIed(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        If isZero(ED(early, datatype) - AT(period, datatype)) Then
            TSPIed = 1
        Else
            TSPIed = CDbl(PD(datatype) - ES(period, datatype, early)) / CDbl(ED(early, datatype) - AT(period, datatype))
        End If
    End Function
    ''' <summary>
    ''' Projects the total days as elapsed AT plus the remaining planned days scaled by SPIt.
    ''' Example: AT = 20, ES = 15, PD = 50 gives SPIt = 0.75 and 20 + 35 / 0.75 ≈ 66.7. It returns 1
    ''' when SPIt is zero.
    ''' </summary>
    Private Function IEACt(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        If isZero(SPIt(period, datatype, early)) Then
            IEACt = 1
        Else
            IEACt = AT(period, datatype) + CDbl(PD(datatype) - ES(period, datatype, early)) / CDbl(SPIt(period, datatype, early))
        End If
    End Function
    ''' <summary>
    ''' Places the IEACt day count on the calendar from BS, with the same inclusive -1 offset used
    ''' by ESDate.
    ''' </summary>
    Private Function IEACtDate(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Date
        IEACtDate = DateAdd(DateInterval.Day, IEACt(period, datatype, early) - 1, BS(datatype))
    End Function
    ''' <summary>
    ''' Forecasts the duration from SS to SF. Items that finish before the calculation start keep
    ''' their duration unchanged. Items that start after it are scaled entirely by the cumulative
    ''' SPI. Items that straddle it scale only the RD days between statusdate and SF.
    ''' </summary>
    Private Function IEACDays(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Dim DaysSTart As Double = DateDiff(DateInterval.Day, SS(early, datatype), SF(early, datatype))

        If SF(early, datatype) < getCalc.StartDate() Then
            Return DaysSTart
        ElseIf SS(early, datatype) > getCalc.StartDate() Then
            Return DaysSTart / SPI(period, datatype, PeriodDataType.Cumulative, early)
        Else
            Dim RD As Double = DateDiff(DateInterval.Day, getCalc.statusdate, SF(early, datatype))
            ' Example: a 30-day span with RD = 10 and SPI = 0.5 gives (30 - 10) + 10 / 0.5 = 40
            ' days.
            Return (DaysSTart - RD) + RD / SPI(period, datatype, PeriodDataType.Cumulative, early)
        End If

    End Function
    ''' <summary>
    ''' Adds the forecast duration to SS. Unlike ESDate, there is no -1 here, because IEACDays is a
    ''' plain difference rather than an inclusive count.
    ''' </summary>
    Public Function IEACdate(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As DateTime
        Return DateAdd(DateInterval.Day, IEACDays(period, datatype, early), SS(early, datatype))
    End Function
    ''' <summary>
    ''' Cost forecast: cumulative AC plus the unearned part of BAC divided by SPIt. When SPIt is
    ''' zero, only AC is returned.
    ''' </summary>
    Private Function IEAC1t(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Dim SPI1 As Double = SPIt(period, datatype, early)
        If isZero(SPI1) Then
            IEAC1t = AC(period, datatype, PeriodDataType.Cumulative, early)
        Else
            IEAC1t = AC(period, datatype, PeriodDataType.Cumulative, early) + CDbl(BAC(period, datatype) - EV(period, datatype, PeriodDataType.Cumulative, early)) / CDbl(SPI1)
        End If
    End Function
    ''' <summary>
    ''' Same forecast shape as IEAC1t, but divides by a blend of 80% cumulative CPI and 20% SPIt.
    ''' Example: CPI 1.0 and SPIt 0.5 give an index of 0.9.
    ''' </summary>
    Private Function IEAC2t(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Dim weightedIndex As Double = CPI(period, datatype, PeriodDataType.Cumulative, early) * 0.8 + SPIt(period, datatype, early) * 0.2
        If isZero(weightedIndex) Then
            IEAC2t = AC(period, datatype, PeriodDataType.Cumulative, early)
        Else
            IEAC2t = AC(period, datatype, PeriodDataType.Cumulative, early) + CDbl(BAC(period, datatype) - EV(period, datatype, PeriodDataType.Cumulative, early)) / CDbl(weightedIndex)
        End If
    End Function
    ''' <summary>
    ''' Divides by the mean SPIt of the current period and up to two periods before it. Periods 0
    ''' and 1 average only what exists, so the index never reads a negative period.
    ''' </summary>
    Private Function IEAC3t(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Dim weightedIndex As Double
        If period = 0 Then
            weightedIndex = SPIt(0, datatype, early)
        ElseIf period = 1 Then
            weightedIndex = (SPIt(0, datatype, early) + SPIt(1, datatype, early)) / 2
        Else
            weightedIndex = (SPIt(period - 2, datatype, early) + SPIt(period - 1, datatype, early) + SPIt(period, datatype, early)) / 3
        End If
        If isZero(weightedIndex) Then
            IEAC3t = AC(period, datatype, PeriodDataType.Cumulative, early)
        Else
            IEAC3t = AC(period, datatype, PeriodDataType.Cumulative, early) + CDbl(BAC(period, datatype) - EV(period, datatype, PeriodDataType.Cumulative, early)) / CDbl(weightedIndex)
        End If
    End Function
    ''' <summary>
    ''' Divides by the product of CPI and SPIt, so lagging on both cost and schedule compounds.
    ''' Example: 0.8 × 0.9 = 0.72.
    ''' </summary>
    Private Function IEAC4t(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Dim weightedIndex As Double = CPI(period, datatype, PeriodDataType.Cumulative, early) * SPIt(period, datatype, early)
        If isZero(weightedIndex) Then
            IEAC4t = AC(period, datatype, PeriodDataType.Cumulative, early)
        Else
            IEAC4t = AC(period, datatype, PeriodDataType.Cumulative, early) + CDbl(BAC(period, datatype) - EV(period, datatype, PeriodDataType.Cumulative, early)) / CDbl(weightedIndex)
        End If
    End Function
    ''' <summary>
    ''' Planned days minus forecast days. A negative result means the forecast runs past PD.
    ''' </summary>
    Private Function VACt(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        VACt = PD(datatype) - IEACt(period, datatype, early)
    End Function


    ''' <summary>
    ''' Signed day gap from the early or late start to the baseline start. A positive value means
    ''' the baseline starts later.
    ''' </summary>
    Public Function BLSV(ByVal early As Boolean) As Long
        If early Then
            Return DateDiff(DateInterval.Day, StartDate(), baselineStartDate(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        Else
            Return DateDiff(DateInterval.Day, lateStartDate(), baselineStartDate(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        End If

    End Function
    ''' <summary>
    ''' Signed day gap from the early or late end to the baseline end, matching the sign convention
    ''' of BLSV.
    ''' </summary>
    Public Function BLFV(ByVal early As Boolean) As Long
        If early Then
            Return DateDiff(DateInterval.Day, EndDate(), baselineEndDate(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        Else
            Return DateDiff(DateInterval.Day, lateEndDate(), baselineEndDate(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        End If

    End Function
    ''' <summary>
    ''' Days from EndDate() to lateEndDate(). The same difference drives NearCriticalTasks below.
    ''' </summary>
    Public Function Float() As Long
        Return DateDiff(DateInterval.Day, EndDate(), lateEndDate(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
    End Function

    ''' <summary>
    ''' Ratio of EV between two datatypes for the same period and format. Returns 0 when the
    ''' denominator EV is zero. The ACbyAC, ACbyEV, ESPbyEV and ESPbyAC properties below follow the
    ''' same guard.
    ''' </summary>
    Protected ReadOnly Property EVbyEV(ByVal period As Integer, ByVal NumeratorDatatype As valueType, ByVal denominatordatatype As valueType, ByVal dataformat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim divisor As Double = EV(period, denominatordatatype, dataformat, early)
            If isZero(divisor) Then Return 0
            Return EV(period, NumeratorDatatype, dataformat, early) / divisor
        End Get
    End Property
    Protected ReadOnly Property ACbyAC(ByVal period As Integer, ByVal NumeratorDatatype As valueType, ByVal denominatordatatype As valueType, ByVal dataformat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim divisor As Double = AC(period, denominatordatatype, dataformat, early)
            If isZero(divisor) Then Return 0
            Return AC(period, NumeratorDatatype, dataformat, early) / divisor
        End Get
    End Property
    Protected ReadOnly Property ACbyEV(ByVal period As Integer, ByVal NumeratorDatatype As valueType, ByVal denominatordatatype As valueType, ByVal dataformat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim divisor As Double = EV(period, denominatordatatype, dataformat, early)
            If isZero(divisor) Then Return 0
            Return AC(period, NumeratorDatatype, dataformat, early) / divisor
        End Get
    End Property
    Protected ReadOnly Property ESPbyEV(ByVal period As Integer, ByVal denominatordatatype As valueType, ByVal dataformat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim divisor As Double = EV(period, denominatordatatype, dataformat, early)
            If isZero(divisor) Then Return 0
            Return ESP(period, dataformat, early) / divisor
        End Get
    End Property
    Protected ReadOnly Property ESPbyAC(ByVal period As Integer, ByVal denominatordatatype As valueType, ByVal dataformat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim divisor As Double = AC(period, denominatordatatype, dataformat, early)
            If isZero(divisor) Then Return 0
            Return ESP(period, dataformat, early) / divisor
        End Get
    End Property
    ''' <summary>
    ''' Divides the EV ratio by the AC ratio for the same datatype pair. Returns 1, rather than 0,
    ''' when the AC ratio is zero.
    ''' </summary>
    Protected ReadOnly Property PI(ByVal period As Integer, ByVal NumeratorDatatype As valueType, ByVal denominatordatatype As valueType, ByVal dataformat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            Dim divisor As Double = ACbyAC(period, NumeratorDatatype, denominatordatatype, dataformat, early)
            If isZero(divisor) Then Return 1
            Return EVbyEV(period, NumeratorDatatype, denominatordatatype, dataformat, early) / divisor
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 once the item has ended on or before the period's last date. Otherwise it returns
    ''' 1 only when the end dates match on calendar day, ignoring time of day.
    ''' </summary>
    Public Overridable Function CriticalTasks(ByVal period As Integer) As Integer
        If EndDate() <= getCalc.CalculationType.getLastDateForPeriod(getCalc.StartDate, period) Then Return 0

        If EndDate.Date = lateEndDate.Date Then Return 1
        Return 0
    End Function
    ''' <summary>
    ''' Like CriticalTasks, but counts the item when the absolute day gap between EndDate and
    ''' lateEndDate is within GetCustomFloat. A gap of 3 days with a custom float of 5 gives 1.
    ''' </summary>
    Public Overridable Function NearCriticalTasks(ByVal period As Integer) As Integer
        If EndDate() <= getCalc.CalculationType.getLastDateForPeriod(getCalc.StartDate, period) Then Return 0

        If Math.Abs(DateDiff(DateInterval.Day, EndDate(), lateEndDate(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) <= _
            getCalc.GetCustomFloat Then Return 1
        Return 0
    End Function
    ''' <summary>
    ''' Returns 1 for an unfinished item that CriticalTasks does not count. Together with
    ''' CriticalTasks, exactly one of the two is 1 while the item is unfinished.
    ''' </summary>
    Public Overridable Function nonCriticalTasks(ByVal period As Integer) As Integer
        If EndDate() <= getCalc.CalculationType.getLastDateForPeriod(getCalc.StartDate, period) Then Return 0
        If CriticalTasks(period) = 0 Then Return 1
        Return 0
    End Function
    ''' <summary>
    ''' This gives 1 for any item still unfinished at the period's last date and 0 otherwise.
    ''' Because both terms share the same finished guard, the sum cannot exceed 1.
    ''' </summary>
    Public Overridable Function TotalTasks(ByVal period As Integer) As Integer
        Return CriticalTasks(period) + nonCriticalTasks(period)
    End Function
    ''' <summary>
    ''' NearCriticalTasks uses the same finished guard as TotalTasks, so it is 0 whenever TotalTasks
    ''' is 0. The result therefore stays within 0 to 1.
    ''' </summary>
    Public Overridable Function NonNearCriticalTasks(ByVal Period As Integer) As Integer
        Return TotalTasks(Period) - NearCriticalTasks(Period)
    End Function
    ''' <summary>
    ''' Counts the item only when the period's last date falls within StartDate to EndDate
    ''' inclusive. Unlike CriticalTasks, this uses a strict &lt; so an item ending exactly on that
    ''' date still counts.
    ''' </summary>
    Public Overridable Function CriticalTaskDesnity(ByVal period As Integer) As Integer
        If EndDate() < getCalc.CalculationType.getLastDateForPeriod(getCalc.StartDate, period) Or _
            StartDate() > getCalc.CalculationType.getLastDateForPeriod(getCalc.StartDate, period) Then Return 0

        If EndDate.Date = lateEndDate.Date Then Return 1
        Return 0
    End Function
    ''' <summary>
    ''' Same active-window test as CriticalTaskDesnity, combined with the custom-float test from
    ''' NearCriticalTasks.
    ''' </summary>
    Public Overridable Function NearCriticalTaskDesnity(ByVal period As Integer) As Integer
        If EndDate() < getCalc.CalculationType.getLastDateForPeriod(getCalc.StartDate, period) Or _
            StartDate() > getCalc.CalculationType.getLastDateForPeriod(getCalc.StartDate, period) Then Return 0

        If Math.Abs(DateDiff(DateInterval.Day, EndDate(), lateEndDate(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) <= _
            getCalc.GetCustomFloat Then Return 1
        Return 0
    End Function
    ''' <summary>
    ''' Returns 1 for an item active at the period's last date that is not critical.
    ''' </summary>
    Public Overridable Function nonCriticalTaskDesnity(ByVal period As Integer) As Integer
        If EndDate() < getCalc.CalculationType.getLastDateForPeriod(getCalc.StartDate, period) Or _
            StartDate() > getCalc.CalculationType.getLastDateForPeriod(getCalc.StartDate, period) Then Return 0

        If CriticalTaskDesnity(period) = 0 Then Return 1
        Return 0
    End Function
    ''' <summary>
    ''' Returns 1 for any item active on the period's last date, since the two terms share the
    ''' window test and are mutually exclusive inside it.
    ''' </summary>
    Public Overridable Function TotalTaskDesnity(ByVal period As Integer) As Integer
        Return CriticalTaskDesnity(period) + nonCriticalTaskDesnity(period)
    End Function
    ''' <summary>
    ''' Both terms share the active-window test, so the result stays within 0 to 1.
    ''' </summary>
    Public Overridable Function NonNearCriticalTaskDesnity(ByVal Period As Integer) As Integer
        Return TotalTaskDesnity(Period) - NearCriticalTaskDesnity(Period)
    End Function
    Public ReadOnly Property PercentACval(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            Return ACpercent(period, datatype, PeriodDataType.Cumulative, early)
        End Get
    End Property

    ''' <summary>
    ''' Tracks the largest per-period value from startPeriod through endPeriod. Because maxspent
    ''' starts at 0, an empty range or all-negative values return 0.
    ''' </summary>
    Public ReadOnly Property percentSpentBACrpMax(ByVal datatype As valueType, ByVal early As Boolean, ByVal startPeriod As Integer, ByVal endPeriod As Integer) As Double
        Get
            Dim maxspent As Double = 0, spent As Double
            For i As Integer = startPeriod To endPeriod
                spent = PercentSpentBAC(i, datatype, PeriodDataType.Period, early)
                If spent > maxspent Then maxspent = spent
            Next
            Return maxspent
        End Get
    End Property
    Public ReadOnly Property percentSpentBACValue(ByVal datatype As valueType, ByVal early As Boolean, ByVal Period As Integer) As Double
        Get
            Return PercentSpentBAC(Period, datatype, PeriodDataType.Cumulative, early)
        End Get
    End Property
    Public ReadOnly Property percentSpentEACValue(ByVal datatype As valueType, ByVal early As Boolean, ByVal Period As Integer) As Double
        Get
            Return PercentSpentEAC(Period, datatype, PeriodDataType.Cumulative, early)
        End Get
    End Property

    ''' <summary>
    ''' Writes one value per period into a single row, with period StartPeriod in Startcell's column
    ''' and each later period one column to the right.
    ''' </summary>
    Protected Sub PrintPercentCompleteBAC(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col As Integer = Startcell.Column, offset As Integer
        Dim row As Integer = Startcell.Row
        Dim ws As Excel.Worksheet = Startcell.Parent
        Dim cell As Excel.Range
        For offset = StartPeriod To endPeriod
            cell = ws.Cells(row, col + offset - StartPeriod)
            cell.Value = PercentCompleteBAC(offset, datatype, dataFormat, early)
        Next
        ' After the loop, offset equals endPeriod + 1, so col + offset - 1 - StartPeriod is the
        ' last column written. Example: StartPeriod 3, endPeriod 5 and column 2 fill columns 2 to
        ' 4, and 2 + 6 - 1 - 3 = 4. The guard skips formatting when nothing was written.
        If StartPeriod <= endPeriod Then FormatRange(ws(Startcell, ws.Cells(row, col + offset - 1 - StartPeriod)), valueType.typePercent)
    End Sub
    ''' <summary>
    ''' Same layout as PrintPercentCompleteBAC, filled from PercentCompleteBAC2 and formatted as a
    ''' percent.
    ''' </summary>
    Protected Sub PrintPercentCompleteBAC2(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col As Integer = Startcell.Column, offset As Integer
        Dim row As Integer = Startcell.Row
        Dim ws As Excel.Worksheet = Startcell.Parent
        Dim cell As Excel.Range
        For offset = StartPeriod To endPeriod
            cell = ws.Cells(row, col + offset - StartPeriod)
            cell.Value = PercentCompleteBAC2(offset, datatype, dataFormat, early)
        Next
        If StartPeriod <= endPeriod Then FormatRange(ws(Startcell, ws.Cells(row, col + offset - 1 - StartPeriod)), valueType.typePercent)
    End Sub
    ''' <summary>
    ''' Same layout, filled from PercentCompleteEAC and formatted as a percent.
    ''' </summary>
    Protected Sub PrintPercentCompleteEAC(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col As Integer = Startcell.Column, offset As Integer
        Dim row As Integer = Startcell.Row
        Dim ws As Excel.Worksheet = Startcell.Parent
        Dim cell As Excel.Range
        For offset = StartPeriod To endPeriod
            cell = ws.Cells(row, col + offset - StartPeriod)
            cell.Value = PercentCompleteEAC(offset, datatype, dataFormat, early)
        Next
        If StartPeriod <= endPeriod Then FormatRange(ws(Startcell, ws.Cells(row, col + offset - 1 - StartPeriod)), valueType.typePercent)
    End Sub
    ''' <summary>
    ''' Same layout, taking no datatype because PercentCompleteSP is called without one. Formatted
    ''' as a percent.
    ''' </summary>
    Protected Sub PrintPercentCompleteSP(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col As Integer = Startcell.Column, offset As Integer
        Dim row As Integer = Startcell.Row
        Dim ws As Excel.Worksheet = Startcell.Parent
        Dim cell As Excel.Range
        For offset = StartPeriod To endPeriod
            cell = ws.Cells(row, col + offset - StartPeriod)
            cell.Value = PercentCompleteSP(offset, dataFormat, early)
        Next
        If StartPeriod <= endPeriod Then FormatRange(ws(Startcell, ws.Cells(row, col + offset - 1 - StartPeriod)), valueType.typePercent)
    End Sub
    ''' <summary>
    ''' Same layout, but the range is formatted with the supplied datatype rather than typePercent,
    ''' since EV is a value rather than a percent.
    ''' </summary>
    Protected Sub PrintEV(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col As Integer = Startcell.Column, offset As Integer
        Dim row As Integer = Startcell.Row
        Dim ws As Excel.Worksheet = Startcell.Parent
        Dim cell As Excel.Range
        For offset = StartPeriod To endPeriod
            cell = ws.Cells(row, col + offset - StartPeriod)
            cell.Value = EV(offset, datatype, dataFormat, early)
        Next
        If StartPeriod <= endPeriod Then FormatRange(ws(Startcell, ws.Cells(row, col + offset - 1 - StartPeriod)), datatype)
    End Sub
    ''' <summary>
    ''' Same as PrintEV, filled from EV2.
    ''' </summary>
    Protected Sub PrintEV2(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col As Integer = Startcell.Column, offset As Integer
        Dim row As Integer = Startcell.Row
        Dim ws As Excel.Worksheet = Startcell.Parent
        Dim cell As Excel.Range
        For offset = StartPeriod To endPeriod
            cell = ws.Cells(row, col + offset - StartPeriod)
            cell.Value = EV2(offset, datatype, dataFormat, early)
        Next
        If StartPeriod <= endPeriod Then FormatRange(ws(Startcell, ws.Cells(row, col + offset - 1 - StartPeriod)), datatype)
    End Sub
    ''' <summary>
    ''' Takes no early flag because PV is called without one. Otherwise the layout and formatting
    ''' match PrintEV.
    ''' </summary>
    Protected Sub PrintPV(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col As Integer = Startcell.Column, offset As Integer
        Dim row As Integer = Startcell.Row
        Dim ws As Excel.Worksheet = Startcell.Parent
        Dim cell As Excel.Range
        For offset = StartPeriod To endPeriod
            cell = ws.Cells(row, col + offset - StartPeriod)
            cell.Value = PV(offset, datatype, dataFormat)
        Next
        If StartPeriod <= endPeriod Then FormatRange(ws(Startcell, ws.Cells(row, col + offset - 1 - StartPeriod)), datatype)
    End Sub
    ''' <summary>
    ''' Same as PrintPV, filled from PV2.
    ''' </summary>
    Protected Sub PrintPV2(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col As Integer = Startcell.Column, offset As Integer
        Dim row As Integer = Startcell.Row
        Dim ws As Excel.Worksheet = Startcell.Parent
        Dim cell As Excel.Range
        For offset = StartPeriod To endPeriod
            cell = ws.Cells(row, col + offset - StartPeriod)
            cell.Value = PV2(offset, datatype, dataFormat)
        Next
        If StartPeriod <= endPeriod Then FormatRange(ws(Startcell, ws.Cells(row, col + offset - 1 - StartPeriod)), datatype)
    End Sub
    ''' <summary>
    ''' Same layout as PrintEV, filled from AC and formatted with the supplied datatype.
    ''' </summary>
    Protected Sub PrintAC(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col As Integer = Startcell.Column, offset As Integer
        Dim row As Integer = Startcell.Row
        Dim ws As Excel.Worksheet = Startcell.Parent
        Dim cell As Excel.Range
        For offset = StartPeriod To endPeriod
            cell = ws.Cells(row, col + offset - StartPeriod)
            cell.Value = AC(offset, datatype, dataFormat, early)
        Next
        If StartPeriod <= endPeriod Then FormatRange(ws(Startcell, ws.Cells(row, col + offset - 1 - StartPeriod)), datatype)
    End Sub

End Class
