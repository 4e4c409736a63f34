''' <summary>
''' Accumulates per-period actual cost, work and quantity from rows of an actuals worksheet, both
''' into Actual objects kept under several keys and into per-period grand totals. Each addActual
''' call finds or creates an Actual for the CA:WBS pair, one for the CA and one for the WBS, plus a
''' CA-only Actual when the row has no WBS. It then adds the nonzero amounts to each of these and to
''' the totals. AdjustTotalArrays grows the totals arrays before a period is written, and the
''' indexed getters return 0 for periods past the stored range. A blank CA or WBS is stored under
''' the placeholder "~*~" and clears the matching hasActuals flag.
''' </summary>
Friend Class ActualCollection

#Region "Fields and variables"
    Dim MyProjectName As String
    'An actual can be summarised in 2 ways
    ' 1. By Ca and WBS where the WBS is the leaf of the hierarchy for that CA. Used when CA and WBS both specified
    ' 2. By WBS only. Used when no CA specified and overall WBS actuals required
    ' e.g. Do not sum actuals to WBS higher level parent; each actual is assumed to lie really at the WBS leaf level.
    '      So if you have actuals at CA_1:A.1.1, CA_1:A.1.2, CA_1:A.1.3, there is no extra actual posted at level A.1
    '      However the cost at level A.1 is the sum of its immediate children A.1.1 to A.1.3
    Public actualsByBoth As New Dictionary(Of String, Actual)(System.StringComparer.CurrentCultureIgnoreCase)
    ''' <summary>
    ''' Keyed by the upper-cased CA alone, so every row for a CA adds here whatever its WBS; rows
    ''' with no CA all share the "~*~" entry.
    ''' </summary>
    Public actualsByCA As New Dictionary(Of String, Actual)(System.StringComparer.CurrentCultureIgnoreCase)
    ''' <summary>
    ''' Filled only by rows whose WBS was blank, giving per-CA actuals that were never posted
    ''' against any WBS.
    ''' </summary>
    Public actualsByCAOnly As New Dictionary(Of String, Actual)(System.StringComparer.CurrentCultureIgnoreCase)
    ''' <summary>
    ''' Keyed by WBS; the entry keeps the CA of the row that created it, and later rows are checked
    ''' against that CA.
    ''' </summary>
    Public actualsByWBS As New Dictionary(Of String, Actual)(System.StringComparer.CurrentCultureIgnoreCase)
    ''' <summary>
    ''' Both flags start True and are set False once any row lacks that field; nothing here sets
    ''' them back.
    ''' </summary>
    Public hasActualsByCA As Boolean = True
    Public hasActualsByWBS As Boolean = True
    'Integrity checking
    Public Property projectname As String
        Get
            Return MyProjectName
        End Get
        Set(value As String)
            MyProjectName = value
        End Set
    End Property
    ''' <summary>
    ''' Each array starts with the single slot 0 and is indexed directly by period number;
    ''' AdjustTotalArrays only ever enlarges it.
    ''' </summary>
    Private TotalActCost() As Double = New Double(0) {}
    Private TotalActWork() As Double = New Double(0) {}
    Private TotalActQty() As Double = New Double(0) {}
    ''' <summary>
    ''' Running grand totals over all periods, updated in step with the per-period arrays.
    ''' </summary>
    Private TotalActualCostSum, TotalActualWorkSum, TotalActualQtySum As Double
    ''' <summary>
    ''' Default property, so collection(5) gives period 5 cost; after periods up to 5 have been
    ''' added, collection(7) returns 0 instead of raising an index error.
    ''' </summary>
    Default Public ReadOnly Property TotalActualCost(ByVal Period As Integer) As Double
        Get
            If Period > UBound(TotalActCost) Then Return 0
            Return TotalActCost(Period)
        End Get
    End Property
    Public ReadOnly Property TotalActualwork(ByVal Period As Integer) As Double
        Get
            If Period > UBound(TotalActWork) Then Return 0
            Return TotalActWork(Period)
        End Get
    End Property

    Public ReadOnly Property TotalActualqty(ByVal Period As Integer) As Double
        Get
            If Period > UBound(TotalActQty) Then Return 0
            Return TotalActQty(Period)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Adds one worksheet row's amounts for a period to every aggregate it belongs to and returns
    ''' an ErrorList that is empty unless the row's CA conflicts with the CA already recorded for
    ''' its WBS.
    ''' </summary>
    Public Function addActual(ByVal CA As String, ByVal WBS As String, ByVal project As String, _
     ByVal cost As Double, ByVal Work As Double, ByVal Qty As Double, _
     ByVal period As Integer, ByVal row As Integer, _
     ByVal ActualsSheet As Microsoft.Office.Interop.Excel.Worksheet, _
     ByVal parent As ActualsContainer, ByVal options As CalculationOptions) As ErrorList
        Dim MyActual As Actual
        Dim CAActual As Actual
        Dim CAOnlyActual As Actual
        Dim WBSActual As Actual
        Dim TempError As New ErrorList


        ' Each side is checked on its own, so a row with both blank gets the placeholder for both
        ' CA and WBS.
        If CA = "" Then
            hasActualsByCA = False
            CA = "~*~"
        End If
        If WBS = "" Then
            hasActualsByWBS = False
            WBS = "~*~"
        End If
        ' Each lookup runs under Resume Next: reading a missing key from a Dictionary throws,
        ' leaving Err set, so the create-and-add branch below runs for a first-seen key.
        Err.Clear()
        On Error Resume Next
        ' The key is upper-cased and the comparer ignores case as well, so "ca_1:a.1" and
        ' "CA_1:A.1" land on the same entry, e.g. "CA_1:A.1.1".
        MyActual = actualsByBoth.Item(UCase(CA) & ":" & UCase(WBS))
        On Error GoTo 0
        If Err.Number <> 0 Or MyActual Is Nothing Then
            MyActual = New Actual
            MyActual.CA = CA
            MyActual.WBS = WBS
            MyActual.project = project
            ' Records the worksheet row that created the entry; the CA conflict message quotes it.
            MyActual.CAfirstseen = row
            MyActual.parent = parent
            actualsByBoth.Add(UCase(CA) & ":" & UCase(WBS), MyActual)
        End If

        On Error Resume Next
        CAActual = actualsByCA.Item(UCase(CA))
        On Error GoTo 0
        If Err.Number <> 0 Or CAActual Is Nothing Then
            CAActual = New Actual
            CAActual.CA = CA
            ' WBS is left empty because this entry sums across every WBS of the CA.
            CAActual.WBS = ""
            CAActual.project = project
            CAActual.CAfirstseen = row
            CAActual.parent = parent
            actualsByCA.Add(UCase(CA), CAActual)
        End If

        If WBS = "~*~" And CA <> "" Then
            On Error Resume Next
            CAOnlyActual = actualsByCAOnly.Item(UCase(CA))
            On Error GoTo 0
            If Err.Number <> 0 Or CAOnlyActual Is Nothing Then
                CAOnlyActual = New Actual
                CAOnlyActual.CA = CA
                CAOnlyActual.WBS = ""
                CAOnlyActual.project = project
                CAOnlyActual.CAfirstseen = row
                CAOnlyActual.parent = parent
                actualsByCAOnly.Add(UCase(CA), CAOnlyActual)
            End If
        Else
            ' Set to Nothing so the amount additions below skip the CA-only aggregate for rows
            ' that do have a WBS.
            CAOnlyActual = Nothing
        End If
        On Error Resume Next
        WBSActual = actualsByWBS.Item(UCase(WBS))
        On Error GoTo 0
        If Err.Number <> 0 Or WBSActual Is Nothing Then
            WBSActual = New Actual
            WBSActual.CA = CA
            WBSActual.WBS = WBS
            WBSActual.project = project
            ' When the row has no CA, CAfirstseen keeps its default, since there is no CA row to
            ' point back to.
            If CA <> "~*~" Then
                WBSActual.CAfirstseen = row
            End If
            WBSActual.parent = parent
            actualsByWBS.Add(UCase(WBS), WBSActual)
        ElseIf WBS <> "~*~" And WBS <> "~*~" And WBSActual.CA <> "~*~" And CA <> "~*~" And CA <> WBSActual.CA Then
            ' Reported as fatal at column 7 of the current row, naming the row where this WBS was
            ' first seen with its CA.
            TempError.AddError(New EVEError("The CA for this WBS is different to the CA for the same WBS in row " & _
            WBSActual.CAfirstseen, EVEError.ErrorLevel.FatalError, ActualsSheet, row, 7))
            ' With continueOnError set, the row's amounts are still added below to every
            ' aggregate, including this WBS's.
            If TempError.HasErrors() And Not options.continueOnError Then
                Return TempError
            End If


        End If

        ' Runs before any amount check, so the arrays reach this period even when all three
        ' amounts are zero.
        AdjustTotalArrays(period)

        ' Zero amounts are skipped, so no Actual receives an AddCost call for them; the same holds
        ' for work and quantity below.
        If cost <> 0 Then
            MyActual.AddCost(period, cost)
            CAActual.AddCost(period, cost)
            WBSActual.AddCost(period, cost)
            If Not CAOnlyActual Is Nothing Then
                CAOnlyActual.AddCost(period, cost)
            End If
            TotalActCost(period) = TotalActCost(period) + cost
            TotalActualCostSum += cost
        End If
        If Work <> 0 Then
            MyActual.AddWork(period, Work)
            CAActual.AddWork(period, Work)
            WBSActual.AddWork(period, Work)
            If Not CAOnlyActual Is Nothing Then
                CAOnlyActual.AddWork(period, Work)
            End If
            TotalActWork(period) = TotalActWork(period) + Work
            TotalActualWorkSum += Work
        End If
        If Qty <> 0 Then
            MyActual.Addqty(period, Qty)
            CAActual.Addqty(period, Qty)
            WBSActual.Addqty(period, Qty)
            If Not CAOnlyActual Is Nothing Then
                CAOnlyActual.Addqty(period, Qty)
            End If
            TotalActQty(period) = TotalActQty(period) + Qty
            TotalActualQtySum += Qty
        End If
        Return TempError

    End Function
    ''' <summary>
    ''' Grows each totals array so that Period is a valid index; ReDim Preserve keeps existing
    ''' totals, e.g. with upper bound 0 a call for period 4 gives slots 0 to 4, with 1 to 4 at zero.
    ''' Period is not changed despite ByRef.
    ''' </summary>
    Private Sub AdjustTotalArrays(ByRef Period As Integer)

        If UBound(TotalActCost) < Period Then
            ReDim Preserve TotalActCost(Period)
        End If
        If UBound(TotalActWork) < Period Then
            ReDim Preserve TotalActWork(Period)
        End If
        If UBound(TotalActQty) < Period Then
            ReDim Preserve TotalActQty(Period)
        End If
    End Sub
