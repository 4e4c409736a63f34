' Writes per-period earned-value figures into one worksheet row, one column per period, and then
' applies a number format to the written span. Every Print method takes the same path: it reads
' the row, column and worksheet of the start cell, asks the matching value member of the class
' (ESP, PSP, SV, CPI and so on) for each period from StartPeriod to endPeriod, and stores each
' result one cell further to the right. It then passes the span from the start cell to the last
' written cell to FormatRange with a format kind. That kind is fixed for cost, percent and index
' rows and comes from the caller's datatype for variance rows. BACMGR and BAC_RMR3 are overridable
' members that yield zero here, and their Print methods fill their span with zeros.
Option Explicit On
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports OpenMcdf

Partial Class PeriodDataBase

#Region "    ESP Methods"
    ''' <summary>
    ''' Sends the cumulative ESP data per period to the spreadsheet (Excel)
    ''' </summary>
    Protected Sub PrintESP(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)

        ' Only the start cell's column and row are used. Period StartPeriod lands in that column,
        ' and each later period goes one column further right on the same row.
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        ' The Parent of a Range is its worksheet, so every value lands on the same sheet as
        ' Startcell. The late-bound Parent result is assigned straight to a Worksheet variable.
        Dim ws As Worksheet = Startcell.Parent
        ' Keeps its value after the loop, so it holds the last column written and marks the right
        ' edge of the range to format.
        Dim column As Integer

        ' Both ends of the period range are inclusive, so endPeriod - StartPeriod + 1 cells are
        ' written, in ascending period order.
        For i = StartPeriod To endPeriod
            ' The column comes from the offset from the first period, not from the period number
            ' itself. With Startcell in column 3, StartPeriod 4 and endPeriod 6, periods 4, 5 and
            ' 6 go to columns 3, 4 and 5.
            column = startColumn + i - StartPeriod
            ' Each period is written through its own cell assignment, replacing whatever the cell
            ' held before. The dataFormat and early arguments reach ESP unchanged.
            ws.Cells(startRow, column).Value = ESP(i, dataFormat, early)
        Next

        ' When endPeriod is below StartPeriod, the loop body never runs and column is still 0.
        ' This guard then skips formatting, which would otherwise address a cell in column 0, so
        ' such a call writes and formats nothing.
        If StartPeriod <= endPeriod Then
            ' The start cell and the last written cell are the corners of the formatted span. ESP
            ' values are formatted as cost whatever dataFormat is.
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typeCost)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same row layout as PrintESP, but PSP takes no early flag, so only dataFormat is
    ''' forwarded. The span is formatted as cost.
    ''' </summary>
    Protected Sub PrintPSP(ByVal dataFormat As PeriodDataType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = PSP(i, dataFormat)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typeCost)
        End If
    End Sub

    Protected Sub PrintPVpercent(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = PVpercent(i, datatype, dataFormat)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' Mirrors PrintPVpercent with PV2percent as the source. A single period (StartPeriod equal to
    ''' endPeriod) writes and formats just Startcell.
    ''' </summary>
    Protected Sub PrintPV2percent(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = PV2percent(i, datatype, dataFormat)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' Passes datatype, dataFormat and early to EVpercent in that order for each period, then gives
    ''' the filled row percent formatting.
    ''' </summary>
    Protected Sub PrintEVpercent(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = EVpercent(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' Follows the same pattern with ACpercent. As with the other percent rows, datatype affects
    ''' only the computed values, never the cell format.
    ''' </summary>
    Protected Sub PrintACpercent(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = ACpercent(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' Takes neither datatype nor early, because PSPpercent is called with only the period and
    ''' dataFormat. The output is formatted as a percentage.
    ''' </summary>
    Protected Sub PrintPSPpercent(ByVal dataFormat As PeriodDataType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = PSPpercent(i, dataFormat)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typePercent)
        End If
    End Sub

    ''' <summary>
    ''' Percent counterpart of PrintESP: it takes the same arguments and uses the same column
    ''' placement, but formats as percent instead of cost.
    ''' </summary>
    Protected Sub PrintESPpercent(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = ESPpercent(i, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' Unlike the percent and index rows, variance rows are formatted with the caller's datatype.
    ''' Passing typePercent here would therefore format the raw SV values as percentages, while
    ''' typeCost shows them as cost.
    ''' </summary>
    Protected Sub PrintSV(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = SV(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            ' datatype drives both the value computed by SV and the number format, so the two
            ' always match.
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' Identical in layout and formatting to PrintSV, but reads SV2 instead.
    ''' </summary>
    Protected Sub PrintSV2(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = SV2(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' Percent form of the SV row. datatype still reaches SVPercent, but the format is fixed to
    ''' percent.
    ''' </summary>
    Protected Sub PrintSVPercent(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = SVPercent(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' CV row. Like PrintSV, its format follows the caller's datatype rather than a fixed kind.
    ''' </summary>
    Protected Sub PrintCV(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = CV(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), datatype)
        End If

    End Sub
    ''' <summary>
    ''' Same as PrintCV, with CV2 as the value source.
    ''' </summary>
    Protected Sub PrintCV2(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = CV2(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' Applies fixed percent formatting over the CVPercent values. datatype, dataFormat and early
    ''' are forwarded unchanged.
    ''' </summary>
    Protected Sub PrintCVPercent(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = CVPercent(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' The format follows datatype, as in the other variance rows. For example, StartPeriod 1 and
    ''' endPeriod 12 fill twelve cells, starting at Startcell.
    ''' </summary>
    Protected Sub PrintSPV(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = SPV(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' SPV2 counterpart of PrintSPV, with the same layout and datatype-driven format.
    ''' </summary>
    Protected Sub PrintSPV2(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = SPV2(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' Calculates and returns the BAC contributions of future charges
    ''' Derived calcs may be required in higher level class
    ''' </summary>
    Public Overridable ReadOnly Property BACMGR(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            ' The base value is zero for every period and datatype. An override supplies a real
            ' figure, and the parameters are unused here.
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Writes the literal 0 into each cell of the span without reading BACMGR, then formats the
    ''' span with datatype. Because the method is Overridable, a derived class can replace the whole
    ''' row output.
    ''' </summary>
    Public Overridable Sub PrintBACMGR(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = 0
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' Calculates and returns the BAC contributions of future charges
    ''' </summary>
    Public Overridable ReadOnly Property BAC_RMR3(ByVal period As Integer, ByVal datatype As valueType, ByVal early As Boolean) As Double
        Get
            ' Returns zero for every period, datatype and early value in this base implementation.
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Fills the span with zeros in the same column layout and formats it with datatype. The early
    ''' argument is not used here.
    ''' </summary>
    Public Overridable Sub PrintBAC_RMR3(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = 0
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' Builds a percent row from SPVPercent. datatype reaches the value member, but the format is
    ''' fixed to percent.
    ''' </summary>
    Protected Sub PrintSPVPercent(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = SPVPercent(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' Index rows use the typeIndex format regardless of datatype, which here is only forwarded to
    ''' CPI with dataFormat and early.
    ''' </summary>
    Protected Sub PrintCPI(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = CPI(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typeIndex)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same index formatting as PrintCPI, over SPI values.
    ''' </summary>
    Protected Sub PrintSPI(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = SPI(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typeIndex)
        End If

    End Sub

    ''' <summary>
    ''' Writes an index row for SRI, formatted with typeIndex like the CPI and SPI rows.
    ''' </summary>
    Protected Sub PrintSRI(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = SRI(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typeIndex)
        End If

    End Sub

    ''' <summary>
    ''' TCPI rows get their own typeTCPIIndex format rather than the typeIndex used for the CPI, SPI
    ''' and SRI rows.
    ''' </summary>
    Protected Sub PrintTCPIbac(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = TCPIbac(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typeTCPIIndex)
        End If

    End Sub

    ''' <summary>
    ''' Same as PrintTCPIbac, with TCPIeac supplying each period's value and the same typeTCPIIndex
    ''' format.
    ''' </summary>
    Protected Sub PrintTCPIeac(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = TCPIeac(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typeTCPIIndex)
        End If

    End Sub

    ''' <summary>
    ''' Writes a percent row fed by PercentSpentBAC, forwarding the period, datatype, dataFormat and
    ''' early for each cell.
    ''' </summary>
    Protected Sub PrintPercentSpentBAC(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = PercentSpentBAC(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' Writes a percent row fed by PercentSpentEAC. As in every Print method here, an empty period
    ''' range writes and formats nothing.
    ''' </summary>
    Protected Sub PrintPercentSpentEAC(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = PercentSpentEAC(i, datatype, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' Takes no datatype, because SPSV is called with only the period, dataFormat and early. Like
    ''' the ESP and PSP rows, its row is formatted as cost.
    ''' </summary>
    Protected Sub PrintSPSV(ByVal dataFormat As PeriodDataType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        Dim startColumn As Integer = Startcell.Column
        Dim startRow As Integer = Startcell.Row
        Dim ws As Worksheet = Startcell.Parent
        Dim column As Integer

        For i = StartPeriod To endPeriod
            column = startColumn + i - StartPeriod
            ws.Cells(startRow, column).Value = SPSV(i, dataFormat, early)
        Next

        If StartPeriod <= endPeriod Then
            FormatRange(ws(Startcell, ws.Cells(startRow, column)), valueType.typeCost)
        End If

    End Sub


#End Region

End Class
