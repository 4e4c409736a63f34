''' <summary>
''' Maps dates onto reporting periods (daily, weekly, monthly, quarterly, yearly) and answers
''' questions about them: where a period starts and ends, how many days it has, has left or has
''' passed, how many periods lie between two dates, and what share of a year it covers. One instance
''' holds the period setting in private fields, set by setCalculation, setSpecialCalculation or
''' writeSettignsString and read by the getters and readSettingsString. In standard mode periods
''' follow calendar boundaries. In special mode the setting names the day a period ends on, so
''' monthly day 15 runs from the 16th to the next 15th.
''' </summary>
Friend Class periodCalculations

   ''' <summary>
   ''' The numeric values matter: the shared calculateGap compares against 0 to 5 directly, and the
   ''' settings string stores the number.
   ''' </summary>
   Enum CalculationType
      Daily = 0
      Weekely = 1
      Monthly = 2
      Quarterly = 3
      Yearly = 4
      ProjectYearly = 5
   End Enum

   ''' <summary>
   ''' Numbered 0 for Sunday through 6 for Saturday; the weekly special setting stores this number
   ''' in SpecialDay and turns it back into this enum with CType.
   ''' </summary>
   Enum EVEdayOfWeek
      Sunday = 0
      Monday = 1
      Tuesday = 2
      Wednesday = 3
      Thursday = 4
      Friday = 5
      Saturday = 6
   End Enum

   ''' <summary>
   ''' These fields form the period setting read by every instance method; the defaults match reset.
   ''' </summary>
   Private PeriodDuration As CalculationType = CalculationType.Monthly
   Private SpecialCalculation As Boolean = False
   ''' <summary>
   ''' SpecialMonth is a month number from 1 to 12 used by the quarterly and yearly special modes.
   ''' SpecialDay is a day of the month for monthly, a weekday number for weekly, and -1 for end of
   ''' month in quarterly and yearly.
   ''' </summary>
   Private SpecialMonth As Integer = 0
   Private SpecialDay As Integer = 0
   ''' <summary>
   ''' Kept in step with SpecialDay when a weekly special setting is applied, since the settings
   ''' string does not carry it.
   ''' </summary>
   Private SpecialDayOfWeek As EVEdayOfWeek = EVEdayOfWeek.Sunday

   ''' <summary>
   ''' Returns the FirstDayOfWeek one day after the given day, with Saturday wrapping to Sunday.
   ''' When passed to Weekday or DateDiff, the week then starts the day after the chosen day and
   ''' ends on it, so Friday gives weeks from Saturday to Friday.
   ''' </summary>
   Private Function convertToSystemDayOfWeek(ByVal EVEday As EVEdayOfWeek) As FirstDayOfWeek
      Select Case EVEday
         Case EVEdayOfWeek.Sunday
            Return FirstDayOfWeek.Monday
         Case EVEdayOfWeek.Monday
            Return FirstDayOfWeek.Tuesday
         Case EVEdayOfWeek.Tuesday
            Return FirstDayOfWeek.Wednesday
         Case EVEdayOfWeek.Wednesday
            Return FirstDayOfWeek.Thursday
         Case EVEdayOfWeek.Thursday
            Return FirstDayOfWeek.Friday
         Case EVEdayOfWeek.Friday
            Return FirstDayOfWeek.Saturday
         Case EVEdayOfWeek.Saturday
            Return FirstDayOfWeek.Sunday
         Case Else
            Throw New ApplicationException("Invalid day of week")
      End Select
   End Function

   ''' <summary>
   ''' Used only for the weekly text in printCalculationType.
   ''' </summary>
   Private Function GetDayOfWeekName(ByVal eveday As EVEdayOfWeek) As String
      Select Case eveday
         Case EVEdayOfWeek.Sunday
            Return "Sunday"
         Case EVEdayOfWeek.Monday
            Return "Monday"
         Case EVEdayOfWeek.Tuesday
            Return "Tuesday"
         Case EVEdayOfWeek.Wednesday
            Return "Wednesday"
         Case EVEdayOfWeek.Thursday
            Return "Thursday"
         Case EVEdayOfWeek.Friday
            Return "Friday"
         Case EVEdayOfWeek.Saturday
            Return "Saturday"
         Case Else
            Throw New ApplicationException("Invalid day of week")
      End Select

   End Function


   ''' <summary>
   ''' Returns to the standard monthly setting; writeSettignsString also applies it for a blank
   ''' string.
   ''' </summary>
   Public Sub reset()
      PeriodDuration = CalculationType.Monthly
      SpecialCalculation = False
      SpecialMonth = 0
      SpecialDay = 0
      SpecialDayOfWeek = EVEdayOfWeek.Sunday
   End Sub

   ''' <summary>
   ''' Builds five comma separated fields: the format marker 1, the CalculationType number, the
   ''' special flag, SpecialMonth and SpecialDay. CInt(True) is -1 in Visual Basic, so a special
   ''' monthly setting on day 15 gives "1,2,-1,0,15".
   ''' </summary>
   Public Function readSettingsString() As String
      Return "1," & PeriodDuration & "," & CInt(SpecialCalculation) & "," & SpecialMonth & "," & SpecialDay
   End Function

   ''' <summary>
   ''' Reverses readSettingsString. A string whose first field is not 1 leaves the setting
   ''' unchanged. Fewer than five fields, or non-numeric fields, raise an exception from indexing or
   ''' conversion.
   ''' </summary>
   Public Sub writeSettignsString(ByVal value As String)
      If Trim(value) = "" Then
         reset()
         Exit Sub
      End If

      Dim values() As String = value.Split(","c)
      If CInt(values(0)) = 1 Then
         PeriodDuration = CInt(values(1))
         SpecialCalculation = CBool(values(2))
         SpecialMonth = CInt(values(3))
         SpecialDay = CInt(values(4))
         ' SpecialDayOfWeek is rebuilt from SpecialDay because it is not one of the stored fields.
         If SpecialCalculation AndAlso PeriodDuration = CalculationType.Weekely Then SpecialDayOfWeek = CType(SpecialDay, EVEdayOfWeek)
      End If

   End Sub

   ''' <summary>
   ''' Gives the English ordinal suffix for days 1 to 31, with 11, 12 and 13 falling through to
   ''' "th". Callers print -1 as "End of" before reaching this.
   ''' </summary>
   Public Shared Function getSuffix(ByVal number As Integer) As String
      If number = 1 Or number = 21 Or number = 31 Then Return "st"
      If number = 2 Or number = 22 Then Return "nd"
      If number = 3 Or number = 23 Then Return "rd"
      Return "th"
   End Function

   Public Function getcalculation() As CalculationType
      Return PeriodDuration
   End Function

   Public Function getSpecial() As Boolean
      Return SpecialCalculation
   End Function


   Public Function GetSpecialDay() As Integer
      Return SpecialDay

   End Function

   Public Function GetSpecialMonth() As Integer
      Return SpecialMonth
   End Function

   Public Sub setCalculation(ByVal type As CalculationType)
      PeriodDuration = type
   End Sub

   ''' <summary>
   ''' Daily has no special form, so the call then leaves the whole setting untouched. For Weekly
   ''' the day argument is the EVEdayOfWeek number. For quarterly and yearly, the date methods only
   ''' support day -1, meaning the end of the given month.
   ''' </summary>
   Public Sub setSpecialCalculation(ByVal type As CalculationType, ByVal month As Integer, ByVal day As Integer)
      If type = CalculationType.Daily Then Exit Sub
      setCalculation(type)
      SpecialCalculation = True
      SpecialMonth = month
      SpecialDay = day
      If type = CalculationType.Weekely Then SpecialDayOfWeek = CInt(SpecialDay)
   End Sub


   ''' <summary>
   ''' Gives a display label. ProjectYearly has no label and falls through to the empty string.
   ''' </summary>
   Public Function printCalculationType() As String
      If SpecialCalculation = False Then
         Select Case PeriodDuration
            Case CalculationType.Yearly
               Return "Yearly"
            Case CalculationType.Quarterly
               Return "Quarterly"
            Case CalculationType.Monthly
               Return "Monthly"
            Case CalculationType.Weekely
               Return "Weekly"
            Case CalculationType.Daily
               Return "Daily"
         End Select
      Else
         Select Case PeriodDuration
            Case CalculationType.Yearly
               If SpecialDay = -1 Then
                  Return "Yearly (End of " & MonthName(SpecialMonth, True) & ")"
               Else
                  Return "Yearly (" & SpecialDay & getSuffix(SpecialDay) & " of " & MonthName(SpecialMonth, True) & ")"
               End If
            Case CalculationType.Quarterly
               If SpecialDay = -1 Then
                  ' The other three quarter-end months are three, six and nine months on, wrapped
                  ' into 1 to 12. With SpecialMonth 3, (3+2) Mod 12 + 1 = 6, then 9 and 12, giving
                  ' Mar, Jun, Sep, Dec; with 12 the next is (14 Mod 12) + 1 = 3.
                  Return "Quarterly (End of " & MonthName(SpecialMonth, True) & ", " & MonthName((SpecialMonth + 2) Mod 12 + 1, True) & ", " & MonthName((SpecialMonth + 5) Mod 12 + 1, True) & ", " & MonthName((SpecialMonth + 8) Mod 12 + 1, True) & ")"
               Else
                  Return "Quarterly (" & SpecialDay & getSuffix(SpecialDay) & " of " & MonthName(SpecialMonth, True) & ", " & MonthName((SpecialMonth + 2) Mod 12 + 1, True) & ", " & MonthName((SpecialMonth + 5) Mod 12 + 1, True) & ", " & MonthName((SpecialMonth + 8) Mod 12 + 1, True) & ")"
               End If
            Case CalculationType.Monthly
               Return "Monthly (on the " & SpecialDay & getSuffix(SpecialDay) & ")"
            Case CalculationType.Weekely
               Return "Weekly on every " & GetDayOfWeekName(SpecialDayOfWeek)
            Case CalculationType.Daily
               Return "Daily"
         End Select
      End If
      Return ""
   End Function

   ''' <summary>
   ''' Counts the period boundaries crossed from firstdate to current, negative if current is
   ''' earlier. The day, month, quarter and year cases use DateDiff, which counts calendar
   ''' boundaries rather than full lengths, so 31 Dec 2020 to 1 Jan 2021 is one year. The weekly
   ''' case counts week starts by the system's first day of week.
   ''' </summary>
   Public Shared Function calculateGap(ByVal firstdate As Date, ByVal current As Date, ByVal CalcType As CalculationType) As Integer

      If CalcType = 0 Then
         Return DateDiff(DateInterval.Day, firstdate, current, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
      ElseIf CalcType = 1 Then
         Return DateDiff(DateInterval.WeekOfYear, firstdate, current, FirstDayOfWeek.System, FirstWeekOfYear.Jan1)
      ElseIf CalcType = 2 Then
         Return DateDiff(DateInterval.Month, firstdate, current, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
      ElseIf CalcType = 3 Then
         Return DateDiff(DateInterval.Quarter, firstdate, current, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
      ElseIf CalcType = 4 Then
         Return DateDiff(DateInterval.Year, firstdate, current, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
      ElseIf CalcType = 5 Then
         Dim gap As Integer = (Year(current) - Year(firstdate))
         If Month(current) < Month(firstdate) Then
            gap -= 1
         ElseIf Month(current) = Month(firstdate) Then
            If DateAndTime.Day(current) < DateAndTime.Day(firstdate) Then
               gap -= 1
            End If
         End If
         Return gap

      Else
         Throw New ApplicationException("Unimplimented Calculationtype in PeriodCalculations.CalculateGap")
      End If
   End Function

   ''' <summary>
   ''' Uses the instance setting. Standard mode delegates to the shared overload; the special modes
   ''' shift the calendar count so that boundaries fall after the special day or month.
   ''' </summary>
   Public Function calculateGap(ByVal firstdate As Date, ByVal current As Date) As Integer
      If SpecialCalculation = False Then
         Return calculateGap(firstdate, current, PeriodDuration)
      Else
         If PeriodDuration = CalculationType.Weekely Then
            Return DateDiff(DateInterval.WeekOfYear, firstdate, current, convertToSystemDayOfWeek(SpecialDayOfWeek), FirstWeekOfYear.Jan1)
         ElseIf PeriodDuration = CalculationType.Monthly Then
            Dim months As Integer = DateDiff(DateInterval.Month, firstdate, current, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            ' DateDiff counted boundaries at the 1st of each month, but special periods break
            ' after SpecialDay. With day 15, 10 Jan to 20 Jan gives 0 plus 1 for crossing the
            ' 15th; 20 Jan to 10 Feb gives 1 minus 1, since both lie in the period 16 Jan to 15
            ' Feb.
            If firstdate.Day <= SpecialDay And current.Day > SpecialDay Then
               months += 1
            ElseIf firstdate.Day > SpecialDay And current.Day <= SpecialDay Then
               months -= 1
            End If

            Return months
         ElseIf PeriodDuration = CalculationType.Quarterly AndAlso SpecialDay = -1 Then
            ' Mapping both dates to their quarter ends first makes DateDiff count quarter ends
            ' between them rather than calendar quarters.
            Return DateDiff(DateInterval.Quarter, getLastPeriodDay(firstdate), getLastPeriodDay(current), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
         ElseIf PeriodDuration = CalculationType.Yearly AndAlso SpecialDay = -1 Then
            Dim years As Integer = DateDiff(DateInterval.Year, firstdate, current, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            ' Same correction as the monthly case, done by month: with SpecialMonth 6, May 2020 to
            ' July 2020 is 0 calendar years plus 1 for passing the end of June.
            If Month(firstdate) <= SpecialMonth And Month(current) > SpecialMonth Then
               years += 1
            End If

            If Month(firstdate) > SpecialMonth And Month(current) <= SpecialMonth Then
               years -= 1
            End If

            Return years
         Else
            Throw New ApplicationException("Unimplimented Special Calculationtype in PeriodCalculations.CalculateGap")
         End If
      End If

   End Function

   ''' <summary>
   ''' Days in the calendar year of the date, either 365 or 366.
   ''' </summary>
   Private Function YearLength(ByVal currentdate As Date) As Long
      Return DateDiff(DateInterval.Day, DateSerial(Year(currentdate), 1, 1), DateSerial(Year(currentdate) + 1, 1, 1), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
   End Function

   ''' <summary>
   ''' Divides the period length in days, counting both ends, by the length of the calendar year
   ''' that holds periodDate. A standard monthly setting on any day of Feb 2024 gives 29 / 366. When
   ''' a period spans two years, the denominator still comes from periodDate's year.
   ''' </summary>
   Public Function yearFraction(ByRef periodDate As Date) As Double
      Dim firstPday As Date = getFirstPeriodDay(periodDate)
      Dim lastPday As Date = getLastPeriodDay(periodDate)
      Dim numerator As Long = DateDiff(DateInterval.Day, firstPday, lastPday, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
      Dim denominator As Long = YearLength(periodDate)
      Dim value As Double = numerator / denominator
      Return value
   End Function

   ''' <summary>
   ''' Uses the same inclusive count as yearFraction's numerator: a standard quarterly setting on 10
   ''' May 2023 gives 1 Apr to 30 Jun, which is 91 days.
   ''' </summary>
   Public Function DaysInPeriod(ByRef periodDate As Date) As Integer
      Dim firstPday As Date = getFirstPeriodDay(periodDate)
      Dim lastPday As Date = getLastPeriodDay(periodDate)
      Dim value As Integer = DateDiff(DateInterval.Day, firstPday, lastPday, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
      Return value

   End Function

   ''' <summary>
   ''' Returns the day after the period holding periodDate ends. The ByRef date here and in the
   ''' methods below is only read, never assigned.
   ''' </summary>
   Public Function StartOfNextPeriod(ByRef periodDate As Date) As Date
      If SpecialCalculation = False Then
         If PeriodDuration = CalculationType.Daily Then
            Return DateSerial(Year(periodDate), Month(periodDate), DateAndTime.Day(periodDate) + 1)
         ElseIf PeriodDuration = CalculationType.Weekely Then
            ' Weekday is 1 on the first day of the system week, so adding 8 minus it lands on the
            ' next week start; on a week start itself the result is seven days later.
            Return DateSerial(Year(periodDate), Month(periodDate), DateAndTime.Day(periodDate) + 8 - Weekday(periodDate, FirstDayOfWeek.System))
         ElseIf PeriodDuration = CalculationType.Monthly Then
            ' DateSerial carries month 13 into January of the following year, so December needs no
            ' special case.
            Return DateSerial(Year(periodDate), Month(periodDate) + 1, 1)
         ElseIf PeriodDuration = CalculationType.Quarterly Then
            ' Month of the next quarter start. For May, ((5 - 1) \ 3) * 3 + 4 = 7, which is 1 July.
            ' Month 13 becomes January of the next year.
            Return DateSerial(Year(periodDate), ((Month(periodDate) - 1) \ 3) * 3 + 4, 1)
         ElseIf PeriodDuration = CalculationType.Yearly Then
            Return DateSerial(Year(periodDate) + 1, 1, 1)
         Else
            Throw New ApplicationException("Unimplimented Calculationtype in PeriodCalculations.StartofNextPeriod")
         End If
      Else
         If PeriodDuration = CalculationType.Weekely Then
            Return DateSerial(Year(periodDate), Month(periodDate), DateAndTime.Day(periodDate) + 8 - Weekday(periodDate, convertToSystemDayOfWeek(SpecialDayOfWeek)))
         ElseIf PeriodDuration = CalculationType.Monthly Then
            ' Special monthly periods end on SpecialDay, so the next one starts on day SpecialDay
            ' + 1. With 15, 10 Jan gives 16 Jan and 20 Jan gives 16 Feb.
            If periodDate.Day <= SpecialDay Then
               Return DateSerial(periodDate.Year, periodDate.Month, SpecialDay + 1)
            Else
               Return DateSerial(periodDate.Year, periodDate.Month + 1, SpecialDay + 1)
            End If

         ElseIf PeriodDuration = CalculationType.Quarterly AndAlso SpecialDay = -1 Then
            Return DateAdd(DateInterval.Day, 1, getLastPeriodDay(periodDate))
         ElseIf PeriodDuration = CalculationType.Yearly AndAlso SpecialDay = -1 Then
            ' A yearly special period ends with SpecialMonth, so once a date is past that month
            ' the next start is a year later. With SpecialMonth 6, 10 Aug 2020 gives 1 Jul 2021;
            ' SpecialMonth 12 gives month 13, which rolls into January.
            Dim years As Integer = Year(periodDate)
            If Month(periodDate) > SpecialMonth Then
               years += 1
            End If
            Return DateSerial(years, SpecialMonth + 1, 1)
         Else
            Throw New ApplicationException("Unimplimented Special Calculationtype in PeriodCalculations.StartofNextPeriod")
         End If

      End If
   End Function

   ''' <summary>
   ''' Finds the days left in the current period.
   ''' </summary>
   ''' <param name="periodDate">date to find period for</param>
   ''' <returns>The number of days until the next period</returns>
   Public Function daysLeftInPeriod(ByRef periodDate As Date) As Integer
      ' The count includes periodDate itself, so it runs from periodDate to the last period day
      ' inclusive and is at least 1. For standard monthly on 30 Jan, DateDiff to 1 Feb is 2,
      ' covering the 30th and 31st.
      If SpecialCalculation = False Then
         If PeriodDuration = CalculationType.Daily Then
            Return 1
         ElseIf PeriodDuration = CalculationType.Weekely Then
            Return 8 - Weekday(periodDate, FirstDayOfWeek.System)
         ElseIf PeriodDuration = CalculationType.Monthly Then
            Return DateDiff(DateInterval.Day, periodDate, DateSerial(Year(periodDate), Month(periodDate) + 1, 1), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

         ElseIf PeriodDuration = CalculationType.Quarterly Then
            ' Uses the same next-quarter-start formula as StartOfNextPeriod.
            Return DateDiff(DateInterval.Day, periodDate, DateSerial(Year(periodDate), ((Month(periodDate) - 1) \ 3) * 3 + 4, 1), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
         ElseIf PeriodDuration = CalculationType.Yearly Then
            Return DateDiff(DateInterval.Day, periodDate, DateSerial(Year(periodDate) + 1, 1, 1), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
         Else
            Throw New ApplicationException("Unimplimented Calculationtype in PeriodCalculations.DaysLeftinPeriod")
         End If
      Else
         If PeriodDuration = CalculationType.Weekely Then
            Return 8 - Weekday(periodDate, convertToSystemDayOfWeek(SpecialDayOfWeek))
         ElseIf PeriodDuration = CalculationType.Monthly Then
            Dim TargetMonth As Integer
            If SpecialDay < periodDate.Day Then
               TargetMonth = periodDate.Month + 1
            Else
               TargetMonth = periodDate.Month
            End If
            ' The period ends on SpecialDay in TargetMonth, and the +1 counts periodDate too. With
            ' day 15, 10 Jan gives 5 + 1 = 6 days, the 10th through the 15th. Month 13 rolls into
            ' the next year.
            Return DateDiff(DateInterval.Day, periodDate, DateSerial(periodDate.Year, TargetMonth, SpecialDay), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
         ElseIf PeriodDuration = CalculationType.Quarterly AndAlso SpecialDay = -1 Then
            Return DateDiff(DateInterval.Day, periodDate, getLastPeriodDay(periodDate), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
         ElseIf PeriodDuration = CalculationType.Yearly AndAlso SpecialDay = -1 Then
            Dim nextyear As Integer = Year(periodDate)
            If Month(periodDate) > SpecialMonth Then
               nextyear += 1
            End If
            ' Measures to the first day after the period ends, so no +1 is needed, matching the
            ' standard branches.
            Return DateDiff(DateInterval.Day, periodDate, DateSerial(nextyear, SpecialMonth + 1, 1), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
         Else
            Throw New ApplicationException("Unimplimented Special Calculationtype in PeriodCalculations.DaysLeftinPeriod")
         End If
      End If
   End Function

   ''' <summary>
   ''' Finds the days passed in the current period.
   ''' </summary>
   ''' <param name="periodDate">date to find period for</param>
   ''' <returns>The number of days since the start of the period</returns>
   Public Function daysPastInPeriod(ByRef periodDate As Date) As Integer
      ' The count includes periodDate, so the first day of a period gives 1. In each branch,
      ' adding daysLeftInPeriod for the same date gives the period length plus one.
      If SpecialCalculation = False Then
         If PeriodDuration = CalculationType.Daily Then
            Return 1
         ElseIf PeriodDuration = CalculationType.Weekely Then
            Return Weekday(periodDate, FirstDayOfWeek.System)
         ElseIf PeriodDuration = CalculationType.Monthly Then
            Return DateAndTime.Day(periodDate)
         ElseIf PeriodDuration = CalculationType.Quarterly Then
            Return DateDiff(DateInterval.Day, DateSerial(Year(periodDate), ((Month(periodDate) - 1) \ 3) * 3 + 1, 1), periodDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
         ElseIf PeriodDuration = CalculationType.Yearly Then
            ' Measuring from 31 Dec of the previous year gives the day of the year.
            Return DateDiff(DateInterval.Day, DateSerial(Year(periodDate) - 1, 12, 31), periodDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
         Else
            Throw New ApplicationException("Unimplimented Calculationtype in PeriodCalculations.daysPastInPeriod")
         End If
      Else
         If PeriodDuration = CalculationType.Weekely Then
            Return Weekday(periodDate, convertToSystemDayOfWeek(SpecialDayOfWeek))

         ElseIf PeriodDuration = CalculationType.Monthly Then
            Dim TargetMonth As Integer
            If periodDate.Day <= SpecialDay Then
               ' From January, month 0 is rolled back to December of the previous year by
               ' DateSerial. With day 15 on 10 Mar 2023, the start is 16 Feb, and DateDiff of 22
               ' plus 1 gives 23.
               TargetMonth = periodDate.Month - 1
            Else
               TargetMonth = periodDate.Month
            End If
            Return DateDiff(DateInterval.Day, DateSerial(periodDate.Year, TargetMonth, SpecialDay + 1), periodDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
         ElseIf PeriodDuration = CalculationType.Quarterly AndAlso SpecialDay = -1 Then
            Return DateDiff(DateInterval.Day, getFirstPeriodDay(periodDate), periodDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
         ElseIf PeriodDuration = CalculationType.Yearly AndAlso SpecialDay = -1 Then
            Dim lastyear As Integer = Year(periodDate)
            If Month(periodDate) <= SpecialMonth Then
               lastyear -= 1
            End If
            ' Day 0 of the month after SpecialMonth is the last day of SpecialMonth, the end of
            ' the previous period, so the difference already counts periodDate.
            Return DateDiff(DateInterval.Day, DateSerial(lastyear, SpecialMonth + 1, 0), periodDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
         Else
            Throw New ApplicationException("Unimplimented Special Calculationtype in PeriodCalculations.daysPastInPeriod")
         End If
      End If
   End Function

   ''' <summary>
   ''' Returns the end of the period holding curdate. The standard monthly and quarterly ends are
   ''' the day before the next start, found through AddDays(-1), so month lengths and leap years
   ''' come from the calendar.
   ''' </summary>
   Public Function getLastPeriodDay(ByRef curdate As Date) As Date
      If SpecialCalculation = False Then
         If PeriodDuration = CalculationType.Daily Then
            Return curdate
         ElseIf PeriodDuration = CalculationType.Weekely Then
            Return DateSerial(Year(curdate), Month(curdate), DateAndTime.Day(curdate) + 7 - Weekday(curdate, FirstDayOfWeek.System))
         ElseIf PeriodDuration = CalculationType.Monthly Then
            Return DateSerial(Year(curdate), Month(curdate) + 1, 1).AddDays(-1)
         ElseIf PeriodDuration = CalculationType.Quarterly Then
            Return DateSerial(Year(curdate), ((Month(curdate) - 1) \ 3) * 3 + 4, 1).AddDays(-1)
         ElseIf PeriodDuration = CalculationType.Yearly Then
            Return DateSerial(Year(curdate), 12, 31)
         Else
            Throw New ApplicationException("Unimplimented Calculationtype in PeriodCalculations.GetLastPeriodDay")
         End If
      Else
         If PeriodDuration = CalculationType.Weekely Then
            ' Uses SpecialDay cast to the weekday enum, which holds the same value as
            ' SpecialDayOfWeek after setSpecialCalculation or writeSettignsString.
            Return DateSerial(Year(curdate), Month(curdate), DateAndTime.Day(curdate) + 7 - Weekday(curdate, convertToSystemDayOfWeek(CType(SpecialDay, EVEdayOfWeek))))
         ElseIf PeriodDuration = CalculationType.Monthly Then
            Dim nextmonth As Integer
            ' A date after SpecialDay belongs to the period that ends in the next month.
            If curdate.Day > SpecialDay Then nextmonth = curdate.Month + 1 Else nextmonth = curdate.Month
            Return DateSerial(curdate.Year, nextmonth, SpecialDay)
         ElseIf PeriodDuration = CalculationType.Quarterly AndAlso SpecialDay = -1 Then
            ' Finds the month after the first quarter end at or after curdate, then steps back one
            ' day. Math.Floor keeps this right when the quotient is negative. With SpecialMonth 3,
            ' May gives Floor(4/3)*3+1+3 = 7, so 30 Jun; with SpecialMonth 12 and January,
            ' Floor(-9/3)*3+13 = 4, so 31 Mar.
            Return DateSerial(Year(curdate), CInt(Math.Floor((Month(curdate) + (3 - SpecialMonth) - 1) / 3)) * 3 + 1 + SpecialMonth, 1).AddDays(-1)
         ElseIf PeriodDuration = CalculationType.Yearly AndAlso SpecialDay = -1 Then
            Dim nextyear As Integer = Year(curdate)
            If Month(curdate) > SpecialMonth Then
               nextyear += 1
            End If
            ' Day 0 gives the last day of SpecialMonth; dates in later months move on to the next
            ' year's end.
            Return DateSerial(nextyear, SpecialMonth + 1, 0)
         Else
            Throw New ApplicationException("Unimplimented Special Calculationtype in PeriodCalculations.GetLastPeriodDay")
         End If

      End If
   End Function

   ''' <summary>
   ''' Returns the latest date of the period startdate+Period
   ''' </summary>
   ''' <param name="startdate">Startdate to work from</param>
   ''' <param name="Period">Number of periods to add</param>
   ''' <returns>The latest date of NEXTPeriod</returns>
   Public Function getLastDateForPeriod(ByRef startdate As Date, ByRef Period As Integer) As Date
      ' Period 0 yields the end of the period holding startdate, and each further unit moves one
      ' period later. The standard branches first move to a date inside the target period, day 1
      ' for months and quarters so that a 31st cannot overflow, then take its end: monthly 20 Jan
      ' with Period 2 gives 1 Mar, then 31 Mar.
      If SpecialCalculation = False Then
         Dim nextdate As Date
         If PeriodDuration = CalculationType.Daily Then
            nextdate = DateSerial(Year(startdate), Month(startdate), DateAndTime.Day(startdate) + Period)
         ElseIf PeriodDuration = CalculationType.Weekely Then
            nextdate = DateSerial(Year(startdate), Month(startdate), DateAndTime.Day(startdate) + 7 * Period)
         ElseIf PeriodDuration = CalculationType.Monthly Then
            nextdate = DateSerial(Year(startdate), Month(startdate) + Period, 1)
         ElseIf PeriodDuration = CalculationType.Quarterly Then
            nextdate = DateSerial(Year(startdate), Month(startdate) + Period * 3, 1)
         ElseIf PeriodDuration = CalculationType.Yearly Then
            nextdate = DateSerial(Year(startdate) + Period, 1, 1)
         Else
            Throw New ApplicationException("Unimplimented Calculationtype in PeriodCalculations.getLastDateForPeriod")
         End If
         Return getLastPeriodDay(nextdate)
      Else
         If PeriodDuration = CalculationType.Weekely Then
            Dim nextdate As Date = DateSerial(Year(startdate), Month(startdate), DateAndTime.Day(startdate) + 7 * Period)
            Return getLastPeriodDay(nextdate)
         ElseIf PeriodDuration = CalculationType.Monthly Then
            Dim targetmonth As Integer
            If DateAndTime.Day(startdate) <= SpecialDay Then
               targetmonth = Month(startdate)
            Else
               targetmonth = Month(startdate) + 1
            End If
            ' targetmonth is the month in which startdate's own period ends; with day 15, 20 Jan
            ' and Period 1 give month 2 + 1, so 15 Mar.
            Return DateSerial(Year(startdate), targetmonth + Period, SpecialDay)
         ElseIf PeriodDuration = CalculationType.Quarterly AndAlso SpecialDay = -1 Then
            ' Day 1 of the month Period * 3 months on lies in the target quarter, and
            ' getLastPeriodDay finds that quarter's end.
            Dim nextdate As Date = DateSerial(Year(startdate), Month(startdate) + Period * 3, 1)
            Return getLastPeriodDay(nextdate)
         ElseIf PeriodDuration = CalculationType.Yearly AndAlso SpecialDay = -1 Then
            Dim theYear As Integer = Year(startdate)
            If Month(startdate) > SpecialMonth Then
               theYear += 1
            End If
            Return DateSerial(theYear + Period, SpecialMonth + 1, 0)
         Else
            Throw New ApplicationException("Unimplimented Special Calculationtype in PeriodCalculations.getLastDateForPeriod")
         End If

      End If
   End Function

   ''' <summary>
   ''' Returns the first day of the period holding curdate, the mirror of getLastPeriodDay.
   ''' yearFraction, DaysInPeriod and the quarterly special case of daysPastInPeriod rely on the two
   ''' agreeing.
   ''' </summary>
   Public Function getFirstPeriodDay(ByRef curdate As Date) As Date

      If SpecialCalculation = False Then
         If PeriodDuration = CalculationType.Daily Then
            Return curdate
         ElseIf PeriodDuration = CalculationType.Weekely Then
            ' Steps back to the system week start; on the start itself, Weekday is 1 and nothing
            ' is subtracted.
            Return DateSerial(Year(curdate), Month(curdate), DateAndTime.Day(curdate) - Weekday(curdate, FirstDayOfWeek.System) + 1)
         ElseIf PeriodDuration = CalculationType.Monthly Then
            Return DateSerial(Year(curdate), Month(curdate), 1)
         ElseIf PeriodDuration = CalculationType.Quarterly Then
            Return DateSerial(Year(curdate), ((Month(curdate) - 1) \ 3) * 3 + 1, 1)
         ElseIf PeriodDuration = CalculationType.Yearly Then
            Return DateSerial(Year(curdate), 1, 1)
         Else
            Throw New ApplicationException("Unimplimented Calculationtype in PeriodCalculations.getFirstPeriodDay")
         End If
      Else
         If PeriodDuration = CalculationType.Weekely Then
            Return DateSerial(Year(curdate), Month(curdate), DateAndTime.Day(curdate) - Weekday(curdate, convertToSystemDayOfWeek(CType(SpecialDay, EVEdayOfWeek))) + 1)
         ElseIf PeriodDuration = CalculationType.Monthly Then
            Dim TargetMonth As Integer
            If curdate.Day <= SpecialDay Then
               TargetMonth = curdate.Month - 1
            Else
               TargetMonth = curdate.Month
            End If
            ' Gives the day after SpecialDay in the month before, or in this month once the date
            ' is past SpecialDay; month 0 rolls back to the previous December.
            Return DateSerial(curdate.Year, TargetMonth, SpecialDay + 1)
         ElseIf PeriodDuration = CalculationType.Quarterly AndAlso SpecialDay = -1 Then
            ' Special quarters are three months long, so the start is the 1st of the month two
            ' before the quarter end: an end of 30 Jun gives 1 Apr.
            Return DateSerial(Year(getLastPeriodDay(curdate)), Month(getLastPeriodDay(curdate)) - 2, 1)
         ElseIf PeriodDuration = CalculationType.Yearly AndAlso SpecialDay = -1 Then
            Dim theyear As Integer = Year(curdate)
            If Month(curdate) <= SpecialMonth Then
               theyear -= 1
            End If
            ' Starts the month after SpecialMonth, in the previous year until SpecialMonth has
            ' passed: with SpecialMonth 6, 10 Mar 2021 gives 1 Jul 2020.
            Return DateSerial(theyear, SpecialMonth + 1, 1)
         Else
            Throw New ApplicationException("Unimplimented Special Calculationtype in PeriodCalculations.getFirstPeriodDay")
         End If
      End If
   End Function
End Class
