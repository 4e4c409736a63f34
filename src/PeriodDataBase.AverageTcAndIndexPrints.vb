Option Explicit On
Option Strict ON

Imports Microsoft.Office.Interop.Excel
''' -----------------------------------------------------------------------------------------------
''' <summary>
''' Access and maintenance of performance data
''' </summary>
''' <remarks></remarks>
''' -----------------------------------------------------------------------------------------------
Partial Friend Class PeriodDataBase
#Region "Print methods for Earned Value"
#Region "Print PV"
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Print PVs from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="datatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintPVAverageVariance(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Writes one row of PV average variances, one column per period from StartPeriod to
        ' endPeriod, starting at Startcell. The status pointer plays no part.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        ' All output goes to the sheet that holds Startcell; only that one row is touched.
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            ' Periods map one to one onto columns of Startcell's row. With Startcell in column 3
            ' and StartPeriod 5, period 7 lands in column 5. After the loop, endCol holds the
            ' column of endPeriod.
            endCol = startCol + i - StartPeriod   ' Translate column number
            ' The zero test is on the average, not on the variance that is written. A period whose
            ' average is zero leaves its cell untouched, so any old content stays. A zero variance
            ' against a nonzero average is still written as 0.
            If Not isZero(Me.PVavgVal(i, datatype)) Then
                CType(sheet.Cells(startRow, endCol), Range).Value = Me.PVavgVar(i, datatype)   'Put it out
            End If
        Next

        ' When StartPeriod is greater than endPeriod the loop never runs and endCol is still 0. A
        ' worksheet has no column 0, so without this check the Range call below would fail instead
        ' of doing nothing.
        If StartPeriod <= endPeriod Then
            ' The format covers every column from Startcell to endPeriod, including cells skipped
            ' for a zero average, so those cells are reformatted even though their values were not
            ' touched.
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), datatype)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Print PV2s from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="datatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintPV2AverageVariance(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Writes PV2 average variances in the same layout as the PV version: one row, one column
        ' per period.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            ' A zero PV2 average leaves the cell untouched; the written value is PV2avgVar, not
            ' the average.
            If Not isZero(Me.PV2avgVal(i, datatype)) Then
                CType(sheet.Cells(startRow, endCol), Range).Value = Me.PV2avgVar(i, datatype)   'Put it out
            End If
        Next

        ' Skips formatting when the period range is empty, because endCol would still be 0.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), datatype)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Print PVs from a set period to an array (Implements using the split status pointer)
    ''' </summary>
    ''' <param name="datatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="statusperiod">The split status period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintPVsplitAverageVariance(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal statusperiod As Integer, ByVal Startcell As Range)
        ' Writes PV split variances: each period is compared with the average on its own side of
        ' statusperiod. A statusperiod below StartPeriod puts every period on the from-status
        ' side; one at or above endPeriod puts every period on the to-status side.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            ' The status period itself falls on the to-status side. Only periods strictly after
            ' statusperiod use the from-status average, so moving the split by one period changes
            ' which average that period's cell uses.
            If i <= statusperiod Then
                If Not isZero(Me.PVavgToStatus(i, statusperiod, datatype)) Then
                    ' Writes the period value minus the average up to status. For example, a
                    ' period value of 120 against an average of 100 gives 20. When that average is
                    ' zero the cell is left as it was rather than written.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.PVrpVal(i, datatype) - PVavgToStatus(i, statusperiod, datatype))   'Put it out
                End If
            Else
                If Not isZero(Me.PVavgFromStatus(i, statusperiod, datatype)) Then
                    ' Periods after the split use the average from status. For example, a period
                    ' value of 80 against an average of 90 gives -10.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (PVrpVal(i, datatype) - PVavgFromStatus(i, statusperiod, datatype))   'Put it out
                End If
            End If
        Next

        ' Skips formatting when the period range is empty; a column 0 range cannot be built.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), datatype)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Print PV2s from a set period to an array (Implements using the split status pointer)
    ''' </summary>
    ''' <param name="datatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="statusperiod">The split status period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintPV2splitAverageVariance(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal statusperiod As Integer, ByVal Startcell As Range)
        ' Writes PV2 split variances using the same split rule as the PV version, with the status
        ' period on the to-status side.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            If i <= statusperiod Then
                If Not isZero(Me.PV2avgToStatus(i, statusperiod, datatype)) Then
                    ' The PV2 period value minus the PV2 average up to status. For example, 30
                    ' minus 25 gives 5.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.PV2rpVal(i, datatype) - PV2avgToStatus(i, statusperiod, datatype))   'Put it out
                End If
            Else
                If Not isZero(Me.PV2avgFromStatus(i, statusperiod, datatype)) Then
                    ' For periods past the split, the PV2 period value minus the PV2 average from
                    ' status.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (PV2rpVal(i, datatype) - PV2avgFromStatus(i, statusperiod, datatype))   'Put it out
                End If
            End If
        Next

        ' The empty-range guard again: endCol is only set inside the loop.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), datatype)
        End If
    End Sub
