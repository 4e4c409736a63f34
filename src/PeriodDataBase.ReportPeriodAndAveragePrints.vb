' Writes rows of per-period figures into an Excel worksheet, one cell per period, starting at a
' given cell and moving one column right for each period. Three kinds of method share that layout.
' Some loops divide a getter's value by a Denominator. One-line wrappers forward to the general
' Print methods with PeriodDataType.Period or PeriodDataType.MovingAverage fixed. Other loops
' print average, split-average and variance figures and leave a cell unwritten when the deciding
' value is zero. Every loop puts period p at the start column plus p minus StartPeriod, then
' formats the whole span through Misc.FormatRange, and no state is kept between calls.
Partial Class PeriodDataBase
#Region "Print methods"

    ''' <summary>
    ''' Fraction tasks for activity and period dependent variables
    ''' </summary>
    Public Sub PrintACFraction(ByVal datatype As valueType, _
                     ByVal early As Boolean, _
                     ByVal Denominator As Double, _
                     ByVal StartPeriod As Integer, _
                     ByVal endPeriod As Integer, _
                     ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        ' Startcell is the anchor of the row: every cell this method writes lies on row i, at
        ' column j or to its right.
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        ' A Range's Parent is its Worksheet, so this late-bound assignment yields the sheet that
        ' Startcell sits on, and all writes go to that sheet.
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        ' After the loop, count holds the column of the last cell written, and the format step
        ' uses it as the right edge of the range. It stays at its default of 0 when the loop never
        ' runs.
        Dim count As Integer


        ' The loop is inclusive. StartPeriod 3 to endPeriod 5 writes three cells, at columns j,
        ' j+1 and j+2. When endPeriod is below StartPeriod the body is skipped and nothing is
        ' written.
        For Activityperiod As Integer = StartPeriod To endPeriod
            ' The column is the offset from StartPeriod, not the period number itself. With
            ' Startcell in column 2 and StartPeriod 3, period 5 lands in column 2 + 5 - 3 = 4.
            count = j + Activityperiod - StartPeriod
            ' Every cell in range is written, zero values included, because there is no zero test
            ' here. The Cumulative figure is divided as a Double, so a Denominator of 0 yields
            ' infinity or NaN rather than an exception.
            Xcel.Cells(i, count).Value = Me.AC(Activityperiod, datatype, PeriodDataType.Cumulative, early) / Denominator
        Next
        ' This guard keeps the range from being built while count is still 0, which would happen
        ' for an empty period span.
        If StartPeriod <= endPeriod Then
            ' A single format call covers the whole span from Startcell to the last written cell.
            ' The format is chosen by datatype.
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same layout and division as PrintACFraction, but reads the Period figure of AC
    ''' instead of the Cumulative one.
    ''' </summary>
    Public Sub PrintACrpFraction(ByVal datatype As valueType, _
                      ByVal early As Boolean, _
                      ByVal Denominator As Double, _
                      ByVal StartPeriod As Integer, _
                      ByVal endPeriod As Integer, _
                      ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer


        ' The inclusive loop places one column per period, starting at Startcell's column. It
        ' writes nothing when endPeriod is below StartPeriod.
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' Each period's own figure is divided by the same Denominator, so a Denominator of 0
            ' yields infinity or NaN in every cell.
            Xcel.Cells(i, count).Value = Me.AC(Activityperiod, datatype, PeriodDataType.Period, early) / Denominator
        Next
        ' Same guard as in PrintACFraction, so an empty span never builds a range ending at column
        ' 0.
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same layout and division as PrintACFraction, but reads the ToComplete figure of AC.
    ''' </summary>
    Public Sub PrintACtcFraction(ByVal datatype As valueType, _
                     ByVal early As Boolean, _
                     ByVal Denominator As Double, _
                     ByVal StartPeriod As Integer, _
                     ByVal endPeriod As Integer, _
                     ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer


        ' Period p is placed at column j + p - StartPeriod, exactly as in the other fraction
        ' methods.
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' Each ToComplete value is divided by Denominator. Nothing is skipped, so zero results
            ' are written as 0.
            Xcel.Cells(i, count).Value = Me.AC(Activityperiod, datatype, PeriodDataType.ToComplete, early) / Denominator
        Next
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Period values of PSP divided by Denominator. PSP takes no early flag, so this method
    ''' has none either.
    ''' </summary>
    Public Sub PrintPSPrpFraction(ByVal datatype As valueType, _
                   ByVal Denominator As Double, _
                   ByVal StartPeriod As Integer, _
                   ByVal endPeriod As Integer, _
                   ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        ' These are the same anchor variables as in the AC fraction methods, and count again ends
        ' at the last written column.
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer

        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' datatype is not passed to PSP. Here it only chooses the format applied after the
            ' loop.
            Xcel.Cells(i, count).Value = Me.PSP(Activityperiod, PeriodDataType.Period) / Denominator
        Next
        ' The guard skips formatting for an empty span, leaving the sheet untouched.
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Period values of ESP divided by Denominator, with the early flag passed through to the
    ''' getter.
    ''' </summary>
    Public Sub PrintesprpFraction(ByVal datatype As valueType, _
                   ByVal early As Boolean, _
                   ByVal Denominator As Double, _
                   ByVal StartPeriod As Integer, _
                   ByVal endPeriod As Integer, _
                   ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        ' Same anchoring as the other fraction methods: row i, with columns counted from j.
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer

        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' ESP receives the early flag but not datatype. datatype only selects the format used
            ' by Misc.FormatRange below.
            Xcel.Cells(i, count).Value = Me.ESP(Activityperiod, PeriodDataType.Period, early) / Denominator
        Next
        ' When StartPeriod exceeds endPeriod, nothing is written and nothing is formatted.
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub

    ''' <summary>
    ''' This and each RP wrapper down to PrintPVARpercentRP fixes PeriodDataType.Period and passes
    ''' its other arguments unchanged to the general method of the same stem. Cell placement and
    ''' formatting are left entirely to that method.
    ''' </summary>
    Public Sub PrintSVRP(ByVal datatype As valueType, _
                              ByVal early As Boolean, _
                              ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintSV(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Period variant of PrintSV2: the arguments are forwarded in the same order, with Period
    ''' inserted after datatype.
    ''' </summary>
    Public Sub PrintSV2RP(ByVal datatype As valueType, _
                      ByVal early As Boolean, _
                      ByVal StartPeriod As Integer, _
                      ByVal endPeriod As Integer, _
                      ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintSV2(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintSVPercent with PeriodDataType.Period placed between datatype and early.
    ''' </summary>
    Public Sub PrintSVPercentRP(ByVal datatype As valueType, _
                            ByVal early As Boolean, _
                            ByVal StartPeriod As Integer, _
                            ByVal endPeriod As Integer, _
                            ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintSVPercent(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Period variant of PrintCV; the wrapper only adds PeriodDataType.Period to the argument list.
    ''' </summary>
    Public Sub PrintCVrp(ByVal datatype As valueType, _
                          ByVal early As Boolean, _
                          ByVal StartPeriod As Integer, _
                          ByVal endPeriod As Integer, _
                          ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintCV(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintCV2 with Period fixed; no value is computed here.
    ''' </summary>
    Public Sub PrintCV2rp(ByVal datatype As valueType, _
                      ByVal early As Boolean, _
                      ByVal StartPeriod As Integer, _
                      ByVal endPeriod As Integer, _
                      ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintCV2(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintCVPercent with Period fixed and the other arguments passed straight
    ''' through.
    ''' </summary>
    Public Sub PrintCVPercentRP(ByVal datatype As valueType, _
                            ByVal early As Boolean, _
                            ByVal StartPeriod As Integer, _
                            ByVal endPeriod As Integer, _
                            ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintCVPercent(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub

    ''' <summary>
    ''' Period variant of PrintSPV, forwarded unchanged apart from the fixed period kind.
    ''' </summary>
    Public Sub PrintSPVrp(ByVal datatype As valueType, _
                                   ByVal early As Boolean, _
                                   ByVal StartPeriod As Integer, _
                                   ByVal endPeriod As Integer, _
                                   ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintSPV(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintSPV2 with PeriodDataType.Period.
    ''' </summary>
    Public Sub PrintSPV2rp(ByVal datatype As valueType, _
                           ByVal early As Boolean, _
                           ByVal StartPeriod As Integer, _
                           ByVal endPeriod As Integer, _
                           ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintSPV2(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintSPVPercent with PeriodDataType.Period.
    ''' </summary>
    Public Sub PrintSPVPercentRP(ByVal datatype As valueType, _
                                ByVal early As Boolean, _
                                ByVal StartPeriod As Integer, _
                                ByVal endPeriod As Integer, _
                                ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintSPVPercent(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Period variant of PrintCPI; the early flag and the period span pass straight through.
    ''' </summary>
    Public Sub PrintCPIrp(ByVal datatype As valueType, _
                   ByVal early As Boolean, _
                   ByVal StartPeriod As Integer, _
                   ByVal endPeriod As Integer, _
                   ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintCPI(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintSPI with the period kind fixed to Period.
    ''' </summary>
    Public Sub PrintSPIrp(ByVal datatype As valueType, _
                          ByVal early As Boolean, _
                          ByVal StartPeriod As Integer, _
                          ByVal endPeriod As Integer, _
                          ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintSPI(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintSRI with the period kind fixed to Period.
    ''' </summary>
    Public Sub PrintSRIrp(ByVal datatype As valueType, _
                      ByVal early As Boolean, _
                      ByVal StartPeriod As Integer, _
                      ByVal endPeriod As Integer, _
                      ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintSRI(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintTCPIbac with PeriodDataType.Period.
    ''' </summary>
    Public Sub PrintTCPIbacRP(ByVal datatype As valueType, _
                 ByVal early As Boolean, _
                 ByVal StartPeriod As Integer, _
                 ByVal endPeriod As Integer, _
                 ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintTCPIbac(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintTCPIeac with PeriodDataType.Period.
    ''' </summary>
    Public Sub PrintTCPIeacRP(ByVal datatype As valueType, _
                    ByVal early As Boolean, _
                    ByVal StartPeriod As Integer, _
                    ByVal endPeriod As Integer, _
                    ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintTCPIeac(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintPercentSpentBAC with the period kind fixed to Period.
    ''' </summary>
    Public Sub PrintPercentSpentBACrp(ByVal datatype As valueType, _
                    ByVal early As Boolean, _
                    ByVal StartPeriod As Integer, _
                    ByVal endPeriod As Integer, _
                    ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintPercentSpentBAC(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintPercentSpentEAC with the period kind fixed to Period.
    ''' </summary>
    Public Sub PrintPercentSpentEACrp(ByVal datatype As valueType, _
                ByVal early As Boolean, _
                ByVal StartPeriod As Integer, _
                ByVal endPeriod As Integer, _
                ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintPercentSpentEAC(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' This wrapper and the ones after it take no datatype, so the forwarded method receives only
    ''' the period kind, the early flag, the span and the start cell.
    ''' </summary>
    Public Sub PrintSPSVrp(ByVal early As Boolean, _
               ByVal StartPeriod As Integer, _
               ByVal endPeriod As Integer, _
               ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintSPSV(PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintSPSVpercent with PeriodDataType.Period and no datatype.
    ''' </summary>
    Public Sub PrintSPSVpercentRP(ByVal early As Boolean, _
               ByVal StartPeriod As Integer, _
               ByVal endPeriod As Integer, _
               ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintSPSVpercent(PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintSPSPI with PeriodDataType.Period and no datatype.
    ''' </summary>
    Public Sub PrintSPSPIrp(ByVal early As Boolean, _
               ByVal StartPeriod As Integer, _
               ByVal endPeriod As Integer, _
               ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintSPSPI(PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
#End Region


    ''' <summary>
    ''' These wrappers sit outside the Print methods region but follow the same pattern: Period is
    ''' fixed, there is no datatype, and the other arguments are forwarded unchanged.
    ''' </summary>
    Public Sub PrintPPrp(ByVal early As Boolean, _
           ByVal StartPeriod As Integer, _
           ByVal endPeriod As Integer, _
           ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintPP(PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintPPpercent with PeriodDataType.Period.
    ''' </summary>
    Public Sub PrintPPpercentRP(ByVal early As Boolean, _
           ByVal StartPeriod As Integer, _
           ByVal endPeriod As Integer, _
           ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintPPpercent(PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintP with PeriodDataType.Period.
    ''' </summary>
    Public Sub PrintPrp(ByVal early As Boolean, _
       ByVal StartPeriod As Integer, _
       ByVal endPeriod As Integer, _
       ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintP(PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintPpercent with PeriodDataType.Period.
    ''' </summary>
    Public Sub PrintPpercentRP(ByVal early As Boolean, _
           ByVal StartPeriod As Integer, _
           ByVal endPeriod As Integer, _
           ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintPpercent(PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintPPI with PeriodDataType.Period.
    ''' </summary>
    Public Sub PrintPPIrp(ByVal early As Boolean, _
          ByVal StartPeriod As Integer, _
          ByVal endPeriod As Integer, _
          ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintPPI(PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintPVAR with PeriodDataType.Period. The flag is spelled Early here but is
    ''' passed on in the same position as early elsewhere.
    ''' </summary>
    Public Sub PrintPVARrp(ByVal Early As Boolean, _
                 ByVal StartPeriod As Integer, _
                 ByVal endPeriod As Integer, _
                 ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintPVAR(PeriodDataType.Period, Early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintPVARpercent with PeriodDataType.Period.
    ''' </summary>
    Public Sub PrintPVARpercentRP(ByVal early As Boolean, _
              ByVal StartPeriod As Integer, _
              ByVal endPeriod As Integer, _
              ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintPVARpercent(PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub




    ''' <summary>
    ''' The moving-average wrappers follow the RP pattern but fix PeriodDataType.MovingAverage,
    ''' leaving the averaging itself to the general method.
    ''' </summary>
    Public Sub PrintEVmovingAverage(ByVal datatype As valueType, _
                                     ByVal early As Boolean, _
                                     ByVal StartPeriod As Integer, _
                                     ByVal endPeriod As Integer, _
                                     ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintEV(datatype, PeriodDataType.MovingAverage, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' PV is called without an early flag, so this wrapper takes none.
    ''' </summary>
    Public Sub PrintPVmovingAverage(ByVal datatype As valueType, _
                                     ByVal StartPeriod As Integer, _
                                     ByVal endPeriod As Integer, _
                                     ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintPV(datatype, PeriodDataType.MovingAverage, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Forwards to PrintAC with MovingAverage fixed and datatype and early passed through.
    ''' </summary>
    Public Sub PrintACmovingAverage(ByVal datatype As valueType, _
                                     ByVal early As Boolean, _
                                     ByVal StartPeriod As Integer, _
                                     ByVal endPeriod As Integer, _
                                     ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintAC(datatype, PeriodDataType.MovingAverage, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' ESP printing takes no datatype, so only the early flag, the span and the start cell are
    ''' forwarded alongside MovingAverage.
    ''' </summary>
    Public Sub PrintESPmovingAverage(ByVal early As Boolean, _
                                 ByVal StartPeriod As Integer, _
                                 ByVal endPeriod As Integer, _
                                 ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintESP(PeriodDataType.MovingAverage, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' Neither datatype nor early is taken, which matches the arguments passed to PrintPSP here.
    ''' </summary>
    Public Sub PrintPSPmovingAverage(ByVal StartPeriod As Integer, _
                                 ByVal endPeriod As Integer, _
                                 ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintPSP(PeriodDataType.MovingAverage, StartPeriod, endPeriod, Startcell)
    End Sub

#Region "Print Average"


    ''' <summary>
    ''' Unlike the fraction methods, a cell whose Average value Misc.isZero treats as zero is left
    ''' unwritten, so it keeps whatever content it already had.
    ''' </summary>
    Public Sub PrintEVaverage(ByVal datatype As valueType, _
                               ByVal early As Boolean, _
                               ByVal StartPeriod As Integer, _
                               ByVal endPeriod As Integer, _
                               ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        ' The loop is inclusive from StartPeriod to endPeriod, with one column per period offset
        ' from Startcell's column.
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' The getter is called once per period and held in value, so the zero test and the
            ' write see the same number.
            Dim value As Double = Me.EV(Activityperiod, datatype, PeriodDataType.Average, early)
            If Not Misc.isZero(value) Then
                Xcel.Cells(i, count).Value = value
            End If

        Next
        ' The format is applied across the full span, including cells that were skipped as zero.
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same skip-on-zero layout as PrintEVaverage, but takes its values from EV2 with
    ''' PeriodDataType.Average.
    ''' </summary>
    Public Sub PrintEV2average(ByVal datatype As valueType, _
                              ByVal early As Boolean, _
                              ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' Each value is read once and reused for both the test and the write.
            Dim value As Double = Me.EV2(Activityperiod, datatype, PeriodDataType.Average, early)
            If Not Misc.isZero(value) Then
                Xcel.Cells(i, count).Value = value
            End If

        Next
        ' Formatting covers every column from Startcell to the last period, written or not.
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Split average: periods up to and including statusperiod show the average to status, and
    ''' later periods show the average from status. With statusperiod 4 and periods 1 to 6, periods
    ''' 1 to 4 use EVavgToStatus and periods 5 to 6 use EVavgFromStatus.
    ''' </summary>
    Public Sub PrintEVsplitAverage(ByVal datatype As valueType, _
                                    ByVal early As Boolean, _
                            ByVal StartPeriod As Integer, _
                            ByVal endPeriod As Integer, _
                            ByVal statusperiod As Integer, _
                            ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' The status period itself falls on the to-status side, and only periods strictly
            ' after it use the from-status average.
            If Activityperiod <= statusperiod Then
                ' EVavgToStatus is evaluated twice for each written cell, once for the zero test
                ' and again for the value.
                If Not Misc.isZero(Me.EVavgToStatus(Activityperiod, statusperiod, datatype, early)) Then
                    Xcel.Cells(i, count).Value = Me.EVavgToStatus(Activityperiod, statusperiod, datatype, early)
                End If
            Else
                ' If statusperiod is below StartPeriod, every period takes this branch. If it is
                ' at or above endPeriod, this branch is never reached.
                If Not Misc.isZero(Me.EVavgFromStatus(Activityperiod, statusperiod, datatype, early)) Then
                    Xcel.Cells(i, count).Value = Me.EVavgFromStatus(Activityperiod, statusperiod, datatype, early)
                End If
            End If

        Next
        ' The format span does not depend on which side of statusperiod a cell fell.
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors PrintEVsplitAverage with the EV2 getters. Periods up to statusperiod use
    ''' EV2avgToStatus, later ones use EV2avgFromStatus, and zero results are left unwritten.
    ''' </summary>
    Public Sub PrintEV2splitAverage(ByVal datatype As valueType, _
                                   ByVal early As Boolean, _
                           ByVal StartPeriod As Integer, _
                           ByVal endPeriod As Integer, _
                           ByVal statusperiod As Integer, _
                           ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' A period equal to statusperiod uses the to-status average.
            If Activityperiod <= statusperiod Then
                If Not Misc.isZero(Me.EV2avgToStatus(Activityperiod, statusperiod, datatype, early)) Then
                    Xcel.Cells(i, count).Value = Me.EV2avgToStatus(Activityperiod, statusperiod, datatype, early)
                End If
            Else
                ' Later periods use the from-status average. With statusperiod 4, period 5 reads
                ' EV2avgFromStatus(5, 4, ...).
                If Not Misc.isZero(Me.EV2avgFromStatus(Activityperiod, statusperiod, datatype, early)) Then
                    Xcel.Cells(i, count).Value = Me.EV2avgFromStatus(Activityperiod, statusperiod, datatype, early)
                End If
            End If

        Next
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Whether a cell is written depends on EVavgVal being nonzero, but the number written
    ''' comes from EVavgVar. A zero variance is therefore still written whenever the average
    ''' value is nonzero, and a nonzero variance is skipped when the average value is zero.
    ''' </summary>
    Public Sub PrintEVAverageVariance(ByVal datatype As valueType, _
                                    ByVal early As Boolean, _
                            ByVal StartPeriod As Integer, _
                            ByVal endPeriod As Integer, _
                            ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        ' There is no statusperiod here: EVavgVal and EVavgVar take only the period, datatype and
        ' early flag.
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' The gate is the average value, not the variance that gets written.
            If Not Misc.isZero(Me.EVavgVal(Activityperiod, datatype, early)) Then
                Xcel.Cells(i, count).Value = Me.EVavgVar(Activityperiod, datatype, early)
            End If

        Next
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same gating as PrintEVAverageVariance: EV2avgVal decides whether a cell is written,
    ''' and EV2avgVar supplies its number.
    ''' </summary>
    Public Sub PrintEV2AverageVariance(ByVal datatype As valueType, _
                                   ByVal early As Boolean, _
                           ByVal StartPeriod As Integer, _
                           ByVal endPeriod As Integer, _
                           ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' A zero EV2avgVal skips the cell even when EV2avgVar is nonzero.
            If Not Misc.isZero(Me.EV2avgVal(Activityperiod, datatype, early)) Then
                Xcel.Cells(i, count).Value = Me.EV2avgVar(Activityperiod, datatype, early)
            End If

        Next
        ' Formatting still spans every period in the range.
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub

    ''' <summary>
    ''' Each cell holds the period value minus the split average that applies to its side of
    ''' statusperiod. If EVrpVal is 120 and the average is 100, the cell gets 20. A period below
    ''' its average gives a negative number.
    ''' </summary>
    Public Sub PrintEVsplitAverageVariance(ByVal datatype As valueType, _
                               ByVal early As Boolean, _
                           ByVal StartPeriod As Integer, _
                           ByVal endPeriod As Integer, _
                           ByVal statusperiod As Integer, _
                           ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' The zero test is on the average, not on the difference. A period exactly equal to
            ' its average therefore still gets a written 0.
            If Activityperiod <= statusperiod Then
                If Not Misc.isZero(Me.EVavgToStatus(Activityperiod, statusperiod, datatype, early)) Then
                    Xcel.Cells(i, count).Value = Me.EVrpVal(Activityperiod, datatype, early) _
                                                - Me.EVavgToStatus(Activityperiod, statusperiod, datatype, early)
                End If
            Else
                ' With statusperiod 4, period 5 writes EVrpVal(5, ...) minus EVavgFromStatus(5, 4,
                ' ...), and the cell is skipped only if that average is zero.
                If Not Misc.isZero(Me.EVavgFromStatus(Activityperiod, statusperiod, datatype, early)) Then
                    Xcel.Cells(i, count).Value = Me.EVrpVal(Activityperiod, datatype, early) _
                                                - Me.EVavgFromStatus(Activityperiod, statusperiod, datatype, early)
                End If

            End If

        Next
        ' The whole span is formatted, including periods skipped because their average was zero.
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors PrintEVsplitAverageVariance with EV2rpVal and the EV2 split averages. Each cell
    ''' holds the period value minus its side's average.
    ''' </summary>
    Public Sub PrintEV2splitAverageVariance(ByVal datatype As valueType, _
                                ByVal early As Boolean, _
                           ByVal StartPeriod As Integer, _
                           ByVal endPeriod As Integer, _
                           ByVal statusperiod As Integer, _
                           ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' Periods up to and including statusperiod are compared with the to-status average.
            If Activityperiod <= statusperiod Then
                If Not Misc.isZero(Me.EV2avgToStatus(Activityperiod, statusperiod, datatype, early)) Then
                    Xcel.Cells(i, count).Value = Me.EV2rpVal(Activityperiod, datatype, early) _
                                                - Me.EV2avgToStatus(Activityperiod, statusperiod, datatype, early)
                End If
            Else
                ' After statusperiod, the difference is taken from the from-status average. A zero
                ' average leaves the cell unwritten.
                If Not Misc.isZero(Me.EV2avgFromStatus(Activityperiod, statusperiod, datatype, early)) Then
                    Xcel.Cells(i, count).Value = Me.EV2rpVal(Activityperiod, datatype, early) _
                                                - Me.EV2avgFromStatus(Activityperiod, statusperiod, datatype, early)
                End If

            End If

        Next
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' PV is read without an early flag, so this method has none. Otherwise it behaves as
    ''' PrintEVaverage, writing nonzero Average values only.
    ''' </summary>
    Public Sub PrintPVaverage(ByVal datatype As valueType, _
                              ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' Read once, so the test and the write agree.
            Dim value As Double = Me.PV(Activityperiod, datatype, PeriodDataType.Average)
            If Not Misc.isZero(value) Then
                Xcel.Cells(i, count).Value = value
            End If

        Next
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Same as PrintPVaverage, with PV2 as the source.
    ''' </summary>
    Public Sub PrintPV2average(ByVal datatype As valueType, _
                                 ByVal StartPeriod As Integer, _
                                 ByVal endPeriod As Integer, _
                                 ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' A zero PV2 average leaves the cell unwritten and its old content in place.
            Dim value As Double = Me.PV2(Activityperiod, datatype, PeriodDataType.Average)
            If Not Misc.isZero(value) Then
                Xcel.Cells(i, count).Value = value
            End If

        Next
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub

    ''' <summary>
    ''' Splits like PrintEVsplitAverage, but without an early flag. Periods at or before
    ''' statusperiod use PVavgToStatus, later ones use PVavgFromStatus.
    ''' </summary>
    Public Sub PrintPVsplitAverage(ByVal datatype As valueType, _
                                   ByVal StartPeriod As Integer, _
                           ByVal endPeriod As Integer, _
                           ByVal statusperiod As Integer, _
                           ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' If statusperiod is below StartPeriod, every period uses the from-status average. If
            ' it is at or above endPeriod, every period uses the to-status average.
            If Activityperiod <= statusperiod Then
                If Not Misc.isZero(Me.PVavgToStatus(Activityperiod, statusperiod, datatype)) Then
                    Xcel.Cells(i, count).Value = Me.PVavgToStatus(Activityperiod, statusperiod, datatype)
                End If
            Else
                ' Each PVavgFromStatus call is made twice when the value is nonzero: once to test
                ' and once to write.
                If Not Misc.isZero(Me.PVavgFromStatus(Activityperiod, statusperiod, datatype)) Then
                    Xcel.Cells(i, count).Value = Me.PVavgFromStatus(Activityperiod, statusperiod, datatype)
                End If

            End If

        Next
        ' The format covers the span regardless of how many cells were written.
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Same as PrintPVsplitAverage, with the PV2 to-status and from-status averages.
    ''' </summary>
    Public Sub PrintPV2splitAverage(ByVal datatype As valueType, _
                               ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal statusperiod As Integer, _
                       ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim j As Integer = Startcell.Column
        Dim i As Integer = Startcell.Row
        Dim Xcel As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim count As Integer
        For Activityperiod As Integer = StartPeriod To endPeriod
            count = j + Activityperiod - StartPeriod
            ' statusperiod itself belongs to the to-status side, as in the other split methods.
            If Activityperiod <= statusperiod Then
                If Not Misc.isZero(Me.PV2avgToStatus(Activityperiod, statusperiod, datatype)) Then
                    Xcel.Cells(i, count).Value = Me.PV2avgToStatus(Activityperiod, statusperiod, datatype)
                End If
            Else
                If Not Misc.isZero(Me.PV2avgFromStatus(Activityperiod, statusperiod, datatype)) Then
                    Xcel.Cells(i, count).Value = Me.PV2avgFromStatus(Activityperiod, statusperiod, datatype)
                End If

            End If

        Next
        ' An empty span skips formatting, since count would still be 0.
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(Xcel.Range(Startcell, Xcel.Cells(i, count)), datatype)
        End If
    End Sub
#End Region

End Class
