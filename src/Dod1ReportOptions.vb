''' <summary>
''' Holds the settings for a DoD1 cost report: the CA and WBS flags, budget and estimate figures,
''' and one item set created for cost data in the constructor. FinaliseOptions passes finalising on
''' to that item set and drops it if no report type was chosen. After that, OptionsExist is true
''' only when the item set survived and CA or WBS is set. The indexer returns the item set for
''' typeCost and throws for any other data type.
''' </summary>
Friend Class Dod1Options
    Inherits ReportOptionsBase

    Public CA, WBS As Boolean
    Public common As DoDCommon
    Public budgetQuantity As Integer
    Public Overhead As Double
    Public CostOfMoney As Double
    Public GeneralAdmin As Double
    Public UndistributedBudget As Double
    Public ManagementReserve As Double
    Public CostOfUnpricedWork As Double
    Public UsePercentForTargetProfit As Boolean
    Public targetProfit As Double
    Public EstOverhead As Double
    Public EstCostOfMoney As Double
    Public EstGeneralAdmin As Double
    Public EstUndistributedBudget As Double
    Public EstManagementReserve As Double
    Public ShareRatioPercent As Double
    Public ContractCeiling As Double
    Public EstimatedContractCeiling As Double
    Public ToStatus As Boolean

    Protected myCostOptions As DoD1Items

    Public Overrides Function OptionsExist() As Boolean
        Dim tmpExist As Boolean = Not (myCostOptions Is Nothing)
        Return tmpExist And (CA Or WBS)

    End Function

    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        ' Once cleared, OptionsExist returns False and the indexer returns Nothing for cost.
        If Not myCostOptions.OptionsExist Then myCostOptions = Nothing

    End Sub

    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As DoD1Items
        Get
            Select Case dataType
                Case valueType.typeCost : Return myCostOptions
            End Select
            Throw New System.ApplicationException("Invalid Datatype passed to DetailedReportOptions.ReportOptions")
        End Get
    End Property

    Public Sub New()
        myCostOptions = New DoD1Items(valueType.typeCost)

    End Sub

End Class

Friend Class DoD1Items
    Inherits ReportOptionsBase

    Public reportType As DOD1Type = DOD1Type.NONE
    Public dataType As valueType

    Public Overrides Function OptionsExist() As Boolean
        ' Items count as set only after reportType has moved off its NONE default.
        Return reportType <> DOD1Type.NONE

    End Function

    Public Overrides Sub FinaliseOptions()

    End Sub

    Public Sub New(ByVal itemDataType As valueType)
        dataType = itemDataType

    End Sub

End Class
