' Saves a project's planned-value curves and headline figures to a hidden history worksheet, and
' reads them back so a later report can compare against an earlier status. Setup copies values
' from the current Calculation into fixed cells and rows. dod3HistorySheets finds such sheets in a
' workbook by their key cell, and setSource points an instance at one. readReport then loads that
' sheet into a DoD3project, which getPeriodDifference needs, so readReport must run before it.
' Dod3Options carries the report settings, including the undistributed budget that Setup stores.
Imports Excel = Microsoft.Office.Interop.Excel

Class DoD3project
    ''' <summary>
    ''' readReport fills these three series from sheet rows 5, 6 and 7. Index 0 comes from column 8,
    ''' and each later column adds one to the index.
    ''' </summary>
    Public PV As NonZeroArray(Of Double)
    Public PVrp As NonZeroArray(Of Double)
    Public PVtc As NonZeroArray(Of Double)
    Public BAC As Double
    Public Statusperiod As Integer
    Public statusdate As Date
    Public firstDate As Date
    Public calcType As Integer
    Public undistributedBudget As Double
    Public TotalBudget As Double
    Sub New()
        PV = New NonZeroArray(Of Double)
        PVrp = New NonZeroArray(Of Double)
        PVtc = New NonZeroArray(Of Double)
    End Sub
End Class

