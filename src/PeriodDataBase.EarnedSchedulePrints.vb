' Writes the results of the class's calculation functions into a horizontal run of Excel cells,
' one column per period, and then applies a number format to that run. Each range-printing method
' takes the worksheet from the start cell's parent and puts period i in column Startcell.Column +
' i - StartPeriod on the start cell's row. It calls FormatRange only when at least one cell was
' written. Some methods pass the loop period to their function, while others write the result of
' one unchanging call in every column. The three single-cell printers at the end write one value
' with no loop, and PeriodDate pairs a date with a period number.
Option Explicit On
Imports System.math
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Tools.Excel

Partial Friend Class PeriodDataBase

#Region "Printing Methods"
    ''' <summary>
    ''' Fills one row from Startcell with a cell for each period from StartPeriod to endPeriod. SS
    ''' gets the same early and datatype on every pass, so the period range only decides how many
    ''' columns are written. For example, Startcell C5 with periods 4 to 6 gives columns 3, 4 and 5,
    ''' so C5, D5 and E5 are written and C5:E5 is formatted as dates.
    ''' </summary>
    Public Sub PrintSS(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        ' Cells are addressed through the start cell's own worksheet, so output lands on the sheet
        ' the caller's range belongs to, whichever sheet is active.
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        ' After the loop, thecolumn holds the last column written and marks the far end of the
        ' range to format; it stays 0 if the loop never runs.
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            ' The offset is taken from StartPeriod, so the first period always lands in the start
            ' cell's column, whatever its number.
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = SS(early, datatype)
        Next
        ' When StartPeriod exceeds endPeriod nothing is written and thecolumn is still 0, which is
        ' not a valid Excel column; the guard skips formatting instead of building a range to
        ' column 0.
        If StartPeriod <= endPeriod Then
            ' The format is fixed to dates; in this method datatype is used only as an argument to
            ' SS.
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeDate)
        End If
    End Sub
    ''' <summary>
    ''' Same layout and empty-range guard as PrintSS, but writes SF with unchanging arguments in
    ''' every column, then formats the run as dates.
    ''' </summary>
    Public Sub PrintSF(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = SF(early, datatype)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeDate)
        End If
    End Sub
    ''' <summary>
    ''' Repeats one ED result across the run like PrintSS, but applies the integer format instead of
    ''' the date format.
    ''' </summary>
    Public Sub PrintED(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = ED(early, datatype)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' Takes no early flag because BS is given only datatype; the same call fills each column and
    ''' the run is formatted as dates.
    ''' </summary>
    Public Sub PrintBS(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = BS(datatype)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeDate)
        End If
    End Sub
    ''' <summary>
    ''' Counterpart of PrintBS using BF, also date formatted and also without an early flag.
    ''' </summary>
    Public Sub PrintBF(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = BF(datatype)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeDate)
        End If
    End Sub
    ''' <summary>
    ''' Works like PrintBS but writes PD and applies the integer format.
    ''' </summary>
    Public Sub PrintPD(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = PD(datatype)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' Unlike the methods above, ES receives the loop period, so each column can hold a different
    ''' value: from C5 with periods 4 to 6, C5 gets ES(4, ...), D5 ES(5, ...) and E5 ES(6, ...). The
    ''' arguments run period, datatype, early, which is a different order from SS and SF.
    ''' </summary>
    Public Sub PrintES(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = ES(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' Per-period counterpart of PrintES that writes ESDate and applies the date format.
    ''' </summary>
    Public Sub PrintESDate(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = ESDate(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeDate)
        End If
    End Sub
    ''' <summary>
    ''' Being Overridable, this method can be replaced by a derived class. This base version writes
    ''' an empty string into every cell of the run and then applies the index format to those blank
    ''' cells.
    ''' </summary>
    Public Overridable Sub PrintPfactor(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = ""
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeIndex)
        End If
    End Sub
    ''' <summary>
    ''' Passes the period and datatype to AT and formats the run as integers.
    ''' </summary>
    Public Sub PrintAT(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = AT(i, datatype)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeInteger)
        End If
    End Sub

    ''' <summary>
    ''' Writes SVt for each period, passing the period, datatype and early, and applies the integer
    ''' format.
    ''' </summary>
    Public Sub PrintSVt(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = SVt(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same per-period loop as PrintSVt, but writes SVtPercent and gives the run the
    ''' percent format.
    ''' </summary>
    Public Sub PrintSVtPercent(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = SVtPercent(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typePercent)
        End If
    End Sub
    ''' <summary>
    ''' Writes SPIt per period with the index format, which the two TSPI printers below also use.
    ''' </summary>
    Public Sub PrintSPIt(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = SPIt(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeIndex)
        End If
    End Sub
    ''' <summary>
    ''' Writes TSPIpd for each period and applies the index format.
    ''' </summary>
    Public Sub PrintTSPIpd(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = TSPIpd(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeIndex)
        End If
    End Sub
    ''' <summary>
    ''' Writes TSPIed for each period and applies the index format.
    ''' </summary>
    Public Sub PrintTSPIed(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = TSPIed(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeIndex)
        End If
    End Sub
    ''' <summary>
    ''' Writes IEACt for each period and formats the run as integers.
    ''' </summary>
    Public Sub PrintIEACt(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = IEACt(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeInteger)
        End If
    End Sub
    ''' <summary>
    ''' The IEAC1t to IEAC4t printers hand the caller's datatype both to the function and to
    ''' FormatRange. The cells' format therefore follows the argument instead of a fixed type, so a
    ''' change to datatype changes how these columns display.
    ''' </summary>
    Public Sub PrintIEAC1t(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = IEAC1t(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Same as PrintIEAC1t but with IEAC2t, and the format again follows datatype.
    ''' </summary>
    Public Sub PrintIEAC2t(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = IEAC2t(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Same as PrintIEAC1t but with IEAC3t, and the format again follows datatype.
    ''' </summary>
    Public Sub PrintIEAC3t(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = IEAC3t(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Same as PrintIEAC1t but with IEAC4t, and the format again follows datatype.
    ''' </summary>
    Public Sub PrintIEAC4t(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = IEAC4t(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Writes IEACdate for each period and formats the run as dates.
    ''' </summary>
    Public Sub PrintIEACdate(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = IEACdate(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeDate)
        End If
    End Sub
    ''' <summary>
    ''' Writes IEACtDate for each period and formats the run as dates.
    ''' </summary>
    Public Sub PrintIEACTdate(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = IEACtDate(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeDate)
        End If
    End Sub

    ''' <summary>
    ''' Writes VACt for each period and formats the run as integers.
    ''' </summary>
    Public Sub PrintVACt(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Excel.Range)
        Dim Column As Integer = Startcell.Column
        Dim Row As Integer = Startcell.Row
        Dim sheet As Excel.Worksheet = CType(Startcell.Parent, Excel.Worksheet)
        Dim thecolumn As Integer
        Dim i As Integer
        For i = StartPeriod To endPeriod
            thecolumn = Column + i - StartPeriod
            sheet.Cells.Item(Row, thecolumn).Value = VACt(i, datatype, early)
        Next
        If StartPeriod <= endPeriod Then
            FormatRange(sheet.Range(Startcell, sheet.Cells.Item(Row, thecolumn)), valueType.typeInteger)
        End If
    End Sub

    ''' <summary>
    ''' Writes one value straight into Startcell with no period range. If Startcell covers several
    ''' cells, Excel assigns the same value to each and the integer format covers them all.
    ''' </summary>
    Public Sub printBLSV(ByVal early As Boolean, ByVal Startcell As Excel.Range)
        Startcell.Value = BLSV(early)
        FormatRange(Startcell, valueType.typeInteger)
    End Sub
    ''' <summary>
    ''' Single-cell counterpart for BLFV, integer formatted like printBLSV.
    ''' </summary>
    Public Sub printBLFV(ByVal early As Boolean, ByVal Startcell As Excel.Range)
        Startcell.Value = BLFV(early)
        FormatRange(Startcell, valueType.typeInteger)
    End Sub
    ''' <summary>
    ''' Writes the [Float] result to Startcell and formats it as an integer.
    ''' </summary>
    Public Sub printFloat(ByVal Startcell As Excel.Range)
        Startcell.Value = [Float]()
        FormatRange(Startcell, valueType.typeInteger)
    End Sub

#End Region

    ''' <summary>
    ''' Members carry explicit numbers, so reordering them does not change the value each one stands
    ''' for. Being Protected, the enum is visible only to this class and its derived classes.
    ''' </summary>
    Protected Enum PeriodDataType
        Period = 0
        Cumulative = 1
        MovingAverage = 2
        ToComplete = 3
        Average = 4
    End Enum

End Class 'PeriodDataBase

''' <summary>
''' A mutable pair of a date and a period number, both exposed through read-write properties with no
''' checks, so any period value, negative included, is accepted.
''' </summary>
Friend Class PeriodDate
    Private PeriodNumber As Integer
    Private pDate As DateTime

    ''' <summary>
    ''' The default instance takes the local date and time at the moment of construction, with
    ''' period 0.
    ''' </summary>
    Public Sub New()
        pDate = Now
        PeriodNumber = 0
    End Sub
    Public Sub New(ByVal periodDate As DateTime, ByVal period As Integer)
        pDate = periodDate
        PeriodNumber = period
    End Sub

    Public Property DateValue() As DateTime
        Get
            Return pDate
        End Get
        Set(ByVal Value As DateTime)
            pDate = Value
        End Set
    End Property
    Public Property Period() As Integer
        Get
            Return PeriodNumber
        End Get
        Set(ByVal Value As Integer)
            PeriodNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Renders only the date through FormatDate, so two instances with the same date but different
    ''' periods print identically.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return FormatDate(pDate)
    End Function
End Class
