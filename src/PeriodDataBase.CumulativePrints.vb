' Writes period-by-period measures from the class into one worksheet row, one column per period,
' beginning at a cell the caller supplies, and then formats the span that was written. Some
' methods do the work themselves. They read the row, column and sheet from the start cell, loop
' from StartPeriod to endPeriod calling one of the class's per-period value functions, and finish
' with FormatRange. The rest are thin wrappers that forward to overloads taking a PeriodDataType,
' passing Cumulative in the first region and Period in the second, with the early flag and period
' range unchanged. Cells are written before formatting, and formatting runs only when the period
' range is non-empty.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Partial Friend Class PeriodDataBase
#Region "  Excel Printing "
    ''' <summary>
    ''' Writes PAC(i) for each period into a row that starts at Startcell. Periods map to columns by
    ''' their offset from StartPeriod, so with Startcell at C5 (column 3) and periods 4 to 6 the
    ''' values land in C5, D5 and E5. The span is then formatted as cost.
    ''' </summary>
    Public Sub PrintPAC(ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        ' LastCol holds the column of the most recent write. It is assigned only inside the loop,
        ' so it stays at its default of 0 when StartPeriod is greater than endPeriod.
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        ' Range.Row and Range.Column give the top-left cell, so a multi-cell Startcell is treated
        ' as its first cell.
        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        ' A Range's Parent is the worksheet that holds it. Parent is typed as Object, so this
        ' implicit conversion to Worksheet depends on Option Strict being off.
        CurrentSheet = Startcell.Parent

        ' Period i goes to column CurrentCol + (i - StartPeriod). The first period therefore lands
        ' in Startcell itself, and each later period sits one column further right.
        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            ' PAC takes only the period index, so no early flag or PeriodDataType affects this
            ' row. Each cell is written by its own Cells call.
            CurrentSheet.Cells(CurrentRow, LastCol).Value = PAC(i)
        Next i
        ' The guard is needed because an empty period range leaves LastCol at 0, and column 0 is
        ' not a worksheet column. With periods 4 to 6 from C5, the formatted range is C5:E5.
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), valueType.typeCost)

    End Sub


    ''' <summary>
    ''' Uses the same column layout as PrintPAC, but writes PACpercent(i) and formats the row as a
    ''' percentage instead of a cost.
    ''' </summary>
    Public Sub PrintPACpercent(ByVal StartPeriod As Integer, _
                               ByVal endPeriod As Integer, _
                               ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            CurrentSheet.Cells(CurrentRow, LastCol).Value = PACpercent(i)

        Next i
        ' The format is fixed to typePercent here, and this method has no parameter that changes
        ' it.
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), valueType.typePercent)

    End Sub


    ''' <summary>
    ''' Prints PVAC(i) across the row using the same start-cell offset scheme, and formats the
    ''' written span as cost. Like PrintPAC, it passes nothing but the period to the value function.
    ''' </summary>
    Public Sub PrintPVAC(ByVal StartPeriod As Integer, _
                         ByVal endPeriod As Integer, _
                         ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            CurrentSheet.Cells(CurrentRow, LastCol).Value = PVAC(i)

        Next i
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), valueType.typeCost)

    End Sub


    ''' <summary>
    ''' Percentage counterpart of PrintPVAC: takes values from PVACpercent(i) and formats them with
    ''' typePercent. An empty period range writes nothing and skips formatting.
    ''' </summary>
    Public Sub PrintPVACpercent(ByVal StartPeriod As Integer, _
                                ByVal endPeriod As Integer, _
                                ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            CurrentSheet.Cells(CurrentRow, LastCol).Value = PVACpercent(i)

        Next i
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), valueType.typePercent)


    End Sub


    ''' <summary>
    ''' Cumulative entry point that forwards to the overload taking a PeriodDataType, fixed to
    ''' Cumulative. PrintPercentCompleteBACrp in the second region calls that same overload with
    ''' Period, so both rows share one implementation and differ only in that argument.
    ''' </summary>
    Public Sub PrintPercentCompleteBAC(ByVal datatype As valueType, _
                                     ByVal early As Boolean, _
                                     ByVal StartPeriod As Integer, _
                                     ByVal endPeriod As Integer, _
                                     ByVal Startcell As Excel.Range)

        ' Overload resolution picks the six-argument version because of the extra PeriodDataType
        ' argument. If that argument were dropped, the call would match this method again and
        ' recurse without end.
        PrintPercentCompleteBAC(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)

    End Sub
    ''' <summary>
    ''' Forwards to its own six-argument PrintPercentCompleteBAC2 overload, which is a separate
    ''' method from the PrintPercentCompleteBAC target above. A change to one target does not carry
    ''' over to the other.
    ''' </summary>
    Public Sub PrintPercentCompleteBAC2(ByVal datatype As valueType, _
                                     ByVal early As Boolean, _
                                     ByVal StartPeriod As Integer, _
                                     ByVal endPeriod As Integer, _
                                     ByVal Startcell As Excel.Range)

        PrintPercentCompleteBAC2(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)

    End Sub


    ''' <summary>
    ''' Follows the same forwarding pattern for the EAC-based percentage, fixed to Cumulative.
    ''' PrintPercentCompleteEACrp reaches the same target with Period.
    ''' </summary>
    Public Sub PrintPercentCompleteEAC(ByVal datatype As valueType, _
                                      ByVal early As Boolean, _
                                      ByVal StartPeriod As Integer, _
                                      ByVal endPeriod As Integer, _
                                      ByVal Startcell As Excel.Range)

        PrintPercentCompleteEAC(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)

    End Sub
    ''' <summary>
    ''' Takes no valueType parameter, so the target overload receives only the PeriodDataType, the
    ''' early flag and the layout arguments.
    ''' </summary>
    Public Sub PrintPercentCompleteSP(ByVal early As Boolean, _
                                         ByVal StartPeriod As Integer, _
                                         ByVal endPeriod As Integer, _
                                         ByVal Startcell As Excel.Range)
        PrintPercentCompleteSP(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)

    End Sub


    ''' <summary>
    ''' PrintEV and PrintEV2 forward to different six-argument overloads. Both pass the caller's
    ''' datatype and early flag through, with Cumulative added.
    ''' </summary>
    Public Sub PrintEV(ByVal datatype As valueType, _
                       ByVal early As Boolean, _
                       ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal Startcell As Excel.Range)
        PrintEV(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintEV2(ByVal datatype As valueType, _
                      ByVal early As Boolean, _
                      ByVal StartPeriod As Integer, _
                      ByVal endPeriod As Integer, _
                      ByVal Startcell As Excel.Range)
        PrintEV2(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub


    ''' <summary>
    ''' The PV wrappers take no early flag, so none is passed to the target. PrintAC and PrintEV, by
    ''' contrast, pass early through.
    ''' </summary>
    Public Sub PrintPV(ByVal datatype As valueType, _
                       ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal Startcell As Excel.Range)
        PrintPV(datatype, PeriodDataBase.PeriodDataType.Cumulative, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintPV2(ByVal datatype As valueType, _
                        ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)
        PrintPV2(datatype, PeriodDataBase.PeriodDataType.Cumulative, StartPeriod, endPeriod, Startcell)
    End Sub


    ''' <summary>
    ''' Forwards the caller's datatype and early flag with Cumulative. PrintACrp reaches the same
    ''' target with Period.
    ''' </summary>
    Public Sub PrintAC(ByVal datatype As valueType, _
                       ByVal early As Boolean, _
                       ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal Startcell As Excel.Range)

        PrintAC(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)

    End Sub
    ''' <summary>
    ''' PrintESP passes the early flag but no valueType, and PrintPSP below passes neither. Each
    ''' target overload gets only the period type and the layout arguments.
    ''' </summary>
    Public Sub PrintESP(ByVal early As Boolean, _
                        ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)
        PrintESP(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintPSP(ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)
        PrintPSP(PeriodDataBase.PeriodDataType.Cumulative, StartPeriod, endPeriod, Startcell)
    End Sub


    ''' <summary>
    ''' The percentage wrappers hand the caller's datatype on unchanged. Whatever format the row
    ''' ends up with is decided by the target overload, not here.
    ''' </summary>
    Public Sub PrintPVpercent(ByVal datatype As valueType, _
                              ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Excel.Range)

        PrintPVpercent(datatype, PeriodDataBase.PeriodDataType.Cumulative, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintPV2percent(ByVal datatype As valueType, _
                               ByVal StartPeriod As Integer, _
                               ByVal endPeriod As Integer, _
                               ByVal Startcell As Excel.Range)

        PrintPV2percent(datatype, PeriodDataBase.PeriodDataType.Cumulative, StartPeriod, endPeriod, Startcell)
    End Sub


    ''' <summary>
    ''' Passes the early flag through, whereas the PV percentage wrappers above have none.
    ''' </summary>
    Public Sub PrintEVpercent(ByVal datatype As valueType, _
                              ByVal early As Boolean, _
                              ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Excel.Range)
        PrintEVpercent(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub


    ''' <summary>
    ''' Forwards to the same overload that PrintACpercentRP calls with Period.
    ''' </summary>
    Public Sub PrintACpercent(ByVal datatype As valueType, _
                              ByVal early As Boolean, _
                              ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Excel.Range)

        PrintACpercent(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub

    ''' <summary>
    ''' Takes no datatype or early flag, so only the period type and layout reach the target.
    ''' </summary>
    Public Sub PrintPSPpercent(ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Excel.Range)

        PrintPSPpercent(PeriodDataBase.PeriodDataType.Cumulative, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintESPpercent(ByVal early As Boolean, _
                               ByVal StartPeriod As Integer, _
                               ByVal endPeriod As Integer, _
                               ByVal Startcell As Excel.Range)
        PrintESPpercent(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub


    ''' <summary>
    ''' Writes BTC(i, datatype, early) for each period. Unlike the fixed-format printers above, it
    ''' formats the span with the caller's datatype, so the value type used for the calculation also
    ''' decides how the cells are displayed.
    ''' </summary>
    Public Sub PrintBTC(ByVal datatype As valueType, _
                        ByVal early As Boolean, _
                        ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            ' BTC takes no PeriodDataType, so the Cumulative/Period split used by the wrappers
            ' does not apply to this row.
            CurrentSheet.Cells(CurrentRow, LastCol).Value = BTC(i, datatype, early)

        Next i
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), datatype)

    End Sub


    ''' <summary>
    ''' Follows the same pattern as PrintBTC, but with ETC(i, datatype, early). The caller's
    ''' datatype picks both the values and the cell format.
    ''' </summary>
    Public Sub PrintETC(ByVal datatype As valueType, _
                        ByVal early As Boolean, _
                        ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            CurrentSheet.Cells(CurrentRow, LastCol).Value = ETC(i, datatype, early)

        Next i
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), datatype)

    End Sub


    ''' <summary>
    ''' Has no datatype parameter: it prints SPTC(i, early) and always formats the row as cost.
    ''' </summary>
    Public Sub PrintSPTC(ByVal early As Boolean, _
                         ByVal StartPeriod As Integer, _
                         ByVal endPeriod As Integer, _
                         ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            CurrentSheet.Cells(CurrentRow, LastCol).Value = SPTC(i, early)

        Next i
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), valueType.typeCost)

    End Sub


    ''' <summary>
    ''' PrintSV, PrintSV2 and PrintSVPercent each forward to a separate overload with Cumulative.
    ''' The Percent variant still receives the caller's datatype.
    ''' </summary>
    Public Sub PrintSV(ByVal datatype As valueType, _
                       ByVal early As Boolean, _
                       ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal Startcell As Excel.Range)
        PrintSV(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)

    End Sub
    ''' <summary>
    ''' Its target is a different overload from PrintSV's, though it has the same parameter list
    ''' apart from the PeriodDataType.
    ''' </summary>
    Public Sub PrintSV2(ByVal datatype As valueType, _
                      ByVal early As Boolean, _
                      ByVal StartPeriod As Integer, _
                      ByVal endPeriod As Integer, _
                      ByVal Startcell As Excel.Range)
        PrintSV2(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)

    End Sub

    ''' <summary>
    ''' Passes the caller's datatype even though the name suggests a percentage. The format is
    ''' chosen by the target overload.
    ''' </summary>
    Public Sub PrintSVPercent(ByVal datatype As valueType, _
                              ByVal early As Boolean, _
                              ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Excel.Range)
        PrintSVPercent(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub


    ''' <summary>
    ''' The CV wrappers mirror the SV ones: three forwarders, each fixed to Cumulative, with
    ''' datatype and early passed through.
    ''' </summary>
    Public Sub PrintCV(ByVal datatype As valueType, _
                       ByVal early As Boolean, _
                       ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal Startcell As Excel.Range)
        PrintCV(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintCV2(ByVal datatype As valueType, _
                        ByVal early As Boolean, _
                        ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)
        PrintCV2(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub

    Public Sub PrintCVPercent(ByVal datatype As valueType, _
                              ByVal early As Boolean, _
                              ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Excel.Range)
        PrintCVPercent(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub

    ''' <summary>
    ''' The SPV wrappers follow the same three-way forwarding as SV and CV.
    ''' </summary>
    Public Sub PrintSPV(ByVal datatype As valueType, _
                       ByVal early As Boolean, _
                       ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal Startcell As Excel.Range)
        PrintSPV(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintSPV2(ByVal datatype As valueType, _
                        ByVal early As Boolean, _
                        ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)
        PrintSPV2(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub


    Public Sub PrintSPVPercent(ByVal datatype As valueType, _
                              ByVal early As Boolean, _
                              ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Excel.Range)
        PrintSPVPercent(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub


    ''' <summary>
    ''' The index wrappers for CPI, SPI and SRI forward in the same way. None of them sets a format
    ''' here, so formatting is left to each target overload.
    ''' </summary>
    Public Sub PrintCPI(ByVal datatype As valueType, _
                        ByVal early As Boolean, _
                        ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)
        PrintCPI(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
  
    Public Sub PrintSPI(ByVal datatype As valueType, _
                        ByVal early As Boolean, _
                        ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)
        PrintSPI(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub

    Public Sub PrintSRI(ByVal datatype As valueType, _
                        ByVal early As Boolean, _
                        ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)
        PrintSRI(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub


    ''' <summary>
    ''' The TCPI wrappers, one BAC-based and one EAC-based, pass datatype and early with Cumulative.
    ''' </summary>
    Public Sub PrintTCPIbac(ByVal datatype As valueType, _
                             ByVal early As Boolean, _
                             ByVal StartPeriod As Integer, _
                             ByVal endPeriod As Integer, _
                             ByVal Startcell As Excel.Range)
        PrintTCPIbac(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub


    Public Sub PrintTCPIeac(ByVal datatype As valueType, _
                             ByVal early As Boolean, _
                             ByVal StartPeriod As Integer, _
                             ByVal endPeriod As Integer, _
                             ByVal Startcell As Excel.Range)
        PrintTCPIeac(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub

    ''' <summary>
    ''' The percent-spent wrappers for BAC and EAC use the same forwarding with Cumulative.
    ''' </summary>
    Public Sub PrintPercentSpentBAC(ByVal datatype As valueType, _
                                    ByVal early As Boolean, _
                                    ByVal StartPeriod As Integer, _
                                    ByVal endPeriod As Integer, _
                                    ByVal Startcell As Excel.Range)
        PrintPercentSpentBAC(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub

    Public Sub PrintPercentSpentEAC(ByVal datatype As valueType, _
                           ByVal early As Boolean, _
                           ByVal StartPeriod As Integer, _
                           ByVal endPeriod As Integer, _
                           ByVal Startcell As Excel.Range)
        PrintPercentSpentEAC(datatype, PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub

    ''' <summary>
    ''' Computes SC with the caller's datatype but always formats the row as typeIndex. Here
    ''' datatype affects the values, not how they are displayed, unlike PrintBTC and PrintETC.
    ''' </summary>
    Public Sub PrintSC(ByVal datatype As valueType, _
                   ByVal early As Boolean, _
                   ByVal StartPeriod As Integer, _
                   ByVal endPeriod As Integer, _
                   ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            ' SC is called once per period with the same datatype and early flag, and the result
            ' is written directly.
            CurrentSheet.Cells(CurrentRow, LastCol).Value = SC(i, datatype, early)

        Next i
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), valueType.typeIndex)

    End Sub

    ''' <summary>
    ''' The SPSV wrappers take only early and the layout arguments, with no valueType, and fix the
    ''' period type to Cumulative.
    ''' </summary>
    Public Sub PrintSPSV(ByVal early As Boolean, _
                     ByVal StartPeriod As Integer, _
                     ByVal endPeriod As Integer, _
                     ByVal Startcell As Excel.Range)
        PrintSPSV(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)

    End Sub
    Public Sub PrintSPSVpercent(ByVal early As Boolean, _
                     ByVal StartPeriod As Integer, _
                     ByVal endPeriod As Integer, _
                     ByVal Startcell As Excel.Range)
        PrintSPSVpercent(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)

    End Sub


    ''' <summary>
    ''' Forwards with Cumulative. There is no datatype, so the target chooses the value type itself.
    ''' </summary>
    Public Sub PrintSPSPI(ByVal early As Boolean, _
                   ByVal StartPeriod As Integer, _
                   ByVal endPeriod As Integer, _
                   ByVal Startcell As Excel.Range)
        PrintSPSPI(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)

    End Sub


    ''' <summary>
    ''' PrintPP, PrintPPpercent, PrintP, PrintPpercent and PrintPPI all forward early and the layout
    ''' arguments with Cumulative, and none takes a datatype.
    ''' </summary>
    Public Sub PrintPP(ByVal early As Boolean, _
                       ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal Startcell As Excel.Range)
        PrintPP(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintPPpercent(ByVal early As Boolean, _
                       ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal Startcell As Excel.Range)
        PrintPPpercent(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub


    Public Sub PrintP(ByVal early As Boolean, _
                  ByVal StartPeriod As Integer, _
                  ByVal endPeriod As Integer, _
                  ByVal Startcell As Excel.Range)
        PrintP(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub

    Public Sub PrintPpercent(ByVal early As Boolean, _
                  ByVal StartPeriod As Integer, _
                  ByVal endPeriod As Integer, _
                  ByVal Startcell As Excel.Range)
        PrintPpercent(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub

    Public Sub PrintPPI(ByVal early As Boolean, _
                        ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)
        PrintPPI(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' <summary>
    ''' The parameter is spelled Early here. Visual Basic names are case-insensitive, so it behaves
    ''' like early elsewhere.
    ''' </summary>
    Public Sub PrintPVAR(ByVal Early As Boolean, _
                        ByVal StartPeriod As Integer, _
                        ByVal endPeriod As Integer, _
                        ByVal Startcell As Excel.Range)
        PrintPVAR(PeriodDataBase.PeriodDataType.Cumulative, Early, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintPVARpercent(ByVal early As Boolean, _
                          ByVal StartPeriod As Integer, _
                          ByVal endPeriod As Integer, _
                          ByVal Startcell As Excel.Range)
        PrintPVARpercent(PeriodDataBase.PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub


    ''' <summary>
    ''' Passes interest, together with the period and early flag, to PresentValue. interest comes
    ''' before Startcell in this signature but second in the PresentValue call, so positional
    ''' callers must follow this parameter order.
    ''' </summary>
    Public Sub PrintPresentValue(ByVal early As Boolean, _
                                 ByVal StartPeriod As Integer, _
                                 ByVal endPeriod As Integer, _
                                 ByVal interest As Double, _
                                 ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            ' The same interest value is used for every period in the row. The span is formatted
            ' as cost whatever the rate.
            CurrentSheet.Cells(CurrentRow, LastCol).Value = PresentValue(i, interest, early)

        Next i
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), valueType.typeCost)

    End Sub


    ''' <summary>
    ''' Has the same layout and parameter order as PrintPresentValue, but takes values from NPV(i,
    ''' interest, early).
    ''' </summary>
    Public Sub PrintNPV(ByVal early As Boolean, _
                     ByVal StartPeriod As Integer, _
                     ByVal endPeriod As Integer, _
                     ByVal interest As Double, _
                     ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            ' Each column gets NPV for that period index with the shared interest rate and early
            ' flag.
            CurrentSheet.Cells(CurrentRow, LastCol).Value = NPV(i, interest, early)

        Next i
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), valueType.typeCost)

    End Sub


    ''' <summary>
    ''' Prints a per-period IRR as a percentage. It writes a cell only when that period has positive
    ''' cumulative ESP and positive cumulative cost AC, and writes the text N/A when the rate comes
    ''' back infinite.
    ''' </summary>
    Public Sub PrintIRR(ByVal early As Boolean, _
                         ByVal StartPeriod As Integer, _
                         ByVal endPeriod As Integer, _
                         ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet
        ' This local IRR shadows the method of the same name inside this sub, which is why the
        ' call below goes through Me.IRR.
        Dim IRR As Double

        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            ' If either value is not positive, the cell is left untouched and keeps whatever it
            ' held before. Visual Basic's And evaluates both sides, so AC is computed even when
            ' ESP fails. The check always uses Cumulative and typeCost, whatever settings the
            ' caller uses.
            If ESP(i, PeriodDataBase.PeriodDataType.Cumulative, early) > 0 And AC(i, valueType.typeCost, PeriodDataBase.PeriodDataType.Cumulative, early) > 0 Then
                IRR = Me.IRR(i, early)
                ' An infinite result is written as N/A rather than a number, so the row can mix
                ' numbers and text.
                If Not Double.IsInfinity(IRR) Then
                    CurrentSheet.Cells(CurrentRow, LastCol).Value = IRR
                Else
                    CurrentSheet.Cells(CurrentRow, LastCol).Value = "N/A"
                End If
            End If
        Next i
        ' LastCol advances on every pass, so the percent format covers every column from Startcell
        ' to the last period, including skipped ones. For example, periods 1 to 3 from B2, with
        ' period 1 skipped, still format B2:D2.
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), valueType.typePercent)

    End Sub
#End Region
#Region " Excel Printing. Sub period type"
    ''' <summary>
    ''' Period versions: each rp wrapper passes PeriodDataType.Period to the same overload its
    ''' cumulative twin in the first region uses, so the two rows differ only in that argument.
    ''' </summary>
    Public Sub PrintPercentCompleteBACrp(ByVal datatype As valueType, _
                               ByVal early As Boolean, _
                               ByVal StartPeriod As Integer, _
                               ByVal endPeriod As Integer, _
                               ByVal Startcell As Excel.Range)
        PrintPercentCompleteBAC(datatype, PeriodDataBase.PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub

    ''' <summary>
    ''' Forwards the EAC-based percentage with Period, sharing its target with
    ''' PrintPercentCompleteEAC.
    ''' </summary>
    Public Sub PrintPercentCompleteEACrp(ByVal datatype As valueType, _
                              ByVal early As Boolean, _
                              ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Excel.Range)
        PrintPercentCompleteEAC(datatype, PeriodDataBase.PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub

    ''' <summary>
    ''' Has no datatype, like its cumulative twin. Only the period type differs.
    ''' </summary>
    Public Sub PrintPercentCompleteSPrp(ByVal early As Boolean, _
                                              ByVal StartPeriod As Integer, _
                                              ByVal endPeriod As Integer, _
                                              ByVal Startcell As Excel.Range)
        PrintPercentCompleteSP(PeriodDataBase.PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)

    End Sub

    ''' <summary>
    ''' PrintEVrp and PrintEV2rp reach the same two distinct overloads as PrintEV and PrintEV2, now
    ''' with Period.
    ''' </summary>
    Public Sub PrintEVrp(ByVal datatype As valueType, _
                       ByVal early As Boolean, _
                       ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal Startcell As Excel.Range)
        PrintEV(datatype, PeriodDataBase.PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)

    End Sub
    Public Sub PrintEV2rp(ByVal datatype As valueType, _
                      ByVal early As Boolean, _
                      ByVal StartPeriod As Integer, _
                      ByVal endPeriod As Integer, _
                      ByVal Startcell As Excel.Range)
        PrintEV2(datatype, PeriodDataBase.PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)

    End Sub


    ''' <summary>
    ''' The PV Period wrappers again take no early flag.
    ''' </summary>
    Public Sub PrintPVrp(ByVal datatype As valueType, _
                       ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal Startcell As Excel.Range)
        PrintPV(datatype, PeriodDataBase.PeriodDataType.Period, StartPeriod, endPeriod, Startcell)

    End Sub
    Public Sub PrintPV2rp(ByVal datatype As valueType, _
                    ByVal StartPeriod As Integer, _
                    ByVal endPeriod As Integer, _
                    ByVal Startcell As Excel.Range)
        PrintPV2(datatype, PeriodDataBase.PeriodDataType.Period, StartPeriod, endPeriod, Startcell)

    End Sub


    ''' <summary>
    ''' Forwards datatype and early with Period, sharing its target with PrintAC.
    ''' </summary>
    Public Sub PrintACrp(ByVal datatype As valueType, _
                       ByVal early As Boolean, _
                       ByVal StartPeriod As Integer, _
                       ByVal endPeriod As Integer, _
                       ByVal Startcell As Excel.Range)
        PrintAC(datatype, PeriodDataBase.PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub

    ''' <summary>
    ''' PrintESPrp passes early but no datatype, and PrintPSPrp passes neither, matching their
    ''' cumulative twins.
    ''' </summary>
    Public Sub PrintESPrp(ByVal early As Boolean, _
                     ByVal StartPeriod As Integer, _
                     ByVal endPeriod As Integer, _
                     ByVal Startcell As Excel.Range)
        PrintESP(PeriodDataBase.PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)

    End Sub
    Public Sub PrintPSPrp(ByVal StartPeriod As Integer, _
                  ByVal endPeriod As Integer, _
                  ByVal Startcell As Excel.Range)
        PrintPSP(PeriodDataBase.PeriodDataType.Period, StartPeriod, endPeriod, Startcell)
    End Sub


    ''' <summary>
    ''' The Period percentage wrappers pass datatype, and early where their targets accept it. The
    ''' format is decided by each target.
    ''' </summary>
    Public Sub PrintPVpercentRP(ByVal datatype As valueType, _
                              ByVal StartPeriod As Integer, _
                              ByVal endPeriod As Integer, _
                              ByVal Startcell As Excel.Range)
        PrintPVpercent(datatype, PeriodDataBase.PeriodDataType.Period, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintEVpercentRP(ByVal datatype As valueType, _
                           ByVal early As Boolean, _
                           ByVal StartPeriod As Integer, _
                           ByVal endPeriod As Integer, _
                           ByVal Startcell As Excel.Range)
        PrintEVpercent(datatype, PeriodDataBase.PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub

    ''' <summary>
    ''' Has the same target as PrintACpercent, differing only in the Period argument.
    ''' </summary>
    Public Sub PrintACpercentRP(ByVal datatype As valueType, _
                               ByVal early As Boolean, _
                               ByVal StartPeriod As Integer, _
                               ByVal endPeriod As Integer, _
                               ByVal Startcell As Excel.Range)

        PrintACpercent(datatype, PeriodDataBase.PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)

    End Sub
    Public Sub PrintPSPpercentRP(ByVal StartPeriod As Integer, _
                            ByVal endPeriod As Integer, _
                            ByVal Startcell As Excel.Range)
        PrintPSPpercent(PeriodDataBase.PeriodDataType.Period, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintESPpercentRP(ByVal early As Boolean, _
                               ByVal StartPeriod As Integer, _
                               ByVal endPeriod As Integer, _
                               ByVal Startcell As Excel.Range)

        PrintESPpercent(PeriodDataBase.PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)

    End Sub
    ''' <summary>
    ''' Divides each period's PV by the caller's Denominator before writing it. For example, a
    ''' period value of 250 with Denominator 1000 writes 0.25. The format comes from datatype, not
    ''' typePercent, so these fractions appear in whatever format datatype selects.
    ''' </summary>
    Public Sub PrintPVrpFraction(ByVal datatype As valueType, _
                                ByVal Denominator As Double, _
                                ByVal StartPeriod As Integer, _
                                ByVal endPeriod As Integer, _
                                ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            ' PV is always read as Period data here, and the same Denominator scales every column.
            CurrentSheet.Cells(CurrentRow, LastCol).Value = PV(i, datatype, PeriodDataBase.PeriodDataType.Period) / Denominator

        Next i
        ' Uses the caller's datatype as the format, as PrintBTC does, rather than a fixed type.
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), datatype)

    End Sub
    ''' <summary>
    ''' Counterpart of PrintVrpFraction for EV, with the early flag forwarded. Denominator comes
    ''' before the period range in this signature, so positional callers must place it there.
    ''' </summary>
    Public Sub PrintEVrpFraction(ByVal datatype As valueType, _
                               ByVal early As Boolean, _
                               ByVal Denominator As Double, _
                                ByVal StartPeriod As Integer, _
                                ByVal endPeriod As Integer, _
                                ByVal Startcell As Excel.Range)

        Dim CurrentRow As Integer
        Dim CurrentCol As Integer
        Dim LastCol As Integer
        Dim CurrentSheet As Excel.Worksheet


        CurrentCol = Startcell.Column
        CurrentRow = Startcell.Row
        CurrentSheet = Startcell.Parent

        For i As Integer = StartPeriod To endPeriod
            LastCol = CurrentCol + i - StartPeriod
            ' EV is read as Period data with the caller's datatype and early flag, then divided by
            ' the fixed Denominator. For example, 400 over 800 writes 0.5.
            CurrentSheet.Cells(CurrentRow, LastCol).Value = EV(i, datatype, PeriodDataBase.PeriodDataType.Period, early) / Denominator

        Next i
        ' The span is formatted with the caller's datatype and skipped when StartPeriod is greater
        ' than endPeriod, as in the other printers.
        If StartPeriod <= endPeriod Then FormatRange(CurrentSheet.Range(Startcell, CurrentSheet.Cells(CurrentRow, LastCol)), datatype)

    End Sub
#End Region
End Class