#End Region
#Region "Print AC"
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Print ACs for a range (Status pointer is ignored)
    ''' </summary>
    ''' <param name="datatype"></param>
    ''' <param name="early">Set true for early AC</param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintACaverage(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Writes the AC averages themselves for each period. The early flag is passed through
        ' unchanged to select which AC set is read.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer
        Dim temp As Double

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            ' The AC value is fetched once into temp, so the zero test and the written value come
            ' from the same call.
            temp = Me.AC(i, datatype, PeriodDataType.Average, early)
            If Not isZero(temp) Then
                CType(sheet.Cells(startRow, endCol), Range).Value = temp   'Put it out
            End If
        Next

        ' No formatting when the loop did not run, since endCol would be 0.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), datatype)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Print ACs for a range of periods (Implements using the split status pointer)
    ''' </summary>
    ''' <param name="datatype"></param>
    ''' <param name="early">Set true for early AC</param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="statusperiod">The status perod where the split will occur</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintACsplitAverage(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal statusperiod As Integer, ByVal Startcell As Range)
        ' Writes AC averages split at statusperiod: periods up to and including it show the
        ' to-status average, later periods the from-status average.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            If i <= statusperiod Then
                If Not isZero(Me.ACavgToStatus(i, statusperiod, datatype, early)) Then
                    ' This writes the average up to status itself, not a variance, because this
                    ' method prints averages only.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.ACavgToStatus(i, statusperiod, datatype, early))   'Put it out
                End If
            Else
                If Not isZero(Me.ACavgFromStatus(i, statusperiod, datatype, early)) Then
                    ' Past the split, the from-status AC average is written as it is, not
                    ' subtracted from anything.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.ACavgFromStatus(i, statusperiod, datatype, early))   'Put it out
                End If
            End If
        Next

        ' The guard keeps an empty period range from addressing column 0.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), datatype)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Print ACs from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="datatype"></param>
    ''' <param name="early">Set true for early AC</param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintACaverageVariance(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Writes AC average variances for each period, with no split; early chooses the AC set.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            ' The zero test is on ACavgVal while the written value is ACavgVar. A zero average
            ' leaves the cell as it was.
            If Not isZero(Me.ACavgVal(i, datatype, early)) Then
                CType(sheet.Cells(startRow, endCol), Range).Value = (Me.ACavgVar(i, datatype, early))   'Put it out
            End If
        Next

        ' Formatting happens only when at least one period column was visited.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), datatype)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Print ACs from a set period to an array (Implements using the split status pointer)
    ''' </summary>
    ''' <param name="datatype"></param>
    ''' <param name="early">Set true for early AC</param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="statusperiod">The split status period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintACsplitAverageVariance(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal statusperiod As Integer, ByVal Startcell As Range)
        ' Writes AC split variances: the period value minus the average on that period's side of
        ' statusperiod.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            If i <= statusperiod Then
                If Not isZero(Me.ACavgToStatus(i, statusperiod, datatype, early)) Then
                    ' Same as the PV split variance: the period value minus the average up to
                    ' status, written only when that average is nonzero.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.ACrpVal(i, datatype, early) - Me.ACavgToStatus(i, statusperiod, datatype, early))   'Put it out
                End If
            Else
                If Not isZero(Me.ACavgFromStatus(i, statusperiod, datatype, early)) Then
                    ' After the status period the from-status average is subtracted instead. For
                    ' example, 50 minus 40 gives 10.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.ACrpVal(i, datatype, early) - Me.ACavgFromStatus(i, statusperiod, datatype, early))   'Put it out
                End If
            End If
        Next

        ' The empty-range guard, as in the other printers.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), datatype)
        End If
    End Sub
