''' <summary>
''' Series of options associated with Histogram Reports
''' </summary>
''' <remarks>Derived from ReportOptionsBase to ensure full implementation of common ReportOption Interface</remarks>
Friend Class HybridHistogramOptions
    Inherits ReportOptionsBase

    ''' <summary>
    ''' Member collection of Histogram Report Options
    ''' </summary>
    ''' <remarks>Default constructor creates three members for Cost, Qty, Work</remarks>

    Protected myCostOptions As HistogramItems
    Protected myQtyOptions As HistogramItems
    Protected myWorkOptions As HistogramItems


    ''' <summary>
    ''' Returns True when at least one of the three histogram members is still set; the six curve
    ''' members are not checked here, but after FinaliseOptions a histogram member is cleared
    ''' whenever both its curve members are gone, so the result then reflects all nine.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        OptionsExist = Not (myCostOptions Is Nothing And myQtyOptions Is Nothing And myWorkOptions Is Nothing)
    End Function

    ''' <summary>
    ''' Runs in three passes: each histogram member is finalised and dropped with both its curve
    ''' members if it reports no options, then each surviving curve member is finalised and dropped
    ''' if empty, and finally each histogram member is cleared when both its curve members are gone.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()
        'sequence is important here. 
        'Child items are responsible for deleting themselves.
        'Deleting last child also deletes parent
        If Not myCostOptions Is Nothing Then
            myCostOptions.FinaliseOptions()
            ' When the histogram for a type is empty, its two curve members are discarded without
            ' being finalised, so the second pass finds them Nothing and skips them.
            If Not myCostOptions.OptionsExist Then
                myCostOptions = Nothing
                '4. 8. 1. 1
                mySCostOptions = Nothing
                mySPercentCostOptions = Nothing
            End If
        End If

        If Not myWorkOptions Is Nothing Then
            myWorkOptions.FinaliseOptions()
            If Not myWorkOptions.OptionsExist Then
                myWorkOptions = Nothing
                ' 4. 8. 1. 1
                mySWorkOptions = Nothing
                mySPercentWorkOptions = Nothing
            End If
        End If

        If Not myQtyOptions Is Nothing Then
            myQtyOptions.FinaliseOptions()
            If Not myQtyOptions.OptionsExist Then
                myQtyOptions = Nothing
                '4. 8. 1. 1
                mySQtyOptions = Nothing
                mySPercentQtyOptions = Nothing

            End If
        End If

        ' Second pass, covering only the curve members that survived the first pass; its results
        ' feed the final pass below.
        If Not mySCostOptions Is Nothing Then
            mySCostOptions.FinaliseOptions()
            If Not mySCostOptions.OptionsExist Then
                mySCostOptions = Nothing
            End If
        End If

        If Not mySWorkOptions Is Nothing Then
            mySWorkOptions.FinaliseOptions()
            If Not mySWorkOptions.OptionsExist Then
                mySWorkOptions = Nothing
            End If
        End If

        If Not mySQtyOptions Is Nothing Then
            mySQtyOptions.FinaliseOptions()
            If Not mySQtyOptions.OptionsExist Then
                mySQtyOptions = Nothing
            End If
        End If


        If Not mySPercentCostOptions Is Nothing Then
            mySPercentCostOptions.FinaliseOptions()
            If Not mySPercentCostOptions.OptionsExist Then
                mySPercentCostOptions = Nothing
            End If
        End If

        If Not mySPercentWorkOptions Is Nothing Then
            mySPercentWorkOptions.FinaliseOptions()
            If Not mySPercentWorkOptions.OptionsExist Then
                mySPercentWorkOptions = Nothing
            End If
        End If

        If Not mySPercentQtyOptions Is Nothing Then
            mySPercentQtyOptions.FinaliseOptions()
            If Not mySPercentQtyOptions.OptionsExist Then
                mySPercentQtyOptions = Nothing
            End If
        End If

        ' Example: cost histogram still has options but both cost curve items finalise as empty;
        ' both are cleared in the second pass, so this test clears myCostOptions too, even though
        ' it had options.
        If mySCostOptions Is Nothing And mySPercentCostOptions Is Nothing Then
            myCostOptions = Nothing
        End If
        If mySWorkOptions Is Nothing And mySPercentWorkOptions Is Nothing Then
            myWorkOptions = Nothing
        End If
        If mySQtyOptions Is Nothing And mySPercentQtyOptions Is Nothing Then
            myQtyOptions = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Accesses ReportOptions by the DataType enumeration. Used as Index.
    ''' </summary>
    ''' <param name="DataType"></param>
    ''' <value>New value of ReportOption, possibly empty</value>
    ''' <returns>Reference to existing ReportOptions.</returns>
    ''' <remarks>The existence of an empty ReportOption (i.e. nothing selected) acts an indication
    ''' that the user wants that to be included inthe report</remarks>
    Default Public Property histogramReportOptions(ByVal dataType As valueType) As HistogramItems
        Get
            ' Only the three listed valueType members are accepted; any other value throws. The
            ' result is Nothing once FinaliseOptions has cleared the member or a caller has set it
            ' to Nothing.
            Select Case dataType
                Case valueType.typeCost
                    Return Me.myCostOptions
                Case valueType.typeWork
                    Return Me.myWorkOptions
                Case valueType.typeQty
                    Return Me.myQtyOptions
                Case Else
                    Throw New ApplicationException("Invalid DataType passed to HistogramOptions.ReportOptions")
            End Select
        End Get
        Set(ByVal Value As HistogramItems)
            'Member variables will be set to Nothing if not set by User
            Select Case dataType
                ' Nothing is accepted and stored as is; OptionsExist and FinaliseOptions then
                ' treat that type as absent.
                Case valueType.typeCost
                    myCostOptions = Value
                Case valueType.typeWork
                    myWorkOptions = Value
                Case valueType.typeQty
                    myQtyOptions = Value
                Case Else
                    Throw New ApplicationException("Invalid DataType passed to HistogramOptions.ReportOptions")
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Forwards to the default indexed property, so it maps and throws in exactly the same way;
    ''' both names reach the same three fields.
    ''' </summary>
    Public Property HistogramOpts(ByVal dataType As valueType) As HistogramItems
        Get
            Return histogramReportOptions(dataType)
        End Get
        Set(ByVal Value As HistogramItems)
            histogramReportOptions(dataType) = Value
        End Set
    End Property
    ''' <summary>
    ''' Same mapping as the histogram property, but onto the plain cumulative S-curve fields; the
    ''' error text names the histogram property for every invalid type.
    ''' </summary>
    Public Property CumSReportOptions(ByVal dataType As valueType) As CumulativeSCurveItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return mySCostOptions
                Case valueType.typeWork
                    Return mySWorkOptions
                Case valueType.typeQty
                    Return mySQtyOptions
                Case Else
                    Throw New ApplicationException("Invalid DataType passed to HistogramOptions.ReportOptions")
            End Select
        End Get
        Set(ByVal value As CumulativeSCurveItems)
            ' Replacing a curve member here does not touch the matching histogram member, but
            ' setting both curve members of a type to Nothing leads FinaliseOptions to clear that
            ' histogram member as well.
            Select Case dataType
                Case valueType.typeCost
                    mySCostOptions = value
                Case valueType.typeWork
                    mySWorkOptions = value
                Case valueType.typeQty
                    mySQtyOptions = value
                Case Else
                    Throw New ApplicationException("Invalid DataType passed to HistogramOptions.ReportOptions")
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Reaches a second, separate set of three curve objects. They are built with the same
    ''' valueType as the plain S-curve set, so only the property used tells them apart.
    ''' </summary>
    Public Property CumSPercentReportOptions(ByVal dataType As valueType) As CumulativeSCurveItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return mySPercentCostOptions
                Case valueType.typeWork
                    Return mySPercentWorkOptions
                Case valueType.typeQty
                    Return mySPercentQtyOptions
                Case Else
                    Throw New ApplicationException("Invalid DataType passed to HistogramOptions.ReportOptions")
            End Select
        End Get
        Set(ByVal value As CumulativeSCurveItems)
            Select Case dataType
                Case valueType.typeCost
                    mySPercentCostOptions = value
                Case valueType.typeWork
                    mySPercentWorkOptions = value
                Case valueType.typeQty
                    mySPercentQtyOptions = value
                Case Else
                    Throw New ApplicationException("Invalid DataType passed to HistogramOptions.ReportOptions")
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Declared after the properties that use them, which Visual Basic allows. Each one belongs to
    ''' the histogram member of the same type through the clearing rules in FinaliseOptions.
    ''' </summary>
    Protected mySCostOptions As CumulativeSCurveItems
    Protected mySQtyOptions As CumulativeSCurveItems
    Protected mySWorkOptions As CumulativeSCurveItems
    Protected mySPercentCostOptions As CumulativeSCurveItems
    Protected mySPercentQtyOptions As CumulativeSCurveItems
    Protected mySPercentWorkOptions As CumulativeSCurveItems


    ''' <summary>
    ''' Populates the ReportOptions with the 3 DataTypes.
    ''' Remaining members initialised more so to clarify entity purpose.
    ''' </summary>
    ''' <remarks> </remarks>
    Public Sub New()
        ' All nine members start non-Nothing, so OptionsExist is True straight after construction.
        ' FinaliseOptions later removes the ones still left empty.
        MyBase.New()
        ' Each item is given its own valueType, so every object carries the type it covers. The
        ' three curve objects for a type share that value with its histogram object.
        myCostOptions = New HistogramItems(valueType.typeCost)
        myWorkOptions = New HistogramItems(valueType.typeWork)
        myQtyOptions = New HistogramItems(valueType.typeQty)
        mySCostOptions = New CumulativeSCurveItems(valueType.typeCost)
        mySWorkOptions = New CumulativeSCurveItems(valueType.typeWork)
        mySQtyOptions = New CumulativeSCurveItems(valueType.typeQty)
        mySPercentCostOptions = New CumulativeSCurveItems(valueType.typeCost)
        mySPercentWorkOptions = New CumulativeSCurveItems(valueType.typeWork)
        mySPercentQtyOptions = New CumulativeSCurveItems(valueType.typeQty)
    End Sub


End Class
