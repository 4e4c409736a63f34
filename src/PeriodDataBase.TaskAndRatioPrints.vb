' Writes per-period project measures into an Excel worksheet as one horizontal row, one cell per
' period, then applies a number format to the block it wrote. Nearly every routine follows the
' same pattern. It takes the row, column and sheet from the start cell, loops from the first to
' the last period calling a calculation of this class for each period, and places each result in
' the column offset by how far that period is from the first. The written span is formatted only
' when at least one period was written. Task counts and densities take only a period, while the
' earned-value measures also pass a data format and an early flag straight through to their
' calculation. A single-cell variation print and a group of overridable prints that do nothing at
' this level complete the class part.
Imports Excel = Microsoft.Office.Interop.Excel

Partial Friend Class PeriodDataBase

#Region "prints"

    ''' <summary>
    ''' Writes SPSVpercent for each period along the row of Startcell and formats the row as a
    ''' percent. The single-measure prints below repeat this layout exactly and differ only in the
    ''' calculation they call and the format they apply, so a change to the layout has to be made in
    ''' each of them.
    ''' </summary>
    Protected Sub PrintSPSVpercent(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        ' Range.Parent returns the worksheet that owns the start cell, so the output lands on that
        ' cell's own sheet whichever sheet is active.
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ' StartPeriod maps to the start column, and each later period moves one column to the
            ' right. For example, with Startcell at C5 (column 3) and periods 4 to 7, the columns
            ' are 3+4-4=3 through 3+7-4=6, so the values fill C5:F5.
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = SPSVpercent(period, dataFormat, early)
        Next period
        ' If StartPeriod is greater than endPeriod the loop never runs and ProjectColumn keeps its
        ' initial 0. Without this check the format range would run from Startcell to column 0
        ' instead of ending at a written cell. With it, an empty span writes nothing and formats
        ' nothing.
        If StartPeriod <= endPeriod Then
            ' The whole block is formatted once, after all values are in. The value ProjectColumn
            ' holds after the last pass is the right-hand edge of that block.
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typePercent)
        End If
    End Sub
    ''' <summary>
    ''' Same row layout as the percent print, but SPSPI results get the index format rather than the
    ''' percent format.
    ''' </summary>
    Protected Sub PrintSPSPI(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            ' dataFormat and early are not interpreted here; they are handed unchanged to SPSPI
            ' for every period.
            wksht.Cells(Row, ProjectColumn).value = SPSPI(period, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeIndex)
        End If
    End Sub
    ''' <summary>
    ''' PP results are written per period and formatted as cost figures.
    ''' </summary>
    Protected Sub PrintPP(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = PP(period, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeCost)
        End If
    End Sub
    ''' <summary>
    ''' Percent counterpart of the PP row: same loop, with PPpercent values and the percent format.
    ''' </summary>
    Protected Sub PrintPPpercent(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = PPpercent(period, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typePercent)
        End If
    End Sub
    ''' <summary>
    ''' Writes the p calculation per period and formats the row as cost, like PrintPP.
    ''' </summary>
    Protected Sub PrintP(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = p(period, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeCost)
        End If
    End Sub
    ''' <summary>
    ''' Ppercent row, formatted as a percent, matching the pairing of PrintPP with PrintPPpercent.
    ''' </summary>
    Protected Sub PrintPpercent(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = Ppercent(period, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typePercent)
        End If
    End Sub
    ''' <summary>
    ''' PPI values are formatted as an index, the same as the SPSPI row.
    ''' </summary>
    Protected Sub PrintPPI(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = PPI(period, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeIndex)
        End If
    End Sub
    ''' <summary>
    ''' Cost-formatted PVAR row. The flag parameter is spelled Early here and is passed to PVAR in
    ''' the same position as early in the other prints.
    ''' </summary>
    Protected Sub PrintPVAR(ByVal dataFormat As PeriodDataType, ByVal Early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = PVAR(period, dataFormat, Early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeCost)
        End If
    End Sub
    ''' <summary>
    ''' Percent row for PVARpercent, pairing with PrintPVAR in the same way the other cost rows pair
    ''' with their percent rows.
    ''' </summary>
    Protected Sub PrintPVARpercent(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = PVARpercent(period, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typePercent)
        End If
    End Sub
    ''' <summary>
    ''' The public task-count prints take no dataFormat or early flag; each cell receives
    ''' CriticalTasks(period) directly, and the span uses the integer format.
    ''' </summary>
    Public Sub PrintCriticalTasks(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = CriticalTasks(period)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' Near-critical counts, laid out and formatted exactly like the critical counts above.
    ''' </summary>
    Public Sub PrintNearCriticalTasks(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = NearCriticalTasks(period)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' Writes nonCriticalTasks per period as integers; apart from that call it is the same as
    ''' PrintCriticalTasks.
    ''' </summary>
    Public Sub PrintNonCriticalTasks(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = nonCriticalTasks(period)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' TotalTasks per period, integer format.
    ''' </summary>
    Public Sub PrintTotalTasks(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = TotalTasks(period)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' NonNearCriticalTasks per period, integer format, with the same layout as the other count
    ''' rows.
    ''' </summary>
    Public Sub PrintNonNearCriticalTasks(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = NonNearCriticalTasks(period)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' The density prints use the same typeInteger format as the plain counts. Each cell shows
    ''' CriticalTaskDesnity(period) through that format.
    ''' </summary>
    Public Sub PrintCriticalTaskDensity(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = CriticalTaskDesnity(period)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' Near-critical density row; it follows PrintCriticalTaskDensity except for the calculation it
    ''' calls.
    ''' </summary>
    Public Sub PrintNearCriticalTaskDensity(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = NearCriticalTaskDesnity(period)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' Non-critical density row, integer format.
    ''' </summary>
    Public Sub PrintNonCriticalTaskDensity(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = nonCriticalTaskDesnity(period)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' Total density row, integer format.
    ''' </summary>
    Public Sub PrintTotalTaskDensity(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = TotalTaskDesnity(period)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' Non-near-critical density row; it is the last of the integer-formatted task rows.
    ''' </summary>
    Public Sub PrintNonNearCriticalTaskDensity(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = NonNearCriticalTaskDesnity(period)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' Writes EndDate(period) for each column. This block is formatted by Misc.formatdaterange
    ''' instead of FormatRange, so date display is controlled by that routine rather than by a
    ''' valueType.
    ''' </summary>
    Public Sub PrintEndDate(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent
        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = EndDate(period)
        Next period
        If StartPeriod <= endPeriod Then
            ' The same empty-span guard applies: no date format is set when StartPeriod exceeds
            ' endPeriod.
            Misc.formatdaterange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)))
        End If
    End Sub
    ''' <summary>
    ''' Empty and Overridable: called on an object whose class does not override it, it writes
    ''' nothing and leaves the sheet unchanged. Any output comes from a derived class.
    ''' </summary>
    Public Overridable Sub PrintMR(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
    End Sub
    ''' <summary>
    ''' Likewise empty at this level; a derived class supplies any output for PrimtRMR3.
    ''' </summary>
    Public Overridable Sub PrimtRMR3(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
    End Sub
    ''' <summary>
    ''' Writes a single value into startcell only, with no period loop. The value is chosen from
    ''' this class's variation totals according to datatype.
    ''' </summary>
    Public Sub printVariation(ByVal datatype As valueType, ByVal startcell As Excel.Range)
        Dim var As Double
        ' The chain handles cost, work, qty and SP. For any other datatype var keeps its default
        ' of 0, so 0 is written and formatted with that datatype.
        If datatype = valueType.typeCost Then
            var = CostVariation
        ElseIf datatype = valueType.typeWork Then
            var = WorkVariation
        ElseIf datatype = valueType.typeQty Then
            var = QtyVariation
        ElseIf datatype = valueType.typeSP Then
            var = SPVariation
        End If
        startcell.value = var
        ' SP values share the cost number format. The swap happens after the value is written, so
        ' it changes only the formatting. For example, typeSP writes SPVariation and then formats
        ' the cell as typeCost.
        If datatype = valueType.typeSP Then datatype = valueType.typeCost
        FormatRange(startcell, datatype)
    End Sub


    ''' <summary>
    ''' Ratio row: each period passes both the numerator and denominator types to EVbyEV, and the
    ''' row takes the numerator's format. For example, with typeCost as numerator and typeWork as
    ''' denominator, the cells are formatted as typeCost.
    ''' </summary>
    Protected Sub PrintEVbyEV(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent

        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = EVbyEV(period, Numeratordatatype, Denominatordatatype, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), Numeratordatatype)
        End If
    End Sub
    ''' <summary>
    ''' ACbyAC row with the same argument passing and numerator-based format as PrintEVbyEV.
    ''' </summary>
    Protected Sub PrintACbyAC(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent

        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = ACbyAC(period, Numeratordatatype, Denominatordatatype, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), Numeratordatatype)
        End If
    End Sub
    ''' <summary>
    ''' ACbyEV row; the format again follows Numeratordatatype, so the choice of numerator decides
    ''' how the ratios display.
    ''' </summary>
    Protected Sub PrintACbyEV(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent

        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = ACbyEV(period, Numeratordatatype, Denominatordatatype, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), Numeratordatatype)
        End If
    End Sub
    ''' <summary>
    ''' ESPbyEV takes only a denominator type. Whatever that type is, the row is formatted as cost.
    ''' </summary>
    Protected Sub PrintESPbyEV(ByVal Denominatordatatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent

        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = ESPbyEV(period, Denominatordatatype, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeCost)
        End If
    End Sub
    ''' <summary>
    ''' Same as PrintESPbyEV but calls ESPbyAC; the format is fixed at cost here too.
    ''' </summary>
    Protected Sub PrintESPbyAC(ByVal Denominatordatatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet
        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent

        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = ESPbyAC(period, Denominatordatatype, dataFormat, early)
        Next period
        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeCost)
        End If
    End Sub
    ''' <summary>
    ''' PI takes both value types, like the ratio prints. Unlike them, it always formats the row as
    ''' an index, whatever the numerator type.
    ''' </summary>
    Protected Sub PrintPI(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim col, Row, period, ProjectColumn As Integer
        Dim wksht As Excel.Worksheet

        col = Startcell.Column
        Row = Startcell.Row
        wksht = Startcell.Parent

        For period = StartPeriod To endPeriod
            ProjectColumn = col + period - StartPeriod
            wksht.Cells(Row, ProjectColumn).value = PI(period, Numeratordatatype, Denominatordatatype, dataFormat, early)
        Next period

        If StartPeriod <= endPeriod Then
            FormatRange(wksht.Range(Startcell, wksht.Cells(Row, ProjectColumn)), valueType.typeIndex)
        End If
    End Sub
#End Region
#Region "Escalation Prints"
    ''' <summary>
    ''' Every escalation print takes a value type, a CAInfo.Weighting, the period span and a start
    ''' cell. Each has an empty body here, so on this class it writes nothing and any output comes
    ''' from an override.
    ''' </summary>
    Public Overridable Sub PrintPVrpWeighted(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
    End Sub
    Public Overridable Sub PrintPVWeighted(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
    End Sub
    Public Overridable Sub PrintBaseIndex(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
    End Sub
    Public Overridable Sub PrintEscalationIndex(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
    End Sub
    ''' <summary>
    ''' Empty at this level, like the escalation prints around it; overriding classes decide what is
    ''' written for each weighting.
    ''' </summary>
    Public Overridable Sub PrintEscalationPercent(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
    End Sub
    Public Overridable Sub PrintEscalationWeightedRP(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
    End Sub
    Public Overridable Sub PrintEscalationWeighted(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
    End Sub
    ''' <summary>
    ''' The last escalation hook, also empty here, with the same parameter shape so that overrides
    ''' can share a layout.
    ''' </summary>
    Public Overridable Sub PrintEscalatedPVweightedRP(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
    End Sub
#End Region
End Class
