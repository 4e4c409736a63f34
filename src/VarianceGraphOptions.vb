''' <summary>
''' Keeps one VarianceGraphItems set for each value type: cost, quantity and work. FinaliseOptions
''' finalises each set and replaces any set that then reports no options with Nothing. After that,
''' OptionsExist and the ReportOptions indexer reflect only the sets that are left.
''' </summary>
Friend Class VarianceGraphOptions
    Inherits ReportOptionsBase

    Protected myCostOptions As New VarianceGraphItems(valueType.typeCost)
    Protected myQtyOptions As New VarianceGraphItems(valueType.typeQty)
    Protected myWorkOptions As New VarianceGraphItems(valueType.typeWork)

    Public Overrides Function OptionsExist() As Boolean
        ' True while at least one of the three sets is still present. All three are built with the
        ' object, so this is True until FinaliseOptions has pruned every set.
        Return Not (myCostOptions Is Nothing And myQtyOptions Is Nothing And myWorkOptions Is Nothing)
    End Function

    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        ' Each set is finalised before its own OptionsExist is tested, so the pruning decision
        ' sees the finalised state.
        If Not myCostOptions.OptionsExist Then myCostOptions = Nothing

        myWorkOptions.FinaliseOptions()
        If Not myWorkOptions.OptionsExist Then myWorkOptions = Nothing

        myQtyOptions.FinaliseOptions()
        If Not myQtyOptions.OptionsExist Then myQtyOptions = Nothing
    End Sub

    ''' <summary>
    ''' Returns Nothing for a type whose set was pruned, so callers must test the result, as
    ''' VariancePercentGraph.initialise does.
    ''' </summary>
    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As VarianceGraphItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
                Case Else
                    Throw New System.ApplicationException("Invalid DataType passed to VarianceGraphOptions.ReportOptions")
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Non-default alias of ReportOptions.
    ''' </summary>
    Public ReadOnly Property Item(ByVal dataType As valueType) As VarianceGraphItems
        Get
            Return ReportOptions(dataType)
        End Get
    End Property


End Class
