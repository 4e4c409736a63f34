''' <summary>
''' Holds the choices for the project estimates graph: one item set per data type, each with flags
''' for the series to draw, under shared Early and ToStatusOnly settings. The options object creates
''' all three item sets when it is constructed. FinaliseOptions then sets to Nothing any set with no
''' flag selected, so the indexer returns Nothing for that type and initialise makes no graph for
''' it.
''' </summary>
Friend Class ProjectEstimatesGraphItems
    Inherits EVEngine.ReportOptionsBase
    Public dataType As valueType
    Public IEAC1 As Boolean = False
    Public IEAC2 As Boolean = False
    Public IEAC3 As Boolean = False
    Public IEAC4 As Boolean = False
    Public IEAC5 As Boolean = False
    Public IEAC6 As Boolean = False
    Public IEAC1t As Boolean = False
    Public IEAC2t As Boolean = False
    Public IEAC3t As Boolean = False
    Public IEAC4t As Boolean = False
    Public MEAC As Boolean = False
    Public EAC As Boolean = False
    Public BAC As Boolean = False

    Public Overrides Function OptionsExist() As Boolean
        ' True when at least one series flag is set; EAC and BAC count the same as the estimate
        ' series.
        Return IEAC1 Or IEAC2 Or IEAC3 Or IEAC4 Or IEAC5 Or IEAC6 Or IEAC1t Or IEAC2t Or IEAC3t Or IEAC4t Or MEAC Or EAC Or BAC
    End Function

    Public Overrides Sub FinaliseOptions()
    End Sub

    Public Sub New(ByVal DataType As valueType)
        Me.dataType = DataType
    End Sub
End Class

Friend Class ProjectEstimatesGraphOptions
    Inherits EVEngine.ReportOptionsBase

    Public Early As Boolean
    Public ToStatusOnly As Boolean
    Protected myCostOptions As ProjectEstimatesGraphItems
    Protected myQtyOptions As ProjectEstimatesGraphItems
    Protected myWorkOptions As ProjectEstimatesGraphItems

    Public Overrides Function OptionsExist() As Boolean
        ' False only when all three item sets are Nothing; a single remaining set is enough to
        ' make this True.
        Return (Not (myCostOptions Is Nothing And myQtyOptions Is Nothing And myWorkOptions Is Nothing))
    End Function

    ''' <summary>
    ''' Each set is finalised and then replaced by Nothing if it has no series selected, in the
    ''' order cost, work, quantity.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        If (Not myCostOptions.OptionsExist) Then myCostOptions = Nothing

        myWorkOptions.FinaliseOptions()
        If (Not myWorkOptions.OptionsExist) Then myWorkOptions = Nothing

        myQtyOptions.FinaliseOptions()
        If (Not myQtyOptions.OptionsExist) Then myQtyOptions = Nothing
    End Sub

    ''' <summary>
    ''' Default indexer used by initialise; any value other than cost, work or quantity throws
    ''' ApplicationException.
    ''' </summary>
    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As ProjectEstimatesGraphItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
                Case Else
                    Throw New System.ApplicationException("Invalid DataType passed to HistogramOptions.ReportOptions")
            End Select
        End Get
    End Property

    ''' <summary>
    ''' All three item sets exist from construction, each tagged with its own data type, with every
    ''' series flag starting as False.
    ''' </summary>
    Public Sub New()
        myCostOptions = New ProjectEstimatesGraphItems(valueType.typeCost)
        myWorkOptions = New ProjectEstimatesGraphItems(valueType.typeWork)
        myQtyOptions = New ProjectEstimatesGraphItems(valueType.typeQty)
    End Sub
End Class