#End Region
#Region "Print ESP"
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints the ESPs from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintESPaverage(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Writes ESP averages per period. Values are always formatted as cost, and early chooses
        ' the ESP set.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer
        Dim temp As Double

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            ' The ESP value is read once so that the test and the write use the same value.
            temp = Me.ESP(i, PeriodDataType.Average, early)
            If Not isZero(temp) Then
                CType(sheet.Cells(startRow, endCol), Range).Value = temp   'Put it out
            End If
        Next

        If StartPeriod <= endPeriod Then
            ' ESP calls take no datatype, so the range is always formatted with typeCost.
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), valueType.typeCost)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints the ESPs from a set period to an array (implements using the split status pointer)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="statusperiod">The split status period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintESPsplitAverage(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal statusperiod As Integer, ByVal Startcell As Range)
        ' Writes ESP averages split at statusperiod, with the status period on the to-status side.
        ' Formatting is always as cost.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            If i <= statusperiod Then
                If Not isZero(Me.ESPavgToStatus(i, statusperiod, early)) Then
                    ' Before or at the split, the ESP average up to status is written directly.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.ESPavgToStatus(i, statusperiod, early))   'Put it out
                End If
            Else
                If Not isZero(Me.ESPavgFromStatus(i, statusperiod, early)) Then
                    ' Past the split, the ESP average from status is written directly.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.ESPavgFromStatus(i, statusperiod, early))   'Put it out
                End If
            End If
        Next

        ' Skips formatting when there are no periods, so column 0 is never addressed.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), valueType.typeCost)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints the ESPs from a set period to an array (Status pointer is ignored)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintESPAverageVariance(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Writes ESP average variances per period with no split, formatted as cost.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            ' The test uses ESPavgVal while the output is ESPavgVar, so a zero average skips the
            ' cell even if a variance exists.
            If Not isZero(Me.ESPavgVal(i, early)) Then
                CType(sheet.Cells(startRow, endCol), Range).Value = (Me.ESPavgVar(i, early))   'Put it out
            End If
        Next

        ' Skips formatting when the period range is empty.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), valueType.typeCost)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints the ESPs from a set period to an array (implements using the split status pointer)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="statusperiod">The split status period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintESPsplitAverageVariance(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal statusperiod As Integer, ByVal Startcell As Range)
        ' Writes ESP split variances: the period value minus the ESP average on that period's side
        ' of statusperiod.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            If i <= statusperiod Then
                If Not isZero(Me.ESPavgToStatus(i, statusperiod, early)) Then
                    ' The ESP period value minus the ESP average up to status, skipped when that
                    ' average is zero.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.ESPrpVal(i, early) - Me.ESPavgToStatus(i, statusperiod, early))   'Put it out
                End If
            Else
                If Not isZero(Me.ESPavgFromStatus(i, statusperiod, early)) Then
                    ' For periods past the split, the ESP period value minus the ESP average from
                    ' status.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.ESPrpVal(i, early) - Me.ESPavgFromStatus(i, statusperiod, early))   'Put it out
                End If
            End If
        Next

        ' Skips formatting when the period range is empty.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), valueType.typeCost)
        End If
    End Sub
