''' <summary>
''' Holds the report settings for the project variations report. There is one item object per value
''' type (cost, work and quantity), and each item has its own enabled flag. The items sit under an
''' options object that also carries the sheet name and field selection flags. Its constructor
''' builds all three items, and FinaliseOptions then drops each item that is not enabled. After
''' that, the indexer returns Nothing for the dropped types, and OptionsExist reports whether any
''' item is left.
''' </summary>
Friend Class ProjectVariationsReportItems
    Inherits ReportOptionsBase
  Public dataType As valueType
    Public Enabled As Boolean
    Public SP As Boolean
    Public Overrides Function OptionsExist() As Boolean
        Return Enabled
    End Function
    Public Overrides Sub FinaliseOptions()

    End Sub
    Public Sub New(ByVal DataType As valueType)
        MyBase.new()
        Me.dataType = DataType
    End Sub
End Class
Friend Class ProjectVariationsReportOptions
    Inherits ReportOptionsBase
    Public SourceSheetName As String
    Public project As Boolean
    Public UID As Boolean
    Public level As Boolean
    Public summary As Boolean
    Public wbs As Boolean
    Public CA As Boolean
    Public OBS As Boolean
    Public Resource As Boolean
    Public Stage As Boolean
    Public area As Boolean
    Public user1 As Boolean
    Public user2 As Boolean
    Public QuantityUnit As Boolean
    Public Groupings As New Stack(Of CAfieldType)

    Protected myCostOptions As ProjectVariationsReportItems
    Protected myQtyOptions As ProjectVariationsReportItems
    Protected myWorkOptions As ProjectVariationsReportItems

    ''' <summary>
    ''' True while at least one of the three items is still held; since the constructor creates all
    ''' three, it can only turn False after FinaliseOptions has dropped every one.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        OptionsExist = Not (myCostOptions Is Nothing And myQtyOptions Is Nothing And myWorkOptions Is Nothing)
    End Function
    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        If myCostOptions.OptionsExist() = False Then
            myCostOptions = Nothing
        End If
        myWorkOptions.FinaliseOptions()
        If myWorkOptions.OptionsExist = False Then
            myWorkOptions = Nothing
        End If
        myQtyOptions.FinaliseOptions()
        If myQtyOptions.OptionsExist = False Then
            myQtyOptions = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Indexed by value type; a type other than cost, work or quantity throws, and a type whose
    ''' item was dropped by FinaliseOptions returns Nothing.
    ''' </summary>
    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As ProjectVariationsReportItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
                Case Else
                    Throw New ApplicationException("Invalid Datatype passed to DetailedReportOptions.ReportOptions")
            End Select
        End Get
    End Property
    Public Sub New()
        MyBase.new()
        myCostOptions = New ProjectVariationsReportItems(valueType.typeCost)
        myWorkOptions = New ProjectVariationsReportItems(valueType.typeWork)
        myQtyOptions = New ProjectVariationsReportItems(valueType.typeQty)
    End Sub
End Class
