''' <summary>
''' Collects the choices for a detail report: the breakdown flags CA, WBS, Project and CAByProject,
''' period and cumulative flags, a report duration, and one DetailReportItems set per value type
''' holding individual output switches. The constructor builds all three sets. FinaliseOptions then
''' asks each set whether any switch is set and replaces empty ones with Nothing, after which the
''' default ReportOptions property, or its alias Report, may return Nothing for a value type.
''' OptionsExist is True only while some set remains and at least one breakdown flag is set.
''' </summary>
Friend Class DetailReportOptions
    Inherits ReportOptionsBase

    ''' <summary>
    ''' The chosen value is stored in ReportDuration, which starts as WholeReport because that is
    ''' the zero-valued first member. Nothing in these classes reads it.
    ''' </summary>
    Enum ReportDurations
        WholeReport
        ToStatus
        FromStatus
    End Enum

    Public Cumulative As Boolean
    Public Period As Boolean
    Public CA As Boolean
    Public WBS As Boolean
    Public Project As Boolean
    Public ReportDuration As ReportDurations
    Public CAByProject As Boolean

    Protected myCostOptions As DetailReportItems
    Protected myQtyOptions As DetailReportItems
    Protected myWorkOptions As DetailReportItems

    ''' <summary>
    ''' Unlike the custom report, Cumulative and Period play no part here, and only the four
    ''' breakdown flags gate the result.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        OptionsExist = Not (myCostOptions Is Nothing And myQtyOptions Is Nothing And myWorkOptions Is Nothing) _
                         And (CA Or WBS Or Project Or CAByProject)
    End Function

    ''' <summary>
    ''' Dereferences each set without a check, so it expects all three still present, as they are
    ''' after construction.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        If myCostOptions.OptionsExist = False Then myCostOptions = Nothing
        myWorkOptions.FinaliseOptions()
        If myWorkOptions.OptionsExist = False Then myWorkOptions = Nothing
        myQtyOptions.FinaliseOptions()
        If myQtyOptions.OptionsExist = False Then myQtyOptions = Nothing
    End Sub

    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As DetailReportItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
                Case Else
                    Throw New System.ApplicationException("Invalid Datatype passed to DetailedReportOptions.ReportOptions")
            End Select
        End Get
    End Property
    Public ReadOnly Property Report(ByVal dataType As valueType) As DetailReportItems
        Get
            Return ReportOptions(dataType)
        End Get
    End Property

    Public Sub New()
        myCostOptions = New DetailReportItems(valueType.typeCost)
        myWorkOptions = New DetailReportItems(valueType.typeWork)
        myQtyOptions = New DetailReportItems(valueType.typeQty)
    End Sub
End Class

''' <summary>
''' Unlike CustomDataReportItems, dataType does not affect OptionsExist here, so each switch counts
''' for every value type. Fields without an initialiser, such as SPV_E, still start False.
''' </summary>
Friend Class DetailReportItems
    Inherits ReportOptionsBase

    Public dataType As valueType
    Public PV As Boolean = False
    Public PV2 As Boolean = False
    Public EV_E As Boolean = False
    Public EV_L As Boolean = False
    Public EV2_E As Boolean = False
    Public EV2_L As Boolean = False
    Public AC_E As Boolean = False
    Public AC_L As Boolean = False
    Public PSP As Boolean = False
    Public ESP_E As Boolean = False
    Public ESP_L As Boolean = False
    Public SV_E As Boolean = False
    Public SV_L As Boolean = False
    Public CV_E As Boolean = False
    Public CV_L As Boolean = False
    Public SPV_E As Boolean
    Public SPV_L As Boolean
    Public P_E As Boolean = False
    Public P_L As Boolean = False
    Public PP_E As Boolean = False
    Public PP_L As Boolean = False
    Public EV_Indicies_E As Boolean = False
    Public EV_Indicies_L As Boolean = False
    Public P_Indicies_E As Boolean = False
    Public P_Indicies_L As Boolean = False
    Public ES_Indicies_E As Boolean
    Public ES_Indicies_L As Boolean
    Public Averages As Boolean
    ''' <summary>
    ''' A switch added to the class must also be added to this chain. Otherwise selecting only that
    ''' switch leaves the set to be dropped by the parent.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        OptionsExist = PV Or PV2 _
                    Or EV_E Or EV_L Or EV2_E Or EV2_L _
                    Or AC_E Or AC_L _
                    Or PSP Or ESP_E Or ESP_L _
                    Or SV_E Or SV_L _
                    Or CV_E Or CV_L _
                    Or SPV_E Or SPV_L _
                    Or P_E Or P_L _
                    Or PP_E Or PP_L _
                    Or EV_Indicies_E Or EV_Indicies_L _
                    Or P_Indicies_E Or P_Indicies_L _
                    Or ES_Indicies_E Or ES_Indicies_L _
                    Or Averages
    End Function
    Public Overrides Sub FinaliseOptions()

    End Sub
    Public Sub New(ByVal DataType As valueType)
        Me.dataType = DataType
    End Sub

End Class