Class DoD3History
    Inherits ReportBase
    ''' <summary>
    ''' These are fixed cell addresses for the scalar values. Setup and readReport must use the same
    ''' layout, or a saved sheet will not read back correctly.
    ''' </summary>
    Private Const keyLocation = "a1"
    Private Const Keycode = "dOd3SourceHistorySheet3"
    Private Const DateLocation = "a2"
    Private Const BACLocation = "a3"
    Private Const StatusLocation = "B1"
    Private Const FirstDateLocation = "B2"
    Private Const CalcTypeLocation = "B3"
    Private Const UndistributedBugetLocation = "C1"
    Private Const TotalBudgetLocation = "C2"

    Private Const FileVersion = "D1"
    Private Const OldStyleFile = "D2"

    ''' <summary>
    ''' The three planned-value series sit one per row, and CurrentRow starts at RowStart, just
    ''' below them.
    ''' </summary>
    Private Const PVRow = 5
    Private Const PVrpRow = 6
    Private Const PVtcRow = 7
    Private Const RowStart = 8

    Public ProjectInfo As DoD3project
    Public RepOptions As Dod3Options
    Public OldStyleResource As Boolean

    Public Sub setSource(ByVal Source As Excel.Worksheet)
        DestSheet = Source
    End Sub

    Public Shared Function dod3HistorySheets(ByVal sourceBook As Excel.Workbook) As Dictionary(Of Date, String)
        Dim t As New Dictionary(Of Date, String)
        Dim w As Excel.Worksheet
        For Each w In sourceBook.Worksheets
            ' Only sheets whose A1 holds the key code count as history. The empty check stops
            ' ToString from being called on Nothing.
            If w.Range(keyLocation).Value IsNot Nothing AndAlso _
                w.Range(keyLocation).Value.ToString = Keycode Then
                ' A later history sheet with the same status date replaces an earlier one.
                t(CDate(w.Range(DateLocation).Value.ToString)) = w.Name
            End If
        Next
        Return t
    End Function
    Public Function getPeriodDifference() As Integer
        If DestSheet Is Nothing Then Return 0
        ' Period gaps mean nothing across different calculation types, so a mismatch stops the
        ' comparison.
        If CInt(Calc.CalculationType.getcalculation()) <> ProjectInfo.calcType Then
            Throw New Exception("The Calculation types were different")
        End If
        ' This gives the period offset between the current calculation's first date and the first
        ' date stored in the history.
        Return Calc.CalculationType.calculateGap(Calc.firstdate, ProjectInfo.firstDate)
    End Function

    Public Overrides Sub Setup()
        ' A version value marks a new-style sheet. readReport treats a sheet without one as
        ' old-style and upgrades it.
        DestSheet.Range(FileVersion).Value = 1
        DestSheet.Range(OldStyleFile).Value = OldStyleResource
        DestSheet.Range(keyLocation).Value = Keycode
        DestSheet.Range(DateLocation).Value = FormatDate(Calc.statusdate())
        DestSheet.Range(StatusLocation).Value = Calc.realStatusPeriod()
        DestSheet.Range(BACLocation).Value = Calc.BAC(Calc.statusPeriod(), valueType.typeCost)
        DestSheet.Range(DateLocation).Value = FormatDate(Calc.statusdate())
        DestSheet.Range(FirstDateLocation).Value = FormatDate(Calc.firstdate)
        DestSheet.Range(CalcTypeLocation).Value = CInt(Calc.CalculationType.getcalculation())
        DestSheet.Range(UndistributedBugetLocation).Value() = RepOptions.UndistributedBudget
        'Do nothing for the total buget at the start
        DestSheet.Range(TotalBudgetLocation).Value = 0

        ' Each series is printed for periods 0 to lastperiod along its row, starting at
        ' ColDataStart, which is column 8. readReport reads from that same column.
        Calc.PrintPV(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(PVRow, colOffsets.ColDataStart))
        Calc.PrintPVrp(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(PVrpRow, colOffsets.ColDataStart))
        Calc.PrintPVtc(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(PVtcRow, colOffsets.ColDataStart))
        CurrentRow = RowStart
    End Sub
    ''' <summary>
    ''' Columns are numbered from 1, so ColDataStart is 8.
    ''' </summary>
    Enum colOffsets
        ColUID = 1
        ColProject
        ColTask
        ColWBS
        ColCA
        ColResource
        ColBAC
        ColDataStart
    End Enum
    Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, _
            ByVal DestBook As Excel.Workbook, ByVal ReportOpts As Dod3Options)
        MyBase.New(GlobalOptions, Calc, DestBook)
        If DestBook IsNot Nothing Then
            ' The history sheet is hidden, so it travels with the workbook without showing up in
            ' the report.
            DestSheet = addWorksheet(DestBook, "DoD3Hist")
            DestSheet.Visible = Excel.XlSheetVisibility.xlSheetHidden
        End If
        OldStyleResource = False
        RepOptions = ReportOpts
    End Sub
    ''' <summary>
    ''' This writes straight to C2, so DestSheet must already be set.
    ''' </summary>
    WriteOnly Property setTotalBudget As Double
        Set(value As Double)
            DestSheet.Range(TotalBudgetLocation).Value = value
        End Set
    End Property

    Public Overrides Sub Finish()

    End Sub
    Public Sub readReport(ByVal calc As Calculation)
        Me.Calc = calc
        ProjectInfo = New DoD3project
        Dim i As Integer
        Dim lastcolumn As Integer
        If DestSheet Is Nothing Then Exit Sub
        ' A sheet with no version cell is stamped as version 1 and as old-style. An empty column
        ' is inserted at column 6, which shifts columns 6 onward one place to the right.
        If DestSheet.Range(FileVersion).Value Is Nothing Then
            DestSheet.Range("D1").Value = 1
            DestSheet.Range("D2").Value = True
            DestSheet.Columns(6).Insert()
        End If
        OldStyleResource = CBool(DestSheet.Range(OldStyleFile).Value.ToString)
        CurrentRow = 8
        ProjectInfo.statusdate = CDate(DestSheet.Range(DateLocation).Value.ToString)
        ProjectInfo.firstDate = CDate(DestSheet.Range(FirstDateLocation).Value.ToString)
        ProjectInfo.calcType = CInt(DestSheet.Range(CalcTypeLocation).Value.ToString)
        ProjectInfo.BAC = CDbl(DestSheet.Range(BACLocation).Value)
        ProjectInfo.Statusperiod = CInt(DestSheet.Range(StatusLocation).Value.ToString)
        ProjectInfo.undistributedBudget = CDbl(DestSheet.Range(UndistributedBugetLocation).Value.ToString)
        ProjectInfo.TotalBudget = CDbl(DestSheet.Range(TotalBudgetLocation).Value.ToString)
        i = 8
        ' This scans row 5 from column 8 until it reaches an empty cell. If column 8 is empty,
        ' lastcolumn stays 0 and the loop below does not run.
        Do While DestSheet.Cells(5, i).Value IsNot Nothing
            lastcolumn = i
            i = i + 1
        Loop

        ' PV's LateValue and PVtc's EarlyValue are set to the stored BAC before the indexed values
        ' are filled in.
        ProjectInfo.PV.LateValue = ProjectInfo.BAC
        ProjectInfo.PVtc.EarlyValue = ProjectInfo.BAC
        For i = 8 To lastcolumn
            ' Column i maps to index i - 8. For example, column 10 gives index 2, which is period
            ' 2.
            ProjectInfo.PV(i - 8) = CDbl(DestSheet.Cells(5, i).Value.ToString)
            ProjectInfo.PVrp(i - 8) = CDbl(DestSheet.Cells(6, i).Value.ToString)
            ProjectInfo.PVtc(i - 8) = CDbl(DestSheet.Cells(7, i).Value.ToString)
        Next

    End Sub

End Class
Class Dod3Options
    Inherits ReportOptionsBase
    Public Overhead As Double
    Public CostOfMoney As Double
    Public GeneralAdmin As Double
    Public UndistributedBudget As Double
    Public managementReserve As Double
    Public CostOfUnpricedWork As Double
    Public ContractEffectiveDate As Date
    Public LastDelivery As Date
    Public runReport As Boolean = False

    Public common As DoDCommon
    Public HistoricSheetName As String

    Public GroupingCount As Integer

    ''' <summary>
    ''' The report counts as requested only when runReport is True, and it is False by default.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        Return runReport
    End Function
    Public Overrides Sub FinaliseOptions()
    End Sub
End Class
