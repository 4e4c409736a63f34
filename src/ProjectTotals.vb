' Accumulates per-period project figures: ProjectTotalArray holds one grid of eleven data fields
' by period, and ProjectTotals keeps one such grid each for cost, work and quantity. Values enter
' through setValue, which overwrites, or through AdjustValue and addArray, which add. Each stored
' write updates the field's running total and its first and last period seen, and grows the period
' columns in steps of 20. Cumulative and moving-average tables are rebuilt lazily on the first
' read after a change, tracked by two dirty flags. ProjectTotals selects the grid by valueType and
' redirects a few offsets before reading.
Option Strict On
Option Explicit On

''' <summary>
''' Each row index 0 to 10 is a data field and each column is a period counted from 0. FirstData and
''' LastData hold -1 until a field receives a value.
''' </summary>
Class ProjectTotalArray
    Protected Const ArraySizeStep As Integer = 20
    Protected Totals(10) As Double
    Protected Data(10, ArraySizeStep + 1) As Double
    ''' <summary>
    ''' CumData and AvgData are caches derived from Data; the dirty flags mark them stale after
    ''' every change.
    ''' </summary>
    Protected CumData(,) As Double
    Protected AvgData(,) As Double
    Protected CumDataDirty As Boolean = True
    Protected AvgDataDirty As Boolean = True
    Protected LastData(10) As Integer
    Protected FirstData(10) As Integer
    Protected myLastDataPeriod As Integer = 0
    ''' <summary>
    ''' Fields initialise in declaration order, so this starts at 0 + 20 = 20, while Data itself is
    ''' created with columns 0 to 21.
    ''' </summary>
    Protected myLastAvailibleColumn As Integer = myLastDataPeriod + ArraySizeStep

    Public Sub New()
        Dim dataField As Integer
        For dataField = 0 To 10
            Totals(dataField) = 0.0#
            Data(dataField, 0) = 0.0#
            FirstData(dataField) = -1
            LastData(dataField) = -1
        Next dataField
    End Sub
    Public ReadOnly Property LastDataPeriod() As Integer
        Get
            Return myLastDataPeriod
        End Get
    End Property

    ''' <summary>
    ''' True when any field other than indexes 5, 6 and 7 has received a value.
    ''' </summary>
    Public ReadOnly Property hasEVdata() As Boolean
        Get
            Dim DataField As Integer
            For DataField = 0 To 10
                If DataField <> 7 And _
                DataField <> 5 And _
                 DataField <> 6 Then
                    If FirstData(DataField) <> -1 Then Return True
                End If
            Next
            Return False
        End Get
    End Property

    Public ReadOnly Property hasSPdata() As Boolean
        Get
            If FirstData(offsetConstantEnum.EVECalculatedRowOffSPEarly) <> -1 Then Return True
            If FirstData(offsetConstantEnum.EVECalculatedRowOffSPLate) <> -1 Then Return True
            If FirstData(offsetConstantEnum.EVECalculatedRowOffSPBaseline) <> -1 Then Return True
            Return False
        End Get
    End Property

    ''' <summary>
    ''' As the default property, totals(field) returns the last period with data for that field, or
    ''' -1 if it has none.
    ''' </summary>
    Default Public ReadOnly Property LastPeriod(ByVal dataField As offsetConstantEnum) As Integer
        Get
            Return LastData(dataField)
        End Get
    End Property

    Public ReadOnly Property FirstPeriod(ByVal dataField As offsetConstantEnum) As Integer
        Get
            Return FirstData(dataField)
        End Get
    End Property

    ''' <summary>
    ''' Returns the running sum of a field from period 0 up to Period. A negative Period gives 0,
    ''' and any Period past the last data period gives the full sum. For example, with values 2, 0
    ''' and 3 in periods 0 to 2, periods 0, 1, 2 and 9 give 2, 2, 5 and 5.
    ''' </summary>
    Public ReadOnly Property CumulativeTotal(ByVal Period As Integer, ByVal dataField As offsetConstantEnum) As Double
        Get
            Dim Value As Double
            Dim index As Integer
            Dim dataCol As Integer
            If Period < 0 Then Return 0.0#
            ' After any write, the whole table for all eleven fields is recomputed once and then
            ' served from the cache.
            If CumDataDirty Then
                ReDim CumData(10, Data.GetUpperBound(1))
                For index = 0 To 10
                    Value = 0.0#
                    For dataCol = 0 To myLastDataPeriod
                        ' Reading through index means entries that isZero flags count as 0.
                        Value += Me.index(CType(index, offsetConstantEnum), dataCol)
                        CumData(index, dataCol) = Value
                    Next
                Next index
                CumDataDirty = False
            End If
            If Period > myLastDataPeriod Then Return CumData(dataField, myLastDataPeriod)
            Return CumData(dataField, Period)
        End Get
    End Property

    ''' <summary>
    ''' For each period, returns the mean of the nonzero values seen so far; zero periods add to
    ''' neither the sum nor the count. For values 4, 0 and 2, periods 0, 1 and 2 give 4, 4 and 3,
    ''' and before any nonzero value the average is 0.
    ''' </summary>
    Public ReadOnly Property MovingAverage(ByVal Period As Integer, ByVal dataField As offsetConstantEnum) As Double
        Get
            Dim Value As Double
            Dim DataCount As Integer
            Dim index As Integer
            Dim dataCol As Integer
            If Period < 0 Then Return 0.0#
            If AvgDataDirty Then
                ReDim AvgData(10, Data.GetUpperBound(1))
                For index = 0 To 10
                    Value = 0.0#
                    DataCount = 0
                    For dataCol = 0 To myLastDataPeriod
                        If Me.index(CType(index, offsetConstantEnum), dataCol) <> 0 Then
                            Value += Me.index(CType(index, offsetConstantEnum), dataCol)
                            DataCount += 1
                        End If
                        If DataCount = 0 Then
                            AvgData(index, dataCol) = 0
                        Else
                            AvgData(index, dataCol) = Value / DataCount
                        End If
                    Next
                Next index
                AvgDataDirty = False
            End If
            If Period = -1 Then Return Me.index(dataField, -1)
            If Period > myLastDataPeriod Then Return AvgData(dataField, myLastDataPeriod)
            Return AvgData(dataField, Period)
        End Get
    End Property

    ''' <summary>
    ''' Reads one period's value; periods outside 0 to the last data period give 0 instead of
    ''' indexing the array.
    ''' </summary>
    Public ReadOnly Property index(ByVal datatypeOffset As offsetConstantEnum, ByVal Period As Integer) As Double
        Get
            If Period < 0 Then Return 0.0#
            If Period > myLastDataPeriod Then Return 0.0#
            If isZero(Data(datatypeOffset, Period)) Then Return 0.0#
            Return Data(datatypeOffset, Period)
        End Get
    End Property

    ''' <summary>
    ''' Totals is updated by every write, so this returns the kept sum without adding up the
    ''' columns.
    ''' </summary>
    Public ReadOnly Property Total(ByVal dataField As offsetConstantEnum) As Double
        Get
            Return Totals(dataField)
        End Get
    End Property
    ''' <summary>
    ''' Overwrites a period's value and shifts the field total by the difference: replacing 5 with 3
    ''' lowers the total by 2. Values under 0.0001 in magnitude count as zero. A zero written over a
    ''' zero, or beyond the allocated columns, is ignored, so it neither grows the array nor marks
    ''' the field as having data. A zero written over a nonzero value is stored, and FirstData and
    ''' LastData are not narrowed afterwards.
    ''' </summary>
    Public WriteOnly Property setValue(ByVal DataField As offsetConstantEnum, ByVal Offset As Integer) As Double
        Set(ByVal Value As Double)
            Dim Difference As Double
            If Offset < 0 Then Throw New Exception("Attempting to add data prior to project")
            If Math.Abs(Value) < 0.0001 Then
                If Offset > UBound(Data, 2) Then Exit Property
                If Math.Abs(Data(DataField, Offset)) < 0.0001 Then Return
            End If
            If FirstData(DataField) = -1 Then
                FirstData(DataField) = Offset
            ElseIf FirstData(DataField) > Offset Then
                FirstData(DataField) = Offset
            End If
            If LastData(DataField) = -1 Then
                LastData(DataField) = Offset
            ElseIf LastData(DataField) < Offset Then
                LastData(DataField) = Offset
            End If
            ' The array must grow before the write, because Offset may lie past the last allocated
            ' column.
            If Offset > myLastDataPeriod Then resizeArray(Offset)
            Difference = Value - Data(DataField, Offset)
            Data(DataField, Offset) = Value
            Totals(DataField) += Difference
            CumDataDirty = True
            AvgDataDirty = True
        End Set
    End Property

    ''' <summary>
    ''' Adds to a period's value instead of replacing it, and adds the same amount to the field
    ''' total. Changes under 0.0001 in magnitude are dropped without touching the period bounds, and
    ''' a negative Offset throws.
    ''' </summary>
    Public Sub AdjustValue(ByVal DataField As offsetConstantEnum, ByVal Offset As Integer, ByVal value As Double)
        If Offset < 0 Then Throw New Exception("Attempting to overwrite the project total")
        If Math.Abs(value) < 0.0001 Then Exit Sub
        If FirstData(DataField) = -1 Then
            FirstData(DataField) = Offset
        ElseIf FirstData(DataField) > Offset Then
            FirstData(DataField) = Offset
        End If
        If LastData(DataField) = -1 Then
            LastData(DataField) = Offset
        ElseIf LastData(DataField) < Offset Then
            LastData(DataField) = Offset
        End If
        If Offset > myLastDataPeriod Then resizeArray(Offset)
        Data(DataField, Offset) += value
        Totals(DataField) += value
        CumDataDirty = True
        AvgDataDirty = True
    End Sub
    ''' <summary>
    ''' Adds every field of another array period by period, up to that array's last data period;
    ''' AdjustValue skips the zero entries.
    ''' </summary>
    Public Sub addArray(ByVal newValues As ProjectTotalArray)
        Dim DataField As Integer
        Dim Period As Integer
        For DataField = 0 To 10
            For Period = 0 To newValues.LastDataPeriod
                Me.AdjustValue(CType(DataField, offsetConstantEnum), Period, newValues.index(CType(DataField, offsetConstantEnum), Period))
            Next Period
        Next DataField
    End Sub
    ''' <summary>
    ''' Moves the last data period to newLastPeriod, reallocating only when that passes the
    ''' available columns and then leaving 20 spare. For example, writing period 25 when 20 columns
    ''' are available resizes Data to columns 0 to 45 and sets the available column to 45. Callers
    ''' invoke it only with a period beyond the current last one.
    ''' </summary>
    Private Sub resizeArray(ByVal newLastPeriod As Integer)
        myLastDataPeriod = newLastPeriod
        If myLastDataPeriod <= myLastAvailibleColumn Then Exit Sub
        ' ReDim Preserve can keep the existing values here because only the last dimension
        ' changes.
        ReDim Preserve Data(10, newLastPeriod + ArraySizeStep)
        CumDataDirty = True
        AvgDataDirty = True
        myLastAvailibleColumn = newLastPeriod + ArraySizeStep
    End Sub
End Class

''' <summary>
''' Holds separate totals for cost, work and quantity and forwards each call to the one chosen by
''' valueType. Reads throw on any other valueType, while setvalue and adjustvalue ignore it.
''' </summary>
Class ProjectTotals
    Private costTotals As ProjectTotalArray
    Private workTotals As ProjectTotalArray
    Private qtyTotals As ProjectTotalArray

    ''' <summary>
    ''' As the default property, totals(type, field, period) gives the cumulative value at that
    ''' period.
    ''' </summary>
    Default Public ReadOnly Property CumulativeValue(ByVal datatype As valueType, ByVal datatypeOffset As offsetConstantEnum, ByVal period As Integer) As Double
        Get
            If datatype = valueType.typeCost Then
                Return costTotals.CumulativeTotal(period, datatypeOffset)

            ElseIf datatype = valueType.typeWork Then
                Return workTotals.CumulativeTotal(period, datatypeOffset)

            ElseIf datatype = valueType.typeQty Then
                Return qtyTotals.CumulativeTotal(period, datatypeOffset)
            Else
                Throw New Exception("Invalid Datatype")
            End If
        End Get
    End Property
    Public ReadOnly Property MovingAverageValue(ByVal datatype As valueType, ByVal datatypeOffset As offsetConstantEnum, ByVal period As Integer) As Double
        Get
            If datatype = valueType.typeCost Then
                Return costTotals.MovingAverage(period, datatypeOffset)
            ElseIf datatype = valueType.typeWork Then
                Return workTotals.MovingAverage(period, datatypeOffset)
            ElseIf datatype = valueType.typeQty Then
                Return qtyTotals.MovingAverage(period, datatypeOffset)
            Else
                Throw New Exception("Invalid Datatype")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gives the remaining amount after a period as total minus cumulative, so a total of 100 with
    ''' 40 reached by period 3 gives 60. Total maps EAC late to EAC early, but the cumulative read
    ''' does not.
    ''' </summary>
    Public ReadOnly Property toCompleteValue(ByVal datatype As valueType, ByVal datatypeOffset As offsetConstantEnum, ByVal period As Integer) As Double
        Get
            Return Total(datatype, datatypeOffset) - CumulativeValue(datatype, datatypeOffset, period)
        End Get
    End Property

    Public ReadOnly Property index(ByVal datatype As valueType, ByVal datatypeOffset As offsetConstantEnum, ByVal Offset As Integer) As Double
        Get
            ' DataBAC, DataEAC and DataSP are read from the early calculated rows, so
            ' single-period reads of these offsets never reach their own rows.
            If datatypeOffset = offsetConstantEnum.DataBAC Then
                datatypeOffset = offsetConstantEnum.EVECalculatedRowOffBACEarly
            ElseIf datatypeOffset = offsetConstantEnum.DataEAC Then
                datatypeOffset = offsetConstantEnum.EVECalculatedRowOffEACEarly
            ElseIf datatypeOffset = offsetConstantEnum.DataSP Then
                datatypeOffset = offsetConstantEnum.EVECalculatedRowOffSPEarly
            End If

            If datatype = valueType.typeCost Then
                Return costTotals.index(datatypeOffset, Offset)
            ElseIf datatype = valueType.typeWork Then
                Return workTotals.index(datatypeOffset, Offset)
            ElseIf datatype = valueType.typeQty Then
                Return qtyTotals.index(datatypeOffset, Offset)
            Else
                Throw New Exception("Invalid Datatype")
            End If
        End Get
    End Property
    Public WriteOnly Property setvalue(ByVal datatype As valueType, ByVal datatypeOffset As offsetConstantEnum, ByVal Offset As Integer) As Double
        Set(ByVal Value As Double)
            If datatype = valueType.typeCost Then
                costTotals.setValue(datatypeOffset, Offset) = Value
            ElseIf datatype = valueType.typeWork Then
                workTotals.setValue(datatypeOffset, Offset) = Value
            ElseIf datatype = valueType.typeQty Then
                qtyTotals.setValue(datatypeOffset, Offset) = Value
            End If
        End Set
    End Property

    Public Sub adjustvalue(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum, ByVal Offset As Integer, ByVal value As Double)
        If datatype = valueType.typeCost Then
            costTotals.AdjustValue(datafield, Offset, value)
        ElseIf datatype = valueType.typeWork Then
            workTotals.AdjustValue(datafield, Offset, value)
        ElseIf datatype = valueType.typeQty Then
            qtyTotals.AdjustValue(datafield, Offset, value)
        End If
    End Sub

    Public ReadOnly Property Total(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum) As Double
        Get
            ' The EAC late total is always served from the EAC early row.
            If datafield = offsetConstantEnum.EVECalculatedRowOffEACLate Then
                datafield = offsetConstantEnum.EVECalculatedRowOffEACEarly
            End If
            If datatype = valueType.typeCost Then
                Return costTotals.Total(datafield)
            ElseIf datatype = valueType.typeWork Then
                Return workTotals.Total(datafield)
            ElseIf datatype = valueType.typeQty Then
                Return qtyTotals.Total(datafield)
            Else
                Throw New Exception("Invalid Datatype")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Spreads a field's total evenly across its first to last data period inclusive, and gives 0
    ''' outside that span. With data from period 2 to 5 and a total of 80, each of periods 2 to 5
    ''' gets 80 / 4 = 20.
    ''' </summary>
    Public ReadOnly Property Average(ByVal period As Integer, ByVal datatype As valueType, ByVal datafield As offsetConstantEnum) As Double
        Get
            Dim startPeriod As Integer = firstPeriod(datatype, datafield)
            Dim endPeriod As Integer = LastPeriod(datatype, datafield)
            If period < startPeriod Or period > endPeriod Then Return 0.0#
            Dim Total As Double = Me.Total(datatype, datafield)
            Return Total / (endPeriod - startPeriod + 1)
        End Get
    End Property

    Public ReadOnly Property firstPeriod(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum) As Integer
        Get
            If datatype = valueType.typeCost Then
                Return costTotals.FirstPeriod(datafield)
            ElseIf datatype = valueType.typeWork Then
                Return workTotals.FirstPeriod(datafield)
            ElseIf datatype = valueType.typeQty Then
                Return qtyTotals.FirstPeriod(datafield)
            Else
                Throw New Exception("Invalid Datatype")
            End If
        End Get
    End Property

    Public ReadOnly Property lastDataPeriod(ByVal datatype As valueType) As Integer
        Get
            If datatype = valueType.typeCost Then
                Return costTotals.LastDataPeriod
            ElseIf datatype = valueType.typeWork Then
                Return workTotals.LastDataPeriod
            ElseIf datatype = valueType.typeQty Then
                Return qtyTotals.LastDataPeriod
            Else
                Throw New Exception("Invalid Datatype")
            End If
        End Get
    End Property

    Public ReadOnly Property LastPeriod(ByVal datatype As valueType, ByVal datafield As offsetConstantEnum) As Integer
        Get
            If datatype = valueType.typeCost Then
                Return costTotals.LastPeriod(datafield)
            ElseIf datatype = valueType.typeWork Then
                Return workTotals.LastPeriod(datafield)
            ElseIf datatype = valueType.typeQty Then
                Return qtyTotals.LastPeriod(datafield)
            Else
                Throw New Exception("Invalid Datatype")
            End If
        End Get
    End Property

    Public ReadOnly Property HasEVdata(ByVal datatype As valueType) As Boolean
        Get
            If datatype = valueType.typeCost Then Return costTotals.hasEVdata
            If datatype = valueType.typeWork Then Return workTotals.hasEVdata
            If datatype = valueType.typeQty Then Return qtyTotals.hasEVdata
            Throw New Exception("Invalid Datatype")
        End Get
    End Property

    ''' <summary>
    ''' Only the cost totals are checked for SP data.
    ''' </summary>
    Public ReadOnly Property HasSPdata() As Boolean
        Get
            Return costTotals.hasSPdata
        End Get
    End Property


    ''' <summary>
    ''' Merges another ProjectTotals into this one by adding each of its three arrays to the
    ''' matching array here.
    ''' </summary>
    Public Sub AddTotoals(ByVal newValues As ProjectTotals)
        costTotals.addArray(newValues.costTotals)
        workTotals.addArray(newValues.workTotals)
        qtyTotals.addArray(newValues.qtyTotals)
    End Sub

    ''' <summary>
    ''' Each value type gets its own empty array, so all three exist before any read or write.
    ''' </summary>
    Public Sub New()
        costTotals = New ProjectTotalArray
        workTotals = New ProjectTotalArray
        qtyTotals = New ProjectTotalArray
    End Sub
End Class
