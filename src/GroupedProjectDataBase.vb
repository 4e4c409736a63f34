    ''' <summary>
    ''' Summing data from group of ProjectDataBase
    ''' </summary>
Friend Class GroupedProjectDataBase
    Inherits PeriodDataBase

    ''' <summary>
    ''' Member data objects in insertion order; every total and check below loops over this list, so
    ''' an empty group gives 0 for each sum and True for each has-check.
    ''' </summary>
    Private ProjectDataGroup As New List(Of PeriodDataBase)

    ''' <summary>
    ''' Add data to calculate total values
    ''' </summary>
    Public Sub addItem(ByVal NewItem As PeriodDataBase)
        ' No duplicate check is made, so the same object added twice is counted twice in every
        ' total (BAC 100 added twice gives 200).
        ProjectDataGroup.Add(NewItem)
    End Sub

    ''' <summary>
    ''' List of grouped data for looping
    ''' </summary>
    Public ReadOnly Property Items As List(Of PeriodDataBase)
        Get
            ' Returns the internal list itself, not a copy, so callers that add or remove items
            ' through it change the group's totals directly.
            Return ProjectDataGroup
        End Get
    End Property

#Region "Data checking"

    ''' <summary>
    ''' Check if all data has cost data
    ''' </summary>
    Public Overrides ReadOnly Property hasCost As Boolean
        Get
            ' Starts True so an empty group reports True; the non-short-circuit And still reads
            ' hasCost on every member, and one False makes the result False (True, False, True
            ' gives False).
            Dim result As Boolean = True
            For Each p As PeriodDataBase In ProjectDataGroup
                result = result And p.hasCost
            Next

            Return result
        End Get
    End Property

    ''' <summary>
    ''' Same all-members rule as hasCost, applied to work data.
    ''' </summary>
    Public Overrides ReadOnly Property hasWork As Boolean
        Get
            Dim result As Boolean = True
            For Each p As PeriodDataBase In ProjectDataGroup
                result = result And p.hasWork
            Next

            Return result
        End Get
    End Property

    ''' <summary>
    ''' Same all-members rule as hasCost, applied to quantity data.
    ''' </summary>
    Public Overrides ReadOnly Property hasQty As Boolean
        Get
            Dim result As Boolean = True
            For Each p As PeriodDataBase In ProjectDataGroup
                result = result And p.hasQty
            Next

            Return result
        End Get
    End Property

    ''' <summary>
    ''' Same all-members rule as hasCost, applied to SP data.
    ''' </summary>
    Public Overrides ReadOnly Property hasSP As Boolean
        Get
            Dim result As Boolean = True
            For Each p As PeriodDataBase In ProjectDataGroup
                result = result And p.hasSP
            Next

            Return result
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Get budget at completion of one period
    ''' </summary>
    Public Overrides Function BAC(ByVal period As Integer, ByVal datatype As valueType) As Double
        ' Uses the function name as the accumulator, so the sum of each member's BAC for the same
        ' period and type is returned; members at 100 and 250 give 350.
        BAC = 0
        For Each p As PeriodDataBase In ProjectDataGroup
            BAC += p.BAC(period, datatype)
        Next
    End Function

    ''' <summary>
    ''' Get EAC of one period
    ''' </summary>
    Public Overrides Function EAC(ByVal period As Integer, ByVal datatype As valueType) As Double
        ' Sums each member's EAC for the period and value type, the same way BAC does.
        EAC = 0
        For Each p As PeriodDataBase In ProjectDataGroup
            EAC += p.EAC(period, datatype)
        Next
    End Function

    ''' <summary>
    ''' Get total SP of one period
    ''' </summary>
    Public Overrides Function SP(ByVal period As Integer) As Double
        ' Sums each member's SP for the period; unlike BAC and EAC there is no value type to pass
        ' on.
        SP = 0
        For Each p As PeriodDataBase In ProjectDataGroup
            SP += p.SP(period)
        Next
    End Function

    ''' <summary>
    ''' EV of one period
    ''' </summary>
    Protected Overrides ReadOnly Property EV(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            ' dataFormat picks which member accessor is summed: cumulative, per-period or moving
            ' average, with early passed through unchanged. A format outside these three adds
            ' nothing, so the result stays 0.
            EV = 0
            For Each p As PeriodDataBase In ProjectDataGroup
                If dataFormat = PeriodDataType.Cumulative Then
                    EV += p.EVval(period, datatype, early)
                ElseIf dataFormat = PeriodDataType.Period Then
                    EV += p.EVrpVal(period, datatype, early)
                ElseIf dataFormat = PeriodDataType.MovingAverage Then
                    EV += p.EVmovingAvgVal(period, datatype, early)
                End If
            Next
        End Get
    End Property

    ''' <summary>
    ''' PV of one period
    ''' </summary>
    Protected Overrides ReadOnly Property PV(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType) As Double
        Get
            ' Same format dispatch as EV, but PV takes no early flag.
            PV = 0
            For Each p As PeriodDataBase In ProjectDataGroup
                If dataFormat = PeriodDataType.Cumulative Then
                    PV += p.PVval(period, datatype)
                ElseIf dataFormat = PeriodDataType.Period Then
                    PV += p.PVrpVal(period, datatype)
                ElseIf dataFormat = PeriodDataType.MovingAverage Then
                    PV += p.PVmovingAvgVal(period, datatype)
                End If
            Next
        End Get
    End Property

    ''' <summary>
    ''' AC of one period
    ''' </summary>
    Protected Overrides ReadOnly Property AC(ByVal period As Integer, ByVal datatype As valueType, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            ' Same format dispatch as EV, with early passed to each member's AC accessor.
            AC = 0
            For Each p As PeriodDataBase In ProjectDataGroup
                If dataFormat = PeriodDataType.Cumulative Then
                    AC += p.ACval(period, datatype, early)
                ElseIf dataFormat = PeriodDataType.Period Then
                    AC += p.ACrpVal(period, datatype, early)
                ElseIf dataFormat = PeriodDataType.MovingAverage Then
                    AC += p.ACmovingAvgVal(period, datatype, early)
                End If
            Next
        End Get
    End Property

    ''' <summary>
    ''' PSP of one period
    ''' </summary>
    Protected Overrides ReadOnly Property PSP(ByVal period As Integer, ByVal dataFormat As PeriodDataType) As Double
        Get
            ' Same format dispatch as PV, summing PSP without a value type.
            PSP = 0
            For Each p As PeriodDataBase In ProjectDataGroup
                If dataFormat = PeriodDataType.Cumulative Then
                    PSP += p.PSPval(period)
                ElseIf dataFormat = PeriodDataType.Period Then
                    PSP += p.PSPrpVal(period)
                ElseIf dataFormat = PeriodDataType.MovingAverage Then
                    PSP += p.PSPmovingAvgVal(period)
                End If
            Next
        End Get
    End Property

    ''' <summary>
    ''' ESP of one period
    ''' </summary>
    Protected Overrides ReadOnly Property ESP(ByVal period As Integer, ByVal dataFormat As PeriodDataType, ByVal early As Boolean) As Double
        Get
            ' Same format dispatch as EV for ESP, with early passed through and no value type.
            ESP = 0
            For Each p As PeriodDataBase In ProjectDataGroup
                If dataFormat = PeriodDataType.Cumulative Then
                    ESP += p.ESPval(period, early)
                ElseIf dataFormat = PeriodDataType.Period Then
                    ESP += p.ESPrpVal(period, early)
                ElseIf dataFormat = PeriodDataType.MovingAverage Then
                    ESP += p.ESPmovingAvgVal(period, early)
                End If
            Next
        End Get
    End Property

    ''' <summary>
    ''' Assign the calculation to total data
    ''' </summary>
    Public Sub New(ByVal calc As Calculation)
        ' Chains to the private parameterless constructor first, then hands calc to the inherited
        ' setCalc, so any group built from outside gets its calculation at construction.
        Me.New()

        setCalc(calc)
    End Sub

    ''' <summary>
    ''' Private, so outside code cannot create a group without passing a Calculation.
    ''' </summary>
    Private Sub New()
    End Sub

End Class
