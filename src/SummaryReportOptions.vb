''' <summary>
''' Keeps per-data-type report flags. Each SummaryReportItems holds six Boolean flags for one
''' valueType, and SummaryReportOptions owns one set each for cost, work and quantity.
''' FinaliseOptions settles each set and drops any set with no flag raised, so afterwards
''' OptionsExist tells whether any set remains. The default indexer hands out the set for cost, work
''' or quantity and throws for any other valueType.
''' </summary>
Class SummaryReportItems
    Inherits ReportOptionsBase
    Public dataType As valueType
    Public Indicies_E As Boolean = False
    Public Indicies_L As Boolean = False
    Public ESIndicies_E As Boolean = False
    Public ESIndicies_L As Boolean = False
    Public ProfitIndicies_E As Boolean = False
    Public ProfitIndicies_L As Boolean = False
    Public Overrides Function OptionsExist() As Boolean
        ' True when any of the six flags is set; dataType plays no part.
        Return Indicies_E Or Indicies_L Or
            ProfitIndicies_E Or ProfitIndicies_L Or ESIndicies_E Or ESIndicies_L
    End Function

    Public Overrides Sub FinaliseOptions()

    End Sub

    Public Sub New(ByVal newDataType As valueType)
        dataType = newDataType
    End Sub
End Class
Class SummaryReportOptions
    Inherits ReportOptionsBase

    Public StatusToEnd As Boolean

    ''' <summary>
    ''' Created by the constructor; FinaliseOptions sets each one to Nothing when none of its flags
    ''' is set.
    ''' </summary>
    Protected myCostOptions, myQtyOptions, myWorkOptions As SummaryReportItems

    Public Overrides Function OptionsExist() As Boolean
        ' While all three sets exist this is True; it can only become False after FinaliseOptions
        ' has dropped every set.
        OptionsExist = Not (myCostOptions Is Nothing And
                myQtyOptions Is Nothing And
                myWorkOptions Is Nothing)
    End Function

    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        If Not myCostOptions.OptionsExist Then myCostOptions = Nothing
        myWorkOptions.FinaliseOptions()
        If Not myWorkOptions.OptionsExist Then myWorkOptions = Nothing
        myQtyOptions.FinaliseOptions()
        If Not myQtyOptions.OptionsExist Then myQtyOptions = Nothing
    End Sub

    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As SummaryReportItems
        Get
            ' After FinaliseOptions this can return Nothing for a type whose set had no flags.
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
                Case Else
                    Throw New System.ApplicationException("Invalid DataType passed to SummaryReportOptions.ReportOptions")
            End Select
        End Get

    End Property


    Public sub New
        myCostOptions = New SummaryReportItems(valueType.typeCost)
        myWorkOptions = new SummaryReportItems(valueType.typeWork)
        myQtyOptions = new SummaryReportItems(valueType.typeQty)
    End Sub
End Class
