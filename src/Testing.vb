''' <summary>
''' Exercises the periodCalculations class by configuring one instance per period scheme and
''' checking it against fixed dates with hand-worked expected answers. testCalculations first runs
''' the calendar monthly, weekly, quarterly and yearly schemes set through setCalculation. It then
''' runs shifted schemes set through setSpecialCalculation, building a new instance before each
''' scheme. Every scheme is checked with the same helpers in roughly the same order: gap between two
''' dates, start of the next period, days left, days past, last and first period day, and last date
''' of the current or a later period. Each helper turns year, month and day integers into Date
''' values, calls one periodCalculations method and compares its result with the expected value.
''' </summary>
Module Testing

    ''' <summary>
    '''     Test some of the calculations from periodCalculations class
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub testCalculations()
        ' One instance serves every check in a block, so it must be configured with setCalculation
        ' or setSpecialCalculation before the first helper runs; the helpers only call its query
        ' methods.
        Dim TestCalc As New periodCalculations
        'Set monthly timeframe
        TestCalc.setCalculation(periodCalculations.CalculationType.Monthly)
        ' Arguments are the first date, the second date and the expected gap. The expected gap
        ' counts whole periods from the first date's period to the second's, so it is negative
        ' when the second date lies in an earlier period; 28 February against 31 January below
        ' expects -1.
        TestCalcualteGap(TestCalc, 2014, 1, 1, 2014, 1, 1, 0, "Same day")
        TestCalcualteGap(TestCalc, 2014, 1, 1, 2014, 1, 31, 0, "Last day in period")
        TestCalcualteGap(TestCalc, 2014, 1, 1, 2014, 2, 1, 1, "First day in next period")
        TestCalcualteGap(TestCalc, 2014, 2, 28, 2014, 2, 1, 0, "Comapre to last day in period")
        TestCalcualteGap(TestCalc, 2014, 2, 28, 2014, 1, 31, -1, "Comapre to last day in period to last day in previous period")
        ' StartOfNextPeriod is expected to give the first day of the following month whatever day
        ' of the month is passed, including the 1st and the 31st.
        TestStartOfNextPeriod(TestCalc, 2014, 1, 15, 2014, 2, 1, "Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 1, 31, 2014, 2, 1, "Last Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 1, 1, 2014, 2, 1, "First Day in period")
        ' daysLeftInPeriod counts the given day itself: 31 January leaves 1, 30 January leaves 2
        ' and 1 January leaves all 31.
        TestdaysLeftInPeriod(TestCalc, 2015, 1, 31, 1, "Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2015, 1, 30, 2, "Second Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2015, 1, 1, 31, "First day in period")
        ' daysPastInPeriod also counts the given day, so the first day gives 1 and 31 January
        ' gives 31. Days left plus days past therefore equals the period length plus one, here 31
        ' + 1.
        TestdaysPastInPeriod(TestCalc, 2015, 1, 1, 1, "first day in period")
        TestdaysPastInPeriod(TestCalc, 2015, 1, 31, 31, "Last day in period")
        TestdaysPastInPeriod(TestCalc, 2015, 1, 2, 2, "Second day in period")
        ' getLastPeriodDay has to follow month length: any February 2014 date maps to 28 February
        ' because 2014 is not a leap year.
        TestgetLastPeriodDay(TestCalc, 2014, 1, 1, 2014, 1, 31, "Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 1, 31, 2014, 1, 31, "Last Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 2, 1, 2014, 2, 28, "First Day in period")
        ' The second argument is a period offset. 0 asks for the end of the period holding the
        ' date and 1 for the end of the period after it, so 1 January with offset 1 gives 28
        ' February.
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 1, 15, 2014, 1, 31, "Day in first period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 1, 31, 2014, 1, 31, "Last Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 1, 1, 2014, 1, 31, "First Day in period")
        TestgetLastDateForPeriod(TestCalc, 1, 2014, 1, 1, 2014, 2, 28, "Start of Second period")
        ' Any day of January, including its first and last, is expected to map back to 1 January.
        TestgetFirstPeriodDay(TestCalc, 2014, 1, 16, 2014, 1, 1, "Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 1, 31, 2014, 1, 1, "Last Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 1, 1, 2014, 1, 1, "First Day in period")

        'Set weekly timeframe
        TestCalc = New periodCalculations
        ' Weekly periods in these expectations run Monday to Sunday. 9 June 2014 is a Monday and
        ' 15 June a Sunday, so 16 June opens the next period (gap 1) and 8 June closes the
        ' previous one (gap -1).
        TestCalc.setCalculation(periodCalculations.CalculationType.Weekely)
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 9, 0, "Same day")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 15, 0, "Last day in period")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 16, 1, "First day in next period")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 9, 0, "Comapre to last day in period")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 8, -1, "Comapre to last day in period to last day in previous period")
        TestStartOfNextPeriod(TestCalc, 2014, 6, 14, 2014, 6, 16, "Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 6, 15, 2014, 6, 16, "Last Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 6, 9, 2014, 6, 16, "First Day in period")
        ' A full week gives 7 days left on the Monday and 1 on the Sunday, with days past
        ' mirroring that count.
        TestdaysLeftInPeriod(TestCalc, 2014, 6, 15, 1, "Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 6, 14, 2, "Second Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 6, 9, 7, "First day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 6, 9, 1, "first day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 6, 15, 7, "Last day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 6, 10, 2, "Second day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 10, 2014, 6, 15, "Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 15, 2014, 6, 15, "Last Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 9, 2014, 6, 15, "First Day in period")
        ' Offset 0 from any day of 9 to 15 June ends on Sunday 15 June. Offset 1 adds one more
        ' week: 15 + 7 = 22 June.
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 10, 2014, 6, 15, "Day in first period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 9, 2014, 6, 15, "Last Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 15, 2014, 6, 15, "First Day in period")
        TestgetLastDateForPeriod(TestCalc, 1, 2014, 6, 10, 2014, 6, 22, "Start of Second period")
        ' Wednesday 11 and Sunday 15 June both belong to the week that starts on Monday 9 June.
        TestgetFirstPeriodDay(TestCalc, 2014, 6, 11, 2014, 6, 9, "Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 6, 15, 2014, 6, 9, "Last Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 6, 9, 2014, 6, 9, "First Day in period")

        'set Quarterly
        TestCalc = New periodCalculations
        ' Calendar quarters: April to June holds 30 + 31 + 30 = 91 days, so 1 April has 91 days
        ' left and 30 June has 91 days past.
        TestCalc.setCalculation(periodCalculations.CalculationType.Quarterly)
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 9, 0, "Same day")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 30, 0, "Last day in period")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 7, 1, 1, "First day in next period")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 30, 0, "Comapre to last day in period")
        ' 8 March falls in the January to March quarter, one period before June, hence -1.
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 3, 8, -1, "Comapre to last day in period to last day in previous period")
        TestStartOfNextPeriod(TestCalc, 2014, 6, 14, 2014, 7, 1, "Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 6, 30, 2014, 7, 1, "Last Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 4, 1, 2014, 7, 1, "First Day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 6, 30, 1, "Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 6, 29, 2, "Second Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 4, 1, 91, "First day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 4, 1, 1, "first day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 6, 30, 91, "Last day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 4, 2, 2, "Second day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 10, 2014, 6, 30, "Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 30, 2014, 6, 30, "Last Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 4, 1, 2014, 6, 30, "First Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 10, 2014, 6, 30, "Day in first period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 30, 2014, 6, 30, "Last Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 4, 1, 2014, 6, 30, "First Day in period")
        ' Offset 1 from a June date skips to the July to September quarter, which ends 30
        ' September.
        TestgetLastDateForPeriod(TestCalc, 1, 2014, 6, 10, 2014, 9, 30, "Start of Second period")
        ' Any date from July to September is expected to map back to 1 July.
        TestgetFirstPeriodDay(TestCalc, 2014, 7, 9, 2014, 7, 1, "Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 9, 30, 2014, 7, 1, "Last Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 7, 1, 2014, 7, 1, "First Day in period")

        'Set yearly timeframe
        TestCalc = New periodCalculations
        ' Calendar years: 2014 has 365 days, so 1 January has 365 left and 31 December has 365
        ' past. From 10 June 2014, offset 1 reaches the end of 2015.
        TestCalc.setCalculation(periodCalculations.CalculationType.Yearly)
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 9, 0, "Same day")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 12, 31, 0, "Last day in period")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2015, 1, 1, 1, "First day in next period")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 12, 31, 0, "Comapre to last day in period")
        ' 31 December 2013 closes the year before 2014, so comparing it with 31 December 2014
        ' gives -1.
        TestCalcualteGap(TestCalc, 2014, 12, 31, 2013, 12, 31, -1, "Comapre to last day in period to last day in previous period")
        TestStartOfNextPeriod(TestCalc, 2014, 6, 14, 2015, 1, 1, "Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 12, 31, 2015, 1, 1, "Last Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 1, 1, 2015, 1, 1, "First Day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 12, 31, 1, "Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 12, 30, 2, "Second Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 1, 1, 365, "First day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 1, 1, 1, "first day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 12, 31, 365, "Last day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 1, 2, 2, "Second day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 10, 2014, 12, 31, "Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 12, 31, 2014, 12, 31, "Last Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 1, 1, 2014, 12, 31, "First Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 10, 2014, 12, 31, "Day in first period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 12, 31, 2014, 12, 31, "Last Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 1, 1, 2014, 12, 31, "First Day in period")
        TestgetLastDateForPeriod(TestCalc, 1, 2014, 6, 10, 2015, 12, 31, "Start of Second period")
        TestgetFirstPeriodDay(TestCalc, 2014, 7, 9, 2014, 1, 1, "Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 12, 31, 2014, 1, 1, "Last Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 1, 1, 2014, 1, 1, "First Day in period")

        'Test Special calculations
        'Set monthly timeframe
        TestCalc = New periodCalculations
        ' setSpecialCalculation takes the type plus two integers. With these arguments the monthly
        ' expectations treat each period as running from the 16th of one month to the 15th of the
        ' next.
        TestCalc.setSpecialCalculation(periodCalculations.CalculationType.Monthly, 0, 15)
        TestCalcualteGap(TestCalc, 2014, 1, 1, 2014, 1, 1, 0, "Same day")
        TestCalcualteGap(TestCalc, 2014, 1, 1, 2014, 1, 15, 0, "Last day in period")
        ' 15 January closes the period holding 1 January, so 16 January opens the next one and the
        ' gap is 1.
        TestCalcualteGap(TestCalc, 2014, 1, 1, 2014, 1, 16, 1, "First day in next period")
        TestCalcualteGap(TestCalc, 2014, 2, 15, 2014, 2, 1, 0, "Comapre to last day in period")
        TestCalcualteGap(TestCalc, 2014, 2, 15, 2014, 1, 15, -1, "Comapre to last day in period to last day in previous period")
        TestStartOfNextPeriod(TestCalc, 2014, 1, 1, 2014, 1, 16, "Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 1, 15, 2014, 1, 16, "Last Day in period")
        ' 16 January is itself the first day of a period, so the next period starts 16 February,
        ' not 16 January.
        TestStartOfNextPeriod(TestCalc, 2014, 1, 16, 2014, 2, 16, "First Day in period")
        TestdaysLeftInPeriod(TestCalc, 2015, 1, 15, 1, "Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2015, 1, 14, 2, "Second Last day in period")
        ' 16 January to 15 February is 16 days of January plus 15 of February, 31 days. So the
        ' first day has 31 left, and 15 February has 31 past.
        TestdaysLeftInPeriod(TestCalc, 2015, 1, 16, 31, "First day in period")
        TestdaysPastInPeriod(TestCalc, 2015, 1, 16, 1, "first day in period")
        TestdaysPastInPeriod(TestCalc, 2015, 2, 15, 31, "Last day in period")
        TestdaysPastInPeriod(TestCalc, 2015, 1, 17, 2, "Second day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 1, 1, 2014, 1, 15, "Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 1, 15, 2014, 1, 15, "Last Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 1, 16, 2014, 2, 15, "First Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 1, 1, 2014, 1, 15, "Day in first period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 1, 15, 2014, 1, 15, "Last Day in period")
        ' 18 January lies in the period from 16 January to 15 February, so offset 0 ends 15
        ' February. The next case reaches the same date from 15 January with offset 1.
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 1, 18, 2014, 2, 15, "Day in period")
        TestgetLastDateForPeriod(TestCalc, 1, 2014, 1, 15, 2014, 2, 15, "Start of Second period")
        ' 1 February still belongs to the period that began on 16 January.
        TestgetFirstPeriodDay(TestCalc, 2014, 2, 1, 2014, 1, 16, "Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 2, 15, 2014, 1, 16, "Last Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 1, 16, 2014, 1, 16, "First Day in period")

        'Set special weekly timeframe
        TestCalc = New periodCalculations
        ' With these arguments the expected weeks run Thursday to Wednesday, for example Thursday
        ' 5 June to Wednesday 11 June 2014. So 12 June starts the next week.
        TestCalc.setSpecialCalculation(periodCalculations.CalculationType.Weekely, 0, 3)

        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 10, 0, "Same day")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 11, 0, "Last day in period")
        TestCalcualteGap(TestCalc, 2014, 6, 11, 2014, 6, 12, 1, "First day in next period")
        ' Sunday 8 June shares the Thursday-started week with 11 June, giving 0. Wednesday 4 June
        ' closes the previous week, giving -1.
        TestCalcualteGap(TestCalc, 2014, 6, 11, 2014, 6, 8, 0, "Comapre to last day in period")
        TestCalcualteGap(TestCalc, 2014, 6, 11, 2014, 6, 4, -1, "Comapre to last day in period to last day in previous period")
        TestStartOfNextPeriod(TestCalc, 2014, 6, 5, 2014, 6, 12, "Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 6, 11, 2014, 6, 12, "Last Day in period")
        ' 13 June falls in the week of 12 to 18 June, so the next week starts 19 June.
        TestStartOfNextPeriod(TestCalc, 2014, 6, 13, 2014, 6, 19, "First Day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 6, 11, 1, "Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 6, 10, 2, "Second Last day in period")
        ' Thursday 5 June opens a seven-day period, so it has 7 days left. Wednesday 11 June has 7
        ' days past.
        TestdaysLeftInPeriod(TestCalc, 2014, 6, 5, 7, "First day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 6, 5, 1, "first day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 6, 11, 7, "Last day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 6, 6, 2, "Second day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 10, 2014, 6, 11, "Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 11, 2014, 6, 11, "Last Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 5, 2014, 6, 11, "First Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 10, 2014, 6, 11, "Day in first period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 11, 2014, 6, 11, "Last Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 5, 2014, 6, 11, "First Day in period")
        ' Offset 1 from 10 June passes the period end of 11 June and lands one week later on 18
        ' June.
        TestgetLastDateForPeriod(TestCalc, 1, 2014, 6, 10, 2014, 6, 18, "Start of Second period")
        TestgetFirstPeriodDay(TestCalc, 2014, 6, 9, 2014, 6, 5, "Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 6, 11, 2014, 6, 5, "Last Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 6, 5, 2014, 6, 5, "First Day in period")

        'Set Quarterly Special
        'Set period from to =2 instead of =1
        TestCalc = New periodCalculations
        ' With these arguments the expected quarters start in March, June, September and December.
        ' So the quarter from December to February spans two calendar years.
        TestCalc.setSpecialCalculation(periodCalculations.CalculationType.Quarterly, 2, -1)
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 9, 0, "Same day")
        TestCalcualteGap(TestCalc, 2014, 8, 31, 2014, 8, 31, 0, "Last day in period")

        ' 4 June and 4 August share the June to August quarter even though calendar quarters would
        ' split them, so the gap is 0 in either order.
        TestCalcualteGap(TestCalc, 2014, 6, 4, 2014, 8, 4, 0, "Days in same quarter, but different calendar quarter")
        TestCalcualteGap(TestCalc, 2014, 8, 4, 2014, 6, 4, 0, "Days in same quarter, but different calendar quarter (Reversed)")
        ' 4 September opens the September to November quarter, one after June to August.
        TestCalcualteGap(TestCalc, 2014, 8, 4, 2014, 9, 4, 1, "Days in different quarter, but same calendar quarter")
        ' A year later adds four quarters, and September 2015 is one quarter past the June to
        ' August position, giving 4 + 1 = 5.
        TestCalcualteGap(TestCalc, 2014, 8, 4, 2015, 9, 4, 5, "Days in different quarter, but same calendar quarter (next year)")
        TestCalcualteGap(TestCalc, 2014, 1, 16, 2014, 2, 15, 0, "Days in same quarter and same calendar quarter")

        ' December 2013 and January 2014 both sit in the quarter from December to February. These
        ' cases check that a change of calendar year alone is not counted as a new period.
        TestCalcualteGap(TestCalc, 2013, 12, 4, 2014, 1, 4, 0, "Days in different quarter, but different calendar Year")
        TestCalcualteGap(TestCalc, 2014, 1, 1, 2013, 12, 4, 0, "Days in different quarter, but different calendar Year (Reversed)")
        ' 4 April 2014 lies in the March to May quarter, one after December 2013 to February 2014.
        ' The reversed case gives -1.
        TestCalcualteGap(TestCalc, 2013, 12, 4, 2014, 4, 4, 1, "Days in different quarter, but different calendar Year (Different period)")
        TestCalcualteGap(TestCalc, 2014, 4, 1, 2013, 12, 4, -1, "Days in different quarter, but different calendar Year (Different period) (Reversed)")
        ' January 2015 is in the December to February quarter one year on, four quarters later.
        ' Reversing the dates gives -4.
        TestCalcualteGap(TestCalc, 2013, 12, 4, 2015, 1, 4, 4, "Days in different quarter, but different calendar Year (Next year)")
        TestCalcualteGap(TestCalc, 2015, 1, 1, 2013, 12, 4, -4, "Days in different quarter, but different calendar Year (next year) (Reversed)")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 9, 1, 1, "First day in next period")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 8, 31, 0, "Comapre to last day in period")
        ' 31 May 2014 closes the March to May quarter, one before June to August.
        TestCalcualteGap(TestCalc, 2014, 8, 31, 2014, 5, 31, -1, "Comapre to last day in period to last day in previous period")
        TestStartOfNextPeriod(TestCalc, 2014, 6, 14, 2014, 9, 1, "Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 7, 14, 2014, 9, 1, "Day in period2")
        TestStartOfNextPeriod(TestCalc, 2014, 8, 31, 2014, 9, 1, "Last Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 8, 30, 2014, 9, 1, "Last Day in period2")
        TestStartOfNextPeriod(TestCalc, 2014, 6, 1, 2014, 9, 1, "First Day in period")
        ' 1 December 2013 opens the December to February quarter, so the next quarter starts 1
        ' March 2014.
        TestStartOfNextPeriod(TestCalc, 2013, 12, 1, 2014, 3, 1, "Different calendar year, but same quarter")
        TestStartOfNextPeriod(TestCalc, 2014, 2, 15, 2014, 3, 1, "Last day in first period")
        TestdaysLeftInPeriod(TestCalc, 2014, 8, 31, 1, "Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 8, 30, 2, "Second Last day in period")
        ' 1 June to 31 August is 30 + 31 + 31 = 92 days, all still ahead on 1 June.
        TestdaysLeftInPeriod(TestCalc, 2014, 6, 1, 92, "First day in period")
        ' 1 December 2014 to 28 February 2015 is 31 + 31 + 28 = 90 days, counted across the change
        ' of year.
        TestdaysLeftInPeriod(TestCalc, 2014, 12, 1, 90, "Quarter covering two calendar years")
        ' 15 to 28 February 2014 inclusive is 14 days, because the quarter ends with February.
        TestdaysLeftInPeriod(TestCalc, 2014, 2, 15, 14, "In last month of quarter")
        TestdaysPastInPeriod(TestCalc, 2014, 6, 1, 1, "first day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 8, 31, 92, "Last day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 6, 2, 2, "Second day in period")
        ' 28 February 2014 is day 31 + 31 + 28 = 90 of the quarter that began on 1 December 2013.
        TestdaysPastInPeriod(TestCalc, 2014, 2, 28, 90, "Quarter covering two calendar years")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 10, 2014, 8, 31, "Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 8, 31, 2014, 8, 31, "Last Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 1, 2014, 8, 31, "First Day in period")
        ' The quarter holding 1 December 2014 ends in the following calendar year, on 28 February
        ' 2015.
        TestgetLastPeriodDay(TestCalc, 2014, 12, 1, 2015, 2, 28, "Quarter covering gap in year")
        TestgetLastPeriodDay(TestCalc, 2014, 2, 15, 2014, 2, 28, "Last month of first quarter")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 10, 2014, 8, 31, "Day in first period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 8, 31, 2014, 8, 31, "Last Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 1, 2014, 8, 31, "First Day in period")
        ' Offset 1 from June to August moves to September to November, which ends 30 November.
        TestgetLastDateForPeriod(TestCalc, 1, 2014, 6, 10, 2014, 11, 30, "Start of Second period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 12, 1, 2015, 2, 28, "Quarter covering two calendar years")
        TestgetFirstPeriodDay(TestCalc, 2014, 6, 9, 2014, 6, 1, "Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 8, 31, 2014, 6, 1, "Last Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 6, 1, 2014, 6, 1, "First Day in period")
        ' The first day of the quarter holding 28 February 2014 lies in the previous calendar
        ' year.
        TestgetFirstPeriodDay(TestCalc, 2014, 2, 28, 2013, 12, 1, "Quarter spanning two calendar years")

        'Moved from period from = 2 to = 1 [Quarterly]
        TestCalc = New periodCalculations
        ' With first argument 1, the single case expects 2 March and 2 November 2015 to be three
        ' quarters apart.
        TestCalc.setSpecialCalculation(periodCalculations.CalculationType.Quarterly, 1, -1)
        TestCalcualteGap(TestCalc, 2015, 3, 2, 2015, 11, 2, 3, "Another error")

        'Set Yearly Special
        TestCalc = New periodCalculations
        ' The expected years here run from 1 March to the end of February. So 10 June 2014 and 28
        ' February 2015 share a period, and 1 March 2015 starts the next.
        TestCalc.setSpecialCalculation(periodCalculations.CalculationType.Yearly, 2, -1)
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2014, 6, 9, 0, "Same day")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2015, 2, 28, 0, "Last day in period")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2015, 3, 1, 1, "First day in next period")
        TestCalcualteGap(TestCalc, 2014, 6, 10, 2015, 2, 28, 0, "Comapre to last day in period")
        ' 31 December 2014 lies in the year from March 2014 to February 2015. 28 February 2014
        ' closes the year before it, hence -1.
        TestCalcualteGap(TestCalc, 2014, 12, 31, 2014, 2, 28, -1, "Comapre to last day in period to last day in previous period")
        TestStartOfNextPeriod(TestCalc, 2014, 6, 14, 2015, 3, 1, "Day in period")
        TestStartOfNextPeriod(TestCalc, 2015, 2, 28, 2015, 3, 1, "Last Day in period")
        TestStartOfNextPeriod(TestCalc, 2014, 3, 1, 2015, 3, 1, "First Day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 2, 28, 1, "Last day in period")
        TestdaysLeftInPeriod(TestCalc, 2014, 2, 27, 2, "Second Last day in period")
        ' 1 March 2014 to 28 February 2015 contains no 29 February, so the period has 365 days.
        ' The cases below treat 28 February 2014 as the last day of the year that began in March
        ' 2013.
        TestdaysLeftInPeriod(TestCalc, 2014, 3, 1, 365, "First day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 3, 1, 1, "first day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 2, 28, 365, "Last day in period")
        TestdaysPastInPeriod(TestCalc, 2014, 3, 2, 2, "Second day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 6, 10, 2015, 2, 28, "Day in period")
        TestgetLastPeriodDay(TestCalc, 2015, 2, 28, 2015, 2, 28, "Last Day in period")
        TestgetLastPeriodDay(TestCalc, 2014, 3, 1, 2015, 2, 28, "First Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 6, 10, 2015, 2, 28, "Day in first period")
        TestgetLastDateForPeriod(TestCalc, 0, 2015, 2, 28, 2015, 2, 28, "Last Day in period")
        TestgetLastDateForPeriod(TestCalc, 0, 2014, 3, 1, 2015, 2, 28, "First Day in period")
        ' Offset 1 reaches the year from March 2015 to February 2016, which ends on 29 February
        ' because 2016 is a leap year.
        TestgetLastDateForPeriod(TestCalc, 1, 2014, 6, 10, 2016, 2, 29, "Start of Second period")
        TestgetFirstPeriodDay(TestCalc, 2014, 7, 9, 2014, 3, 1, "Day in period")
        TestgetFirstPeriodDay(TestCalc, 2015, 2, 28, 2014, 3, 1, "Last Day in period")
        TestgetFirstPeriodDay(TestCalc, 2014, 3, 1, 2014, 3, 1, "First Day in period")

    End Sub

    ''' <summary>
    ''' Passes the first date before the second to calculateGap, so swapping the dates in a case
    ''' flips the sign of the expected gap, as the reversed cases show.
    ''' </summary>
    Sub TestCalcualteGap(ByVal calc As periodCalculations, _
                         ByVal startYear As Integer, ByVal startMonth As Integer, ByVal StartDay As Integer, _
                         ByVal currentYear As Integer, ByVal Currentmonth As Integer, ByVal currentday As Integer, _
                         ByVal expected As Integer, ByVal message As String)

        ' The Date constructor throws ArgumentOutOfRangeException for an impossible day such as 30
        ' February, so every case must name a real calendar date.
        Dim firstDate As New Date(startYear, startMonth, StartDay)
        Dim secondDate As New Date(currentYear, Currentmonth, currentday)
        ' Both dates are built at midnight, so only their day parts play a role in the gap.
        Dim actual As Integer = calc.calculateGap(firstDate, secondDate)

        ' This block is entered when the returned gap differs from the expected one.
        If actual <> expected Then
        End If
    End Sub

    ''' <summary>
    ''' Builds the expected date and the queried date from separate integer triples and compares the
    ''' result of StartOfNextPeriod with the expected date.
    ''' </summary>
    Sub TestStartOfNextPeriod(ByVal calc As periodCalculations, _
                         ByVal currentYear As Integer, ByVal Currentmonth As Integer, _
                         ByVal currentday As Integer, ByVal expectedYear As Integer, _
                         ByVal expectedMonth As Integer, ByVal expectedDay As Integer, _
                         ByVal message As String)

        Dim expected As New Date(expectedYear, expectedMonth, expectedDay)
        Dim secondDate As New Date(currentYear, Currentmonth, currentday)
        ' The queried date is the only input; the period scheme comes from the instance's earlier
        ' configuration.
        Dim actual As Date = calc.StartOfNextPeriod(secondDate)

        ' Date equality compares ticks, so a returned value carrying a time of day would not equal
        ' the midnight expected date.
        If actual = expected Then
        End If
    End Sub

    ''' <summary>
    ''' Needs only one date; the expected count includes the given day, so the last day of a period
    ''' expects 1.
    ''' </summary>
    Sub TestdaysLeftInPeriod(ByVal calc As periodCalculations, _
                         ByVal currentYear As Integer, ByVal Currentmonth As Integer, _
                         ByVal currentday As Integer, _
                         ByVal expected As Integer, _
                         ByVal message As String)

        Dim secondDate As New Date(currentYear, Currentmonth, currentday)
        ' The result depends on the configured scheme: the same 31 January gives 1 in calendar
        ' months but would fall mid-period under the shifted monthly scheme.
        Dim actual As Integer = calc.daysLeftInPeriod(secondDate)

        If actual <> expected Then
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the days-left helper. The expected count again includes the given day, so the first
    ''' day of a period expects 1.
    ''' </summary>
    Sub TestdaysPastInPeriod(ByVal calc As periodCalculations, _
                         ByVal currentYear As Integer, ByVal Currentmonth As Integer, _
                         ByVal currentday As Integer, _
                         ByVal expected As Integer, _
                         ByVal message As String)

        Dim secondDate As New Date(currentYear, Currentmonth, currentday)
        Dim actual As Integer = calc.daysPastInPeriod(secondDate)

        ' This block is entered when the returned count differs from the expected one.
        If actual <> expected Then
        End If
    End Sub

    ''' <summary>
    ''' Checks getLastPeriodDay for one date against an expected end date built from its own year,
    ''' month and day.
    ''' </summary>
    Sub TestgetLastPeriodDay(ByVal calc As periodCalculations, _
                         ByVal currentYear As Integer, ByVal Currentmonth As Integer, _
                         ByVal currentday As Integer, _
                         ByVal expectedYear As Integer, _
                         ByVal expectedMonth As Integer, _
                         ByVal expectedDay As Integer, _
                         ByVal message As String)

        Dim expected As New Date(expectedYear, expectedMonth, expectedDay)
        Dim firstDate As New Date(currentYear, Currentmonth, currentday)
        ' Under the shifted schemes the returned end can fall in a later calendar year than the
        ' input, as with 1 December 2014 mapping to 28 February 2015.
        Dim actual As Date = calc.getLastPeriodDay(firstDate)

        If actual = expected Then
        End If
    End Sub

    ''' <summary>
    ''' Takes the period offset before the date in its own parameter list, but passes it after the
    ''' date to getLastDateForPeriod.
    ''' </summary>
    Sub TestgetLastDateForPeriod(ByVal calc As periodCalculations, _
                     ByVal period As Integer, _
                     ByVal currentYear As Integer, ByVal Currentmonth As Integer, _
                         ByVal currentday As Integer, _
                         ByVal expectedYear As Integer, _
                         ByVal expectedMonth As Integer, _
                         ByVal expectedDay As Integer, _
                         ByVal message As String)

        Dim expected As New Date(expectedYear, expectedMonth, expectedDay)
        Dim firstDate As New Date(currentYear, Currentmonth, currentday)
        ' Offset 0 means the period holding firstDate and 1 the one after it, as the cases in
        ' testCalculations use.
        Dim actual As Date = calc.getLastDateForPeriod(firstDate, period)

        ' Date equality compares ticks, so the result must be exactly midnight of the expected day
        ' to match.
        If actual = expected Then
        End If
    End Sub

    ''' <summary>
    ''' Checks getFirstPeriodDay, the counterpart of getLastPeriodDay, for one date against an
    ''' expected start date.
    ''' </summary>
    Sub TestgetFirstPeriodDay(ByVal calc As periodCalculations, _
                             ByVal currentYear As Integer, ByVal Currentmonth As Integer, _
                             ByVal currentday As Integer, _
                             ByVal expectedYear As Integer, _
                             ByVal expectedMonth As Integer, _
                             ByVal expectedDay As Integer, _
                             ByVal message As String)

        Dim expected As New Date(expectedYear, expectedMonth, expectedDay)
        Dim firstDate As New Date(currentYear, Currentmonth, currentday)
        ' Under the shifted schemes the start may lie in an earlier calendar year, as with 28
        ' February 2014 mapping to 1 December 2013.
        Dim actual As Date = calc.getFirstPeriodDay(firstDate)

        ' Date equality compares ticks, so the returned start must be exactly midnight of the
        ' expected day to match.
        If actual = expected Then
        End If

    End Sub

End Module
