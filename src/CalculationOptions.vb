''' <summary>
''' Holds the settings that steer one calculation: unit scales, the filter, rollup and reporting
''' field, and flags for data sources and error handling. The constructor applies reset's defaults,
''' and Clone gives a shallow copy.
''' </summary>
Friend Class CalculationOptions
    Implements System.ICloneable

    Public CostUnits As UnitScale
    Public WorkUnits As UnitScale
    Public QtyUnits As UnitScale
    Public Filter As Filters
    Public ReportingField As CAfieldType
    Public rollup As CARollUp
    Public WBSRollupLevel As Integer
    Public PercentComplete As Boolean
    Public historical As Boolean
    Public SPasBAC As Boolean
    Public BAC2asBAC As Boolean
    Public CostConversion As Boolean
    Public CostconversionValue As Double
    Public Actuals As Boolean
    Public Staffing As Boolean
    Public StaffingRate As Double
    Public PVPercent As Boolean
    Public IncludeUnaprovedVariances As Boolean
    Public silenceRollups As Boolean
    Public CashPosition As Boolean
    Public EstimateData As Boolean
    Public calculationtype As periodCalculations
    Public StrictErrorChecking As Boolean
    Public silentErrors As Boolean
    Public SupressCalculation As Boolean
    ''' <summary>
    ''' When False, EscalationIndex.LoadData returns at the first fatal error it records; when True
    ''' it keeps reading and substitutes placeholders for bad cells.
    ''' </summary>
    Public continueOnError As Boolean
    Public UsePV2asPV As Boolean




    ''' <summary>
    ''' Restores defaults: all three unit scales to Units, every flag False except PercentComplete,
    ''' historical and Actuals, and both multipliers to 1. A new Filters object replaces the old
    ''' one, so earlier holders of the old reference keep the previous filter.
    ''' </summary>
    Public Sub reset()
        CostUnits = UnitScale.Units
        WorkUnits = UnitScale.Units
        QtyUnits = UnitScale.Units
        Filter = New Filters()
        calculationtype = New periodCalculations
        ReportingField = CAfieldType.CA
        rollup = New CARollUp
        WBSRollupLevel = -1
        PercentComplete = True
        historical = True
        SPasBAC = False
        BAC2asBAC = False
        CostConversion = False
        CostconversionValue = 1
        Actuals = True
        PVPercent = False
        IncludeUnaprovedVariances = False
        CashPosition = False
        silenceRollups = False
        EstimateData = False
        StrictErrorChecking = False
        silentErrors = False
        SupressCalculation = False
        Staffing = False
        StaffingRate = 1
        UsePV2asPV = False
        continueOnError = False
    End Sub


    Public Sub New()
        reset()
    End Sub

    ''' <summary>
    ''' MemberwiseClone copies fields shallowly, so the clone and the original share one Filters
    ''' instance and a change made through either shows in both.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return Me.MemberwiseClone
    End Function
End Class