End Class

''' <summary>
''' Holds actual totals in a ProjectTotals by value type, offset field and period, together with
''' descriptive attributes, and writes them to a worksheet row. EAC and AC are Overridable so
''' subclasses can define their own aggregation.
''' </summary>
Friend Class ActualGrouping
    Public PeriodTotals As New ProjectTotals
    'Subclass functionality
    ' e.g. This would contain AC totals by various different methods
    ' ie. penalty, RF 50/50, closed penalty, coep total ...
    ' The actual group will contain AC by each possible type.
    ' There will only be one AC for each possible type of output datatype (Cost,work,qty) and for each different treatment
    ' e.g. Sum by row will only have 1 EAC of one type
    ' e.g. a summary row in a work sheet will have one EAC for each different summary structure level
    ' e.g. a summary wbs sheet row may have 3 eacs.

    ' These have the same XDef_ROW attributes to the subclasses defined in the APM rowXdefs / OBJXdefs methods.
    Protected Enum PeriodDataType
        Period
        Cumulative
        MovingAverage
        ToComplete
    End Enum

    Public Project As String
    Public CA As String
    Public Resource As String
    Public CAResource As String
    Public OBS As String
    Public Stage As String
    Public Area As String
    Public User1 As String
    Public User2 As String

    ''' <summary>
    ''' Writes the same value into both the early and the late EAC slot, so reads of either give the
    ''' same actual.
    ''' </summary>
    Public Sub AddActual(Period As Integer, value As Double, datatype As valueType)
        PeriodTotals.adjustvalue(datatype, offsetConstantEnum.EVECalculatedRowOffEACEarly, Period, value)
        PeriodTotals.adjustvalue(datatype, offsetConstantEnum.EVECalculatedRowOffEACLate, Period, value)
    End Sub
    ''' <summary>
    ''' Default property; the generic DataBAC, DataEAC and DataSP fields are mapped to their Early
    ''' calculated offsets, and any other field is passed to ProjectTotals unchanged.
    ''' </summary>
    Default Public ReadOnly Property TotalData(ByVal dataType As valueType, ByVal dataField As offsetConstantEnum) As Double
        Get
            If dataField = offsetConstantEnum.DataBAC Then
                dataField = offsetConstantEnum.EVECalculatedRowOffBACEarly
            ElseIf dataField = offsetConstantEnum.DataEAC Then
                dataField = offsetConstantEnum.EVECalculatedRowOffEACEarly
            ElseIf dataField = offsetConstantEnum.DataSP Then
                dataField = offsetConstantEnum.EVECalculatedRowOffSPEarly
            End If
            Return PeriodTotals.Total(dataType, dataField)
        End Get
    End Property


    ''' <summary>
    ''' Uses the same BAC/EAC/SP mapping as TotalData, but reads a single period through
    ''' ProjectTotals.index.
    ''' </summary>
    Protected ReadOnly Property PeriodData(ByVal period As Integer, ByVal dataType As valueType, ByVal dataField As offsetConstantEnum) As Double
        Get
            If dataField = offsetConstantEnum.DataBAC Then
                dataField = offsetConstantEnum.EVECalculatedRowOffBACEarly
            ElseIf dataField = offsetConstantEnum.DataEAC Then
                dataField = offsetConstantEnum.EVECalculatedRowOffEACEarly
            ElseIf dataField = offsetConstantEnum.DataSP Then
                dataField = offsetConstantEnum.EVECalculatedRowOffSPEarly
            End If
            Return PeriodTotals.index(dataType, dataField, period)
        End Get
    End Property
    ''' <summary>
    ''' Reads through the ProjectTotals default indexer, which AC uses for the Cumulative format;
    ''' the field is passed unmapped.
    ''' </summary>
    Protected ReadOnly Property CumPeriodData(ByVal period As Integer, ByVal dataType As valueType, ByVal dataField As offsetConstantEnum) As Double
        Get
            Return PeriodTotals(dataType, dataField, period)
        End Get
    End Property
    Protected ReadOnly Property toCompletePeriodData(ByVal period As Integer, ByVal dataType As valueType, ByVal dataField As offsetConstantEnum) As Double
        Get
            Return PeriodTotals.toCompleteValue(dataType, dataField, period)
        End Get
    End Property
    Protected ReadOnly Property MovingAverageData(ByVal period As Integer, ByVal dataType As valueType, ByVal dataField As offsetConstantEnum) As Double
        Get
            Return PeriodTotals.MovingAverageValue(dataType, dataField, period)
        End Get
    End Property


    ' Virtual functions that need to be overided in subclasses and an aggregation stratergy defined. see APM objectsEngine / work sheet engine / etc.
    Public Overridable ReadOnly Property EAC(ByVal period As Integer, ByVal datatype As valueType) As Double
        Get
            Return Me.TotalData(datatype, offsetConstantEnum.EVECalculatedRowOffEACEarly)
        End Get
    End Property
    ''' <summary>
    ''' Writes EAC for each period across one row, starting at Startcell; e.g. periods 3 to 5 from a
    ''' cell in column 2 fill columns 2, 3 and 4.
    ''' </summary>
    Public Sub PrintEAC(ByVal datatype As valueType, StartPeriod As Integer, endPeriod As Integer, Startcell As Microsoft.Office.Interop.Excel.Range)
        Dim Rw As Integer = Startcell.Row
        Dim Col As Integer = Startcell.Column
        Dim outputcol As Integer
        Dim i As Integer
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        For i = StartPeriod To endPeriod
            outputcol = Col + i - StartPeriod
            ws.Cells(Rw, outputcol).Value = EAC(i, datatype)
        Next i
        ' outputcol is assigned only inside the loop, so formatting is skipped when StartPeriod is
        ' greater than endPeriod and nothing was written.
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(Rw, outputcol)), datatype)
        End If
    End Sub


    ''' <summary>
    ''' Same layout as PrintEAC, but each cell takes AC for the chosen format and early or late
    ''' slot.
    ''' </summary>
    Protected Sub PrintAC(ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean, _
               ByVal StartPeriod As Integer, endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        Dim Rw As Integer = Startcell.Row
        Dim Col As Integer = Startcell.Column
        Dim outputcol As Integer
        Dim i As Integer
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        For i = StartPeriod To endPeriod
            outputcol = Col + i - StartPeriod
            ws.Cells(Rw, outputcol).Value = AC(i, datatype, dataFormat, early)
        Next i
        If StartPeriod <= endPeriod Then
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(Rw, outputcol)), datatype)
        End If
    End Sub
    ''' <summary>
    ''' Picks the early or late EAC slot, where AddActual stored the actuals, then reads it in the
    ''' requested format; any other format value throws.
    ''' </summary>
    Protected Overridable ReadOnly Property AC(ByVal period As Integer,
                                               ByVal datatype As valueType,
                                               dataFormat As PeriodDataType,
                                               ByVal early As Boolean) As Double
        Get
            Dim offsetConstant As offsetConstantEnum

            If early Then
                offsetConstant = offsetConstantEnum.EVECalculatedRowOffEACEarly
            Else
                offsetConstant = offsetConstantEnum.EVECalculatedRowOffEACLate
            End If
            Select Case dataFormat
                Case PeriodDataType.Cumulative
                    Return Me.CumPeriodData(period, datatype, offsetConstant)
                Case PeriodDataType.Period
                    Return Me.PeriodData(period, datatype, offsetConstant)
                Case PeriodDataType.MovingAverage
                    Return Me.MovingAverageData(period, datatype, offsetConstant)
                Case PeriodDataType.ToComplete
                    Return Me.toCompletePeriodData(period, datatype, offsetConstant)
                Case Else
                    Throw New System.Exception("Invalid dataformat")
            End Select

        End Get
    End Property
    ''' <summary>
    ''' Writes per-period actuals, where PrintAC below writes cumulative ones; both use the
    ''' protected PrintAC.
    ''' </summary>
    Public Sub PrintACrp(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintAC(datatype, PeriodDataType.Period, early, StartPeriod, endPeriod, Startcell)
    End Sub
    Public Sub PrintAC(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
        PrintAC(datatype, PeriodDataType.Cumulative, early, StartPeriod, endPeriod, Startcell)
    End Sub

End Class
