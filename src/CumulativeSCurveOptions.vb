''' <summary>
''' Holds one CumulativeSCurveItems for each of cost, work and quantity, created by the constructor
''' and read back through the default ReportOptions property or OptionData. FinaliseOptions
''' finalises each set and replaces with Nothing any set that reports no options. Callers such as
''' the report initialiser therefore test each entry for Nothing and build output only for those
''' that remain.
''' </summary>
Friend Class CumulativeSCurveOptions
    Inherits ReportOptionsBase

    Protected myCostOptions As CumulativeSCurveItems
    Protected myQtyOptions As CumulativeSCurveItems
    Protected myWorkOptions As CumulativeSCurveItems

    Overrides Function OptionsExist() As Boolean
        ' True unless all three sets are Nothing; for example, if finalising left only the cost
        ' set, the result is True.
        OptionsExist = Not (myCostOptions Is Nothing And _
                            myQtyOptions Is Nothing And _
                            myWorkOptions Is Nothing)
    End Function

    ''' <summary>
    ''' Checks each set only after its own FinaliseOptions has run, so a set is dropped based on its
    ''' finalised state.
    ''' </summary>
    Overrides Sub FinaliseOptions()

        myCostOptions.FinaliseOptions()
        If Not myCostOptions.OptionsExist Then
            myCostOptions = Nothing
        End If

        myWorkOptions.FinaliseOptions()
        If Not myWorkOptions.OptionsExist Then
            myWorkOptions = Nothing
        End If

        myQtyOptions.FinaliseOptions()
        If Not myQtyOptions.OptionsExist Then
            myQtyOptions = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Default property, so callers can write opts(valueType.typeWork); any value other than the
    ''' three handled types falls out of the Select to the exception.
    ''' </summary>
    Default ReadOnly Property ReportOptions(ByVal dataType As valueType) As CumulativeSCurveItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
            End Select
            Throw New ApplicationException("Invalid data type in CumulativeSCurveOptions.ReportOptions")
        End Get
    End Property
    ''' <summary>
    ''' The same lookup under a non-default name.
    ''' </summary>
    Public ReadOnly Property OptionData(ByVal dataType As valueType) As CumulativeSCurveItems
        Get
            Return ReportOptions(dataType)
        End Get
    End Property

    Sub New()
        myCostOptions = New CumulativeSCurveItems(valueType.typeCost)
        myWorkOptions = New CumulativeSCurveItems(valueType.typeWork)
        myQtyOptions = New CumulativeSCurveItems(valueType.typeQty)
    End Sub


End Class
