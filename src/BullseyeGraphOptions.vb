''' <summary>
''' Holds one BullseyeGraphItems set for each of four value types (cost, work, quantity and profit),
''' all created by the constructor, and returns the set for a given value type through the default
''' indexer. FinaliseOptions finalises every set and discards any set that then has no options.
''' After that, OptionsExist reports whether at least one set is still held.
''' </summary>
Friend Class BullseyeGraphOptions
	Inherits ReportOptionsBase

	Protected myCostOptions, myQtyOptions, myWorkOptions, myProfitOptions As BullseyeGraphItems

#Region " Accessor Functions "
	Public Overrides Function OptionsExist() As Boolean
		' Or evaluates all four tests, so this is true while any set is held, which is always the
		' case before FinaliseOptions.
		Return (myCostOptions IsNot Nothing Or myQtyOptions IsNot Nothing Or myWorkOptions IsNot Nothing Or myProfitOptions IsNot Nothing)
	End Function

	Public Overrides Sub FinaliseOptions()
		myCostOptions.FinaliseOptions()
		If myCostOptions.OptionsExist = False Then myCostOptions = Nothing
		myWorkOptions.FinaliseOptions()
		If myWorkOptions.OptionsExist = False Then myWorkOptions = Nothing
		myQtyOptions.FinaliseOptions()
		If myQtyOptions.OptionsExist = False Then myQtyOptions = Nothing
		myProfitOptions.FinaliseOptions()
		If myProfitOptions.OptionsExist = False Then myProfitOptions = Nothing
	End Sub

	Default Public ReadOnly Property ReportOptions(ByVal dataType As EVEngine.valueType) As BullseyeGraphItems
		Get
			' After FinaliseOptions, a valid value type returns Nothing if its set was discarded.
			Select Case dataType
				Case valueType.typeCost : Return myCostOptions
				Case valueType.typeWork : Return myWorkOptions
				Case valueType.typeQty : Return myQtyOptions
				Case valueType.typeSP : Return myProfitOptions
				Case Else : Throw New ApplicationException("Invalid DataType passed to BullseyeGraphOptions.ReportOptions")
			End Select
		End Get
	End Property
	Public ReadOnly Property GraphAtNodes(ByVal dataType As EVEngine.valueType) As BullseyeGraphItems
		Get
			' Same result as the default indexer, including its Nothing and exception cases.
			Return ReportOptions(dataType)
		End Get
	End Property
#End Region

#Region " Constructors "
	Public Sub New()
		MyBase.New()
		myCostOptions = New BullseyeGraphItems(valueType.typeCost)
		myWorkOptions = New BullseyeGraphItems(valueType.typeWork)
		myQtyOptions = New BullseyeGraphItems(valueType.typeQty)
		myProfitOptions = New BullseyeGraphItems(valueType.typeSP)
	End Sub
#End Region

End Class
