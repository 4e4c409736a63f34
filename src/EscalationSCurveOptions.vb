''' <summary>
''' Holds one item set each for cost, work and quantity, all created by the constructor.
''' FinaliseOptions finalises each item and replaces any that is not enabled with Nothing.
''' Afterwards, OptionsExist is True if any item remains, and the indexer returns the remaining item
''' or Nothing.
''' </summary>
Friend Class EscalationSCurveOptions
    Inherits ReportOptionsBase
    Protected myCostOptions As EscalationSCurveItems
    Protected myQtyOptions As EscalationSCurveItems
    Protected myWorkOptions As EscalationSCurveItems

    Public Overrides Function OptionsExist() As Boolean
        OptionsExist = Not (myCostOptions Is Nothing And _
                            myQtyOptions Is Nothing And _
                           myWorkOptions Is Nothing)
    End Function

    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        ' The call order here, cost then work then quantity, is independent: each item is tested
        ' only against its own enabled flag.
        If Not myCostOptions.OptionsExist Then myCostOptions = Nothing
        myWorkOptions.FinaliseOptions()
        If Not myWorkOptions.OptionsExist Then myWorkOptions = Nothing
        myQtyOptions.FinaliseOptions()
        If Not myQtyOptions.OptionsExist Then myQtyOptions = Nothing
    End Sub

    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As EscalationSCurveItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
                Case Else
                    ' Any other value type, such as typeAll, is rejected by throwing an exception.
                    Throw New ApplicationException("Invalid data type in EscalationSCurveItems.ReportOptions")
            End Select
        End Get
    End Property
    Public Sub New()
        myCostOptions = New EscalationSCurveItems(valueType.typeCost)
        myWorkOptions = New EscalationSCurveItems(valueType.typeWork)
        myQtyOptions = New EscalationSCurveItems(valueType.typeQty)

    End Sub

End Class
