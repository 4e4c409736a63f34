''' <summary>
''' Holds the user's chart selections for histograms and historical graphs. Each HistogramItems or
''' HistoricalGraphItems object is a set of Boolean series flags for one value type.
''' HistogramOptions and HistoricalGraphOptions each own three such sets, one for cost, one for work
''' and one for quantity, all created in the constructor. After the flags are set, FinaliseOptions
''' replaces any set with nothing selected by Nothing. The default indexer then returns Nothing for
''' that value type, and callers skip it. FinaliseOptions must therefore run only once, since a
''' second call would dereference a set it already dropped.
''' </summary>
Class HistogramItems
    Inherits ReportOptionsBase
    ''' <summary>
    ''' Value type these flags apply to, fixed by the constructor; reports read it to choose which
    ''' figures to print.
    ''' </summary>
    Public dataType As valueType

    Public EV_E As Boolean = False
    Public EV_L As Boolean = False
    Public EV2_E As Boolean = False
    Public EV2_L As Boolean = False
    Public PV As Boolean = False
    Public PV2 As Boolean = False
    Public AC_E As Boolean = False
    Public AC_L As Boolean = False
    Public PSP As Boolean = False
    Public ESP_E As Boolean = False
    Public ESP_L As Boolean = False
    Public P_E As Boolean
    Public P_L As Boolean
    Public NPV_E As Boolean
    Public NPV_L As Boolean
    ''' <summary>
    ''' Up to two average series; each pairs an on flag, a split choice and the field averaged, read
    ''' together by Histogram.PlotAverage.
    ''' </summary>
    Public Average1 As Boolean
    Public SplitAverage1 As Boolean
    Public AverageField1 As HistogramOptions.averageTypes
    Public Average2 As Boolean
    Public SplitAverage2 As Boolean
    Public AverageField2 As HistogramOptions.averageTypes

    ''' <summary>
    ''' True when any series flag is set; Average1 and Average2 are not tested, so a set that
    ''' selects only averages counts as empty and is dropped by FinaliseOptions.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean

        Return EV_E Or _
               EV_L Or _
               EV2_E Or _
               EV2_L Or _
               PV Or _
               PV2 Or _
               AC_E Or _
               AC_L Or _
               PSP Or _
               ESP_E Or _
               ESP_L Or _
               NPV_E Or _
               NPV_L Or _
               P_E Or _
               P_L
    End Function


    ''' <summary>
    ''' Empty: a flag set needs no finalising, but the owning options class calls it before
    ''' OptionsExist.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()

    End Sub

    Sub New(ByVal DataType As valueType)
        Me.dataType = DataType
    End Sub
End Class

Class HistogramOptions
    Inherits ReportOptionsBase
    ''' <summary>
    ''' Series an average can be taken over; the same names as the series flags in HistogramItems,
    ''' without NPV and P.
    ''' </summary>
    Public Enum averageTypes
        EV_E
        EV_L
        EV2_E
        EV2_L
        PV
        PV2
        AC_E
        AC_L
        PSP
        ESP_E
        ESP_L
    End Enum

    Protected myCostOptions As HistogramItems
    Protected myQtyOptions As HistogramItems
    Protected myWorkOptions As HistogramItems

    ''' <summary>
    ''' True while at least one set survives; before FinaliseOptions this is always true, as the
    ''' constructor fills all three fields.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        Return Not (myCostOptions Is Nothing And _
                    myQtyOptions Is Nothing And _
                    myWorkOptions Is Nothing)
    End Function

    Public Overrides Sub FinaliseOptions()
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
    ''' Default indexer, so callers can write GraphOptions(valueType.typeCost); any value type other
    ''' than cost, work or quantity throws ApplicationException.
    ''' </summary>
    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As HistogramItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
                Case Else
                    Throw New ApplicationException("Invalid DataType passed to HistogramOptions.ReportOptions")
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Same result as the default indexer, reached by name.
    ''' </summary>
    Public ReadOnly Property OptionData(ByVal dataType As valueType) As HistogramItems
        Get
            Return ReportOptions(dataType)
        End Get
    End Property

    Sub New()
        myCostOptions = New HistogramItems(valueType.typeCost)
        myWorkOptions = New HistogramItems(valueType.typeWork)
        myQtyOptions = New HistogramItems(valueType.typeQty)
    End Sub
End Class

Class HistoricalGraphItems
    Inherits ReportOptionsBase
    Public dataType As valueType

    Public BAC As Boolean = False
    Public EAC As Boolean = False
    Public SP As Boolean = False

    ''' <summary>
    ''' True when BAC, EAC or SP is selected; an all-False set is dropped by the owner's
    ''' FinaliseOptions.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        Return BAC Or _
               EAC Or _
               SP
    End Function


    Public Overrides Sub FinaliseOptions()

    End Sub

    Sub New(ByVal DataType As valueType)
        Me.dataType = DataType
    End Sub
End Class

Class HistoricalGraphOptions
    Inherits ReportOptionsBase
    Protected myCostOptions As HistoricalGraphItems
    Protected myQtyOptions As HistoricalGraphItems
    Protected myWorkOptions As HistoricalGraphItems

    Public Overrides Function OptionsExist() As Boolean
        Return Not (myCostOptions Is Nothing And _
                    myQtyOptions Is Nothing And _
                    myWorkOptions Is Nothing)
    End Function

    Public Overrides Sub FinaliseOptions()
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

    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As HistoricalGraphItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
                Case Else
                    Throw New ApplicationException("Invalid data type in HistoricalGraphOptions.ReportOptions")
            End Select
        End Get
    End Property

    Sub New()
        myCostOptions = New HistoricalGraphItems(valueType.typeCost)
        myWorkOptions = New HistoricalGraphItems(valueType.typeWork)
        myQtyOptions = New HistoricalGraphItems(valueType.typeQty)
    End Sub
End Class
