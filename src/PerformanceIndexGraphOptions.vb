''' <summary>
''' Groups the report options for cost, work and quantity, each a PerformanceIndexGraphItems created
''' in the constructor. FinaliseOptions drops any set with no flag on. The indexer then hands the
''' remaining sets, or Nothing, to PerformanceIndexGraph.initialise.
''' </summary>
Class PerformanceIndexGraphOptions
  Inherits ReportOptionsBase
  Protected myCostOptions As PerformanceIndexGraphItems
  Protected myQtyOptions As PerformanceIndexGraphItems
  Protected myWorkOptions As PerformanceIndexGraphItems

  Public Overrides Function OptionsExist() As Boolean
    Dim result As Boolean

    ' True if any slot is still present; it is always True before FinaliseOptions, since the
    ' constructor fills all three.
    result = Not (myCostOptions Is Nothing And myQtyOptions Is Nothing And myWorkOptions Is Nothing)
    Return result
  End Function

  ''' <summary>
  ''' Finalises each set in the order cost, work, quantity, and sets the slot to Nothing if no flag
  ''' is on. Call it once, because a slot already set to Nothing would be dereferenced again.
  ''' </summary>
  Public Overrides Sub FinaliseOptions()
    myCostOptions.FinaliseOptions()
    If myCostOptions.OptionsExist = False Then myCostOptions = Nothing
    myWorkOptions.FinaliseOptions()
    If myWorkOptions.OptionsExist = False Then myWorkOptions = Nothing
    myQtyOptions.FinaliseOptions()
    If myQtyOptions.OptionsExist = False Then myQtyOptions = Nothing
  End Sub

  ''' <summary>
  ''' Default property indexed by data type; it returns Nothing for a slot dropped by
  ''' FinaliseOptions and throws for any other valueType.
  ''' </summary>
  Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As PerformanceIndexGraphItems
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
  ''' Fills all three slots, each tagged with its own data type, so FinaliseOptions can call into
  ''' every one.
  ''' </summary>
  Public Sub New()
    ' Build the options data structures.
    myCostOptions = New PerformanceIndexGraphItems(valueType.typeCost)
    myWorkOptions = New PerformanceIndexGraphItems(valueType.typeWork)
    myQtyOptions = New PerformanceIndexGraphItems(valueType.typeQty)
  End Sub

End Class
