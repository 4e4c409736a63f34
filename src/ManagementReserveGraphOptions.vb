' Wraps the single cost-type flag set that the graph reads. The constructor creates that set.
' FinaliseOptions replaces it with Nothing when no flag is on, so OptionsExist turns False and
' ManagementReserveGraph.initialise creates no graph.
Option Explicit On
Friend Class ManagementReserveGraphOptions
    Inherits ReportOptionsBase
#Region "Variables"
    Protected myCostOptions As ManagementReserveGraphItems
    Public Overrides Function OptionsExist() As Boolean
        Return myCostOptions IsNot Nothing
    End Function
    Public Overrides Sub FinaliseOptions()
        Me.myCostOptions.FinaliseOptions()
        If Me.myCostOptions.OptionsExist = False Then
            Me.myCostOptions = Nothing
        End If
    End Sub
    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As ManagementReserveGraphItems
        Get
            ' Only typeCost is supported. Any other value type throws rather than returning
            ' Nothing.
            Select Case dataType
                Case valueType.typeCost
                    Return Me.myCostOptions
                Case Else
                    Throw New ApplicationException("Invalid data type in CumulativeSCurveOptions.ReportOptions")
            End Select
        End Get
    End Property

#End Region
    Public Sub New()
        myCostOptions = New ManagementReserveGraphItems(valueType.typeCost)
    End Sub
End Class
