''' <summary>
''' Stands in for a base task whose budget, estimate and SP figures can come from stored historical
''' values. BAC, EAC and SP ask the Calculation fetched by getCalc for a value for the period and
''' this task's reporting field, and use the base task's result when history is off or the lookup
''' returns a negative number. addNewValue adds nonzero amounts to the period totals and to running
''' cost, work or quantity sums, and sets the flags saying which kinds of data the task has. The
''' public constructor clears the period fields and flags, then attaches the Calculation.
''' </summary>
Friend Class CATask : Inherits EVEngine.task

    Public Overrides Function BAC(ByVal period As Integer, ByVal datatype As valueType) As Double
        Dim res As Double = -1
        Dim c As Calculation
        c = getCalc()
        ' res starts at -1, so with history off the test below always takes the base path.
        If c.useHistorical Then
            res = c.getHistoricalCAValue(period, Me.ReportingField, datatype, offsetConstantEnum.DataBAC)
        End If
        ' A negative lookup counts as no value: if period 3 returns -1, the base BAC is used, so a
        ' real stored value below zero can never be returned.
        If res < 0 Or Not c.useHistorical Then
            Return MyBase.BAC(period, datatype)
        Else
            Return res
        End If

    End Function
    Public Overrides Function EAC(ByVal period As Integer, ByVal datatype As valueType) As Double
        Dim res As Double = -1
        Dim c As Calculation
        c = getCalc()
        If c.useHistorical Then
            res = c.getHistoricalCAValue(period, Me.ReportingField, datatype, offsetConstantEnum.DataEAC)
        End If
        ' Same fallback as BAC: use the base EAC when history is off or the lookup is negative.
        If res < 0 Or Not c.useHistorical Then
            Return MyBase.EAC(period, datatype)
        Else
            Return res
        End If

    End Function
    Public Overrides Function SP(ByVal period As Integer) As Double
        Dim res As Double = -1
        Dim c As Calculation
        c = getCalc()
        If c.useHistorical Then
            ' SP has no data type argument, so the lookup always asks for cost.
            res = c.getHistoricalCAValue(period, Me.ReportingField, valueType.typeCost, offsetConstantEnum.DataSP)
        End If
        If res < 0 Or Not c.useHistorical Then
            Return MyBase.SP(period)
        Else
            Return res
        End If

    End Function
    Public Sub addNewValue(ByVal Period As Integer, ByVal value As Double, ByVal dataType As valueType, ByVal DataField As offsetConstantEnum)
        ' Zero amounts are skipped, so they never set a flag.
        If value <> 0 Then
            ' Period totals take every type and field pair, even those the branches below ignore.
            PeriodTotals.adjustvalue(dataType, DataField, Period, value)

            If dataType = valueType.typeCost And DataField = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                Me.bacValue += value
                Me.myhasEVCost = True
            ElseIf dataType = valueType.typeCost And DataField = offsetConstantEnum.EVECalculatedRowOffBAC2Early Then
                Me.BAC2Value += value
                Me.myhasEVCost = True
            ElseIf dataType = valueType.typeCost And DataField = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                Me.eacValue += value
                Me.myhasEVCost = True
            ElseIf dataType = valueType.typeCost And DataField = offsetConstantEnum.EVECalculatedRowOffSPEarly Then
                Me.spValue += value
                Me.myHasSP = True
            ElseIf dataType = valueType.typeWork And DataField = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                Me.bacwValue += value
                Me.myHasWork = True
            ElseIf dataType = valueType.typeWork And DataField = offsetConstantEnum.EVECalculatedRowOffBAC2Early Then
                Me.BACW2value += value
                Me.myHasWork = True
            ElseIf dataType = valueType.typeWork And DataField = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                Me.eacwValue += value
                Me.myHasWork = True
            ElseIf dataType = valueType.typeQty And DataField = offsetConstantEnum.EVECalculatedRowOffBACEarly Then
                Me.bacqValue += value
                Me.myHasQty = True
            ElseIf dataType = valueType.typeQty And DataField = offsetConstantEnum.EVECalculatedRowOffBAC2Early Then
                Me.BACQ2value += value
                Me.myHasQty = True
            ElseIf dataType = valueType.typeQty And DataField = offsetConstantEnum.EVECalculatedRowOffEACEarly Then
                Me.eacqValue += value
                Me.myHasQty = True
            End If

            ' Recomputed on each call from the SP and EV cost flags; work and quantity do not
            ' affect it.
            Me.myHasCost = Me.myHasSP Or Me.myhasEVCost
        End If
    End Sub


    Public Sub New(ByVal calc As Calculation)
        Me.New()
        ' The private constructor runs first to reset state, and the Calculation is attached after
        ' it, before any override calls getCalc.
        Me.setCalc(calc)
    End Sub
    Private Sub New()
        MyBase.new()
        Me.ESperiod = 0
        Me.EFperiod = 0
        Me.LSperiod = 0
        Me.LFperiod = 0
        Me.BSperiod = 0
        Me.BFperiod = 0
        Me.UseTask = True
        Me.myHasCost = False
        Me.myHasWork = False
        Me.myHasQty = False
        Me.myHasSP = False
    End Sub

End Class