#End Region
#Region "Print PSP"
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints the PSPs from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintPSPaverage(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Writes PSP averages per period. PSP takes neither early nor datatype, and formatting is
        ' always as cost.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer
        Dim temp As Double

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            ' The PSP value is read once so that the test and the write use the same value.
            temp = Me.PSP(i, PeriodDataType.Average)
            If Not isZero(temp) Then
                CType(sheet.Cells(startRow, endCol), Range).Value = temp   'Put it out
            End If
        Next

        ' Skips formatting when the period range is empty.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), valueType.typeCost)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints the PSPs from a set period to an array (Uses the split status pointer)
    ''' </summary>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="statusperiod">The split status period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintPSPsplitAverage(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal statusperiod As Integer, ByVal Startcell As Range)
        ' Writes PSP averages split at statusperiod, with the status period on the to-status side.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            If i <= statusperiod Then
                If Not isZero(Me.PSPavgToStatus(i, statusperiod)) Then
                    ' Before or at the split, the PSP average up to status is written directly.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.PSPavgToStatus(i, statusperiod))   'Put it out
                End If
            Else
                If Not isZero(Me.PSPavgFromStatus(i, statusperiod)) Then
                    ' Past the split, the PSP average from status is written directly.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.PSPavgFromStatus(i, statusperiod))   'Put it out
                End If
            End If
        Next

        ' Skips formatting when the period range is empty.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), valueType.typeCost)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Print the PSPs at a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintPSPAverageVariance(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Writes PSP average variances per period with no split, formatted as cost.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            ' The PSPavgVal zero test decides whether PSPavgVar is written; a zero average leaves
            ' the cell untouched.
            If Not isZero(Me.PSPavgVal(i)) Then
                CType(sheet.Cells(startRow, endCol), Range).Value = (Me.PSPavgVar(i))   'Put it out
            End If
        Next

        ' Skips formatting when the period range is empty.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), valueType.typeCost)
        End If
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Print PSPs from a set period to an array (Implements using the split status pointer)
    ''' </summary>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="statusperiod">The split status period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintPSPsplitAverageVariance(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal statusperiod As Integer, ByVal Startcell As Range)
        ' Writes PSP split variances: the period value minus the PSP average on that period's side
        ' of statusperiod.
        Dim sheet As Worksheet
        Dim startRow, startCol, endCol As Integer

        startCol = Startcell.Column
        startRow = Startcell.Row
        sheet = CType(Startcell.Parent, Worksheet)

        For i As Integer = StartPeriod To endPeriod
            endCol = startCol + i - StartPeriod   ' Translate column number
            If i <= statusperiod Then
                If Not isZero(Me.PSPavgToStatus(i, statusperiod)) Then
                    ' The PSP period value minus the PSP average up to status, skipped when that
                    ' average is zero.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.PSPrpVal(i) - Me.PSPavgToStatus(i, statusperiod))   'Put it out
                End If
            Else
                If Not isZero(Me.PSPavgFromStatus(i, statusperiod)) Then
                    ' For periods past the split, the PSP period value minus the PSP average from
                    ' status.
                    CType(sheet.Cells(startRow, endCol), Range).Value = (Me.PSPrpVal(i) - Me.PSPavgFromStatus(i, statusperiod))   'Put it out
                End If
            End If
        Next

        ' Skips formatting when the period range is empty.
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells(startRow, endCol)), valueType.typeCost)
        End If
    End Sub
#End Region
#End Region

#Region "Print methods for TC"

