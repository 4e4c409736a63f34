''' <summary>
''' Accumulates actual cost, work and quantity per integer period for one record, with a running
''' total for each. The Add methods set the matching has-flag, grow all three arrays together to
''' reach the period, then add into that slot and the total. The read properties and
''' startPeriod/finishPeriod expose the values and their index range.
''' </summary>
Friend Class Actual

    Public CA, WBS, project As String

    Public ReadOnly Property WBSSeen() As Boolean
        Get
            ' True when WBS is empty, equals "~*~", or TaskAdded is set; Or evaluates every
            ' operand.
            Return ((WBS = "") Or (WBS = "~*~") Or TaskAdded)
        End Get
    End Property

    Public TaskAdded As Boolean = False
    Public actualTotalCost As Double
    Public actualTotalWork As Double
    Public actualTotalQty As Double

    Public hasCost As Boolean
    Public hasWork As Boolean
    Public hasQty As Boolean
    Public CAfirstseen As Integer

    Private ActCost() As Double
    Private ActWork() As Double
    Private ActQty() As Double

    Public AddedToProjectTotal As Boolean
    Private ParentRef As ActualsContainer
    Public Property parent As ActualsContainer
        Get
            Return ParentRef
        End Get
        Set(ByVal Value As ActualsContainer)
            ParentRef = Value
        End Set
    End Property


    ''' <summary>
    ''' As the default property, indexing an instance by period returns its cost, and any period
    ''' outside the grown range reads 0 instead of throwing.
    ''' </summary>
    Default Public ReadOnly Property ActualCost(ByVal Period As Integer) As Double
        Get
            If Period < LBound(ActCost) Or Period > UBound(ActCost) Then
                Return 0
            Else
                Return ActCost(Period)
            End If
        End Get

    End Property

    Public ReadOnly Property ActualWork(ByVal Period As Integer) As Double
        Get
            If Period < LBound(ActWork) Or Period > UBound(ActWork) Then
                Return 0
            Else
                Return ActWork(Period)
            End If
        End Get

    End Property
    Public ReadOnly Property ActualQty(ByVal Period As Integer) As Double
        Get
            If Period < LBound(ActQty) Or Period > UBound(ActQty) Then
                Return 0
            Else
                Return ActQty(Period)
            End If
        End Get

    End Property

    ''' <summary>
    ''' Repeated calls for one period add up: AddCost(3, 5) then AddCost(3, 2) leaves ActualCost(3)
    ''' at 7 and raises actualTotalCost by 7.
    ''' </summary>
    Public Sub AddCost(ByRef Period As Integer, ByRef value As Double)
        hasCost = True
        AdjustArrays(Period)
        Me.ActCost(Period) = Me.ActCost(Period) + value
        actualTotalCost = actualTotalCost + value
    End Sub

    Public Sub AddWork(ByRef Period As Integer, ByRef value As Double)
        hasWork = True
        AdjustArrays(Period)
        Me.ActWork(Period) = Me.ActWork(Period) + value
        actualTotalWork = actualTotalWork + value
    End Sub

    Public Sub Addqty(ByRef Period As Integer, ByRef value As Double)
        hasQty = True
        AdjustArrays(Period)
        Me.ActQty(Period) = Me.ActQty(Period) + value
        actualTotalQty = actualTotalQty + value
    End Sub

    ''' <summary>
    ''' The arrays grow together, so after AddCost(5, 10) on a new instance each spans 0..5 and
    ''' ActualWork(5) reads 0. Period must be 0 or more.
    ''' </summary>
    Private Sub AdjustArrays(ByRef Period As Integer)

        If UBound(ActCost) < Period Then
            ReDim Preserve Me.ActCost(Period)
        End If

        If UBound(ActWork) < Period Then
            ReDim Preserve Me.ActWork(Period)
        End If

        If UBound(ActQty) < Period Then
            ReDim Preserve Me.ActQty(Period)
        End If
    End Sub

    ''' <summary>
    ''' Gives each array a single slot at index 0, so LBound and UBound work before anything is
    ''' added.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        ReDim Me.ActCost(0)
        ReDim Me.ActWork(0)
        ReDim Me.ActQty(0)

    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Every array starts at index 0, so each valid type gives 0; an unknown type throws.
    ''' </summary>
    Public Function startPeriod(ByRef datatype As valueType) As Integer

        If datatype = valueType.typeCost Then
            startPeriod = LBound(ActCost)
        ElseIf datatype = valueType.typeWork Then
            startPeriod = LBound(ActWork)
        ElseIf datatype = valueType.typeQty Then
            startPeriod = LBound(ActQty)
        Else
            Throw New Exception("Invalid Valuetype")
        End If

    End Function
    ''' <summary>
    ''' Because the arrays share one length, this is the highest period added for any type, not just
    ''' this one.
    ''' </summary>
    Public Function finishPeriod(ByRef datatype As valueType) As Integer

        If datatype = valueType.typeCost Then
            finishPeriod = UBound(ActCost)
        ElseIf datatype = valueType.typeWork Then
            finishPeriod = UBound(ActWork)
        ElseIf datatype = valueType.typeQty Then
            finishPeriod = UBound(ActQty)
        Else
            Throw New Exception("Invalid Valuetype")
        End If

    End Function


End Class