#Region "TC for ETC"
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' The to completes for EV(t)s from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="datatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintEVtc(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Forwards to PrintEV with PeriodDataType.ToComplete. No status period is passed, so
        ' to-complete values are never split here.
        PrintEV(datatype, PeriodDataType.ToComplete, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' The to completes for EV2(t)s from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="datatype">The EV2 datatype, typeTime or typeCost</param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintEV2tc(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Forwards to PrintEV2 with PeriodDataType.ToComplete; datatype and early pass through
        ' unchanged.
        PrintEV2(datatype, PeriodDataType.ToComplete, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints the to completes for PVs from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="datatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintPVtc(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Forwards to PrintPV with PeriodDataType.ToComplete. PV takes no early flag.
        PrintPV(datatype, PeriodDataType.ToComplete, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Print the to completes for PV2s from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="datatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintPV2tc(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Forwards to PrintPV2 with PeriodDataType.ToComplete.
        PrintPV2(datatype, PeriodDataType.ToComplete, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints the to completes for ACs from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="datatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintACtc(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Forwards to PrintAC with PeriodDataType.ToComplete; early selects the AC set.
        PrintAC(datatype, PeriodDataType.ToComplete, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints the to completes for ESPs from a set period (status pointer is ignored)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintESPtc(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Forwards to PrintESP with PeriodDataType.ToComplete. ESP takes no datatype.
        PrintESP(PeriodDataType.ToComplete, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints the to completes for PSPs from a set period (status pointer is ignored)
    ''' </summary>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintPSPtc(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Forwards to PrintPSP with PeriodDataType.ToComplete. PSP takes neither early nor
        ' datatype.
        PrintPSP(PeriodDataType.ToComplete, StartPeriod, endPeriod, Startcell)
    End Sub
#End Region

#Region "TC for variance"

    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' The to completes for the SVs from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="datatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintSVtc(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Forwards to PrintSV with PeriodDataType.ToComplete.
        PrintSV(datatype, PeriodDataType.ToComplete, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' The to completes for the CV from a set period to an array (status pointer is ignored)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub PrintCVtc(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Forwards to PrintCV with PeriodDataType.ToComplete; datatype is passed even though the
        ' parameter list above does not document it.
        PrintCV(datatype, PeriodDataType.ToComplete, early, StartPeriod, endPeriod, Startcell)
    End Sub

#End Region

#End Region

#Region "Print methods for performance indices"
#Region "The Period as a Denominator"
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints EV ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="NumeratorDatatype"></param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printEVbyEVrp(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Period basis: this group passes PeriodDataType.Period. The moving-average and cumulative
        ' groups differ only in this argument.
        PrintEVbyEV(Numeratordatatype, Denominatordatatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints AC ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="NumeratorDatatype"></param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printACbyACrp(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.Period to PrintACbyAC; the numerator and denominator types are
        ' passed in that order.
        PrintACbyAC(Numeratordatatype, Denominatordatatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints AC/EV ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early</param>
    ''' <param name="NumeratorDatatype"></param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printACbyEVrp(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.Period to PrintACbyEV; the numerator and denominator order must
        ' match that method's signature.
        PrintACbyEV(Numeratordatatype, Denominatordatatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints ESP/EV ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early ESP</param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printESPbyEVrp(ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.Period to PrintESPbyEV. Only the denominator has a datatype here.
        PrintESPbyEV(Denominatordatatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints ESP/AC ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early ESP</param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printESPbyACrp(ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.Period to PrintESPbyAC. Only the denominator has a datatype here.
        PrintESPbyAC(Denominatordatatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints performance indexes from a set period to an array
    ''' </summary>
    ''' <param name="early"></param>
    ''' <param name="NumeratorDatatype"></param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printPIrp(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.Period to PrintPI.
        PrintPI(Numeratordatatype, Denominatordatatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub

#End Region

#Region "The Moving Average as a Denominator"
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints EV ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="NumeratorDatatype"></param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printEVbyEVavg(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Moving-average basis: the same call as the period group, but with
        ' PeriodDataType.MovingAverage.
        PrintEVbyEV(Numeratordatatype, Denominatordatatype, PeriodDataType.MovingAverage, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints AC ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="NumeratorDatatype"></param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printACbyACavg(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.MovingAverage to PrintACbyAC.
        PrintACbyAC(Numeratordatatype, Denominatordatatype, PeriodDataType.MovingAverage, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints AC/EV ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early</param>
    ''' <param name="NumeratorDatatype"></param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printACbyEVavg(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.MovingAverage to PrintACbyEV.
        PrintACbyEV(Numeratordatatype, Denominatordatatype, PeriodDataType.MovingAverage, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints ESP/EV ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early ESP</param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printESPbyEVavg(ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.MovingAverage to PrintESPbyEV.
        PrintESPbyEV(Denominatordatatype, PeriodDataType.MovingAverage, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints ESP/AC ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early ESP</param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printESPbyACavg(ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.MovingAverage to PrintESPbyAC.
        PrintESPbyAC(Denominatordatatype, PeriodDataType.MovingAverage, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints performance indexes from a set period to an array
    ''' </summary>
    ''' <param name="early"></param>
    ''' <param name="NumeratorDatatype"></param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printPIavg(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.MovingAverage to PrintPI.
        PrintPI(Numeratordatatype, Denominatordatatype, PeriodDataType.MovingAverage, early, StartPeriod, endPeriod, Startcell)
    End Sub

#End Region

#Region "The Cumulative as a Denominator"
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints EV ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="NumeratorDatatype"></param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printEVbyEVcum(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Cumulative basis: the same call as the period group, but with PeriodDataType.Cumulative.
        PrintEVbyEV(Numeratordatatype, Denominatordatatype, PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints AC ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early earned</param>
    ''' <param name="NumeratorDatatype"></param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printACbyACcum(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.Cumulative to PrintACbyAC.
        PrintACbyAC(Numeratordatatype, Denominatordatatype, PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints AC/EV ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early</param>
    ''' <param name="NumeratorDatatype"></param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printACbyEVcum(ByVal Numeratordatatype As valueType, ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.Cumulative to PrintACbyEV.
        PrintACbyEV(Numeratordatatype, Denominatordatatype, PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints ESP/EV ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early ESP</param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printESPbyEVcum(ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.Cumulative to PrintESPbyEV.
        PrintESPbyEV(Denominatordatatype, PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Prints ESP/AC ratios from a set period to an array (post colon value was ETC for status date)
    ''' </summary>
    ''' <param name="early">Set true for early ESP</param>
    ''' <param name="DenominatorDatatype"></param>
    ''' <param name="StartPeriod">Starting period</param>
    ''' <param name="endperiod">Ending period</param>
    ''' <param name="Startcell">Starting cell</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub printESPbyACcum(ByVal Denominatordatatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Range)
        ' Passes PeriodDataType.Cumulative to PrintESPbyAC. This group has no PI printer, unlike
        ' the period and moving-average groups.
        PrintESPbyAC(Denominatordatatype, PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub
#End Region
#End Region

End Class
