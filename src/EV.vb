''' <summary>
''' Provides a specific instance of the reporting value options
''' </summary>
Friend Class CustomDataReportOptions
    Inherits ReportOptionsBase

    ''' <summary>
    ''' Cumulative and Period are the only parent flags OptionsExist consults, and at least one must
    ''' be True. StatusReport plays no part in that test.
    ''' </summary>
    Public Cumulative As Boolean
    Public Period As Boolean
    Public StatusReport As Boolean
    ''' <summary>
    ''' There is one item set per value type, created in the constructor. FinaliseOptions replaces a
    ''' set with Nothing when its flags select nothing, so after finalising any of these may be
    ''' Nothing.
    ''' </summary>
    Protected myCostOptions As CustomDataReportItems
    Protected myQtyOptions As CustomDataReportItems
    Protected myWorkOptions As CustomDataReportItems

    ''' <summary>
    ''' Before FinaliseOptions all three sets exist, so the first part is True and the result rests
    ''' on Cumulative or Period alone. Afterwards it turns False once every set has been dropped.
    ''' Example: with only cost flags chosen and Period True, finalising leaves just the cost set,
    ''' so the result is True. With no flags in any set it is False even with both Cumulative and
    ''' Period set.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        OptionsExist = Not (myCostOptions Is Nothing And myQtyOptions Is Nothing And myWorkOptions Is Nothing) _
                             And (Cumulative Or Period)
    End Function
    ''' <summary>
    ''' Each set finishes its own options first, then is asked whether anything is selected and is
    ''' dropped if not. Each line dereferences its field without a Nothing check, so this expects
    ''' all three sets still present, as they are straight after construction.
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
    ''' Maps a value type to its item set. The result is Nothing for a type whose set
    ''' FinaliseOptions has dropped, so callers must check it before reading flags. Any value type
    ''' other than cost, work or quantity raises ApplicationException rather than returning Nothing.
    ''' </summary>
    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As CustomDataReportItems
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
    ''' <summary>
    ''' Named alias for the default property, with the same Nothing and exception behaviour.
    ''' </summary>
    Public ReadOnly Property Item(ByVal dataType As valueType) As CustomDataReportItems
        Get
            Return ReportOptions(dataType)
        End Get
    End Property

    ''' <summary>
    ''' Each set is built with its own value type so that its OptionsExist knows whether cost-only
    ''' flags count.
    ''' </summary>
    Public Sub New()
        myCostOptions = New CustomDataReportItems(valueType.typeCost)
        myWorkOptions = New CustomDataReportItems(valueType.typeWork)
        myQtyOptions = New CustomDataReportItems(valueType.typeQty)
    End Sub
End Class
''' <summary>
''' Holds one value type's individual output switches. Many come in _E and _L pairs that are tested
''' independently, so setting either one of a pair is enough to make the set count as selected.
''' </summary>
Friend Class CustomDataReportItems
    Inherits ReportOptionsBase

    ''' <summary>
    ''' Fixed by the constructor, this decides in OptionsExist whether the flags listed in
    ''' CostOnlyOptions are counted.
    ''' </summary>
    Public dataType As valueType

    Public EV_E As Boolean
    Public EV_L As Boolean
    Public EV2_E As Boolean
    Public EV2_L As Boolean

    Public PV As Boolean
    Public PV2 As Boolean
    Public AC_E As Boolean
    Public AC_L As Boolean

    Public ETC_E As Boolean
    Public ETC_L As Boolean

    ''' <summary>
    ''' PSP and ESP_E/ESP_L count only for a cost set, as do the P, NPV, IRR, PP, SPSV, Pvar, SPSPI
    ''' and PPI flags and the P, PP, SPSV and Pvar percent flags below.
    ''' </summary>
    Public PSP As Boolean
    Public ESP_E As Boolean
    Public ESP_L As Boolean

    Public SV_E As Boolean
    Public SV_L As Boolean
    Public SV2_E As Boolean
    Public SV2_L As Boolean

    Public CV_E As Boolean
    Public CV_L As Boolean
    Public CV2_E As Boolean
    Public CV2_L As Boolean

    Public SPV_E As Boolean
    Public SPV_L As Boolean
    Public SPV2_E As Boolean
    Public SPV2_L As Boolean

    Public P_E As Boolean
    Public P_L As Boolean
    Public NPV_E As Boolean
    Public NPV_L As Boolean
    Public IRR_E As Boolean
    Public IRR_L As Boolean

    Public PP_E As Boolean
    Public PP_L As Boolean
    Public SPSV_E As Boolean
    Public SPSV_L As Boolean
    Public Pvar_E As Boolean
    Public Pvar_L As Boolean

    Public SPI_E As Boolean
    Public SPI_L As Boolean
    Public CPI_E As Boolean
    Public CPI_L As Boolean
    Public SRI_E As Boolean
    Public SRI_L As Boolean

    Public SPSPI_E As Boolean
    Public SPSPI_L As Boolean
    Public PPI_E As Boolean
    Public PPI_L As Boolean

    Public TCPI_BAC_E As Boolean
    Public TCPI_BAC_L As Boolean
    Public TCPI_EAC_E As Boolean
    Public TCPI_EAC_L As Boolean
    Public PERCENT_COMP_BAC_E As Boolean
    Public PERCENT_COMP_BAC_L As Boolean
    Public PERCENT_SPENT_BAC_E As Boolean
    Public PERCENT_SPENT_BAC_L As Boolean
    Public PERCENT_SPENT_EAC_E As Boolean
    Public PERCENT_SPENT_EAC_L As Boolean

    Public PV_PERCENT As Boolean
    Public SV_PERCENT_E As Boolean
    Public SV_PERCENT_L As Boolean
    Public CV_PERCENT_E As Boolean
    Public CV_PERCENT_L As Boolean
    Public SPV_PERCENT_E As Boolean
    Public SPV_PERCENT_L As Boolean
    Public P_PERCENT_E As Boolean
    Public P_PERCENT_L As Boolean
    Public PP_PERCENT_E As Boolean
    Public PP_PERCENT_L As Boolean
    Public SPSV_PERCENT_E As Boolean
    Public SPSV_PERCENT_L As Boolean
    Public PVar_PERCENT_E As Boolean
    Public PVar_PERCENT_L As Boolean

    Public IEAC1_E As Boolean
    Public IEAC1_L As Boolean
    Public IEAC2_E As Boolean
    Public IEAC2_L As Boolean
    Public IEAC3_E As Boolean
    Public IEAC3_L As Boolean
    Public IEAC4_E As Boolean
    Public IEAC4_L As Boolean
    Public MEAC_E As Boolean
    Public MEAC_L As Boolean
    Public BAC As Boolean
    Public BAC2 As Boolean
    Public EAC As Boolean
    Public SP As Boolean
    Public VAC As Boolean

    Public SS_E As Boolean
    Public SS_L As Boolean
    Public SF_E As Boolean
    Public SF_L As Boolean
    Public ED_E As Boolean
    Public ED_L As Boolean
    Public BS As Boolean
    Public BF As Boolean
    Public PD As Boolean
    Public ES_E As Boolean
    Public ES_L As Boolean
    Public ESdate_E As Boolean
    Public ESdate_L As Boolean

    Public AT As Boolean
    Public SVt_E As Boolean
    Public SVt_L As Boolean
    Public SVtPercent_E As Boolean
    Public SVtPercent_L As Boolean
    Public SPIt_E As Boolean
    Public SPIt_L As Boolean
    Public TSPIpd_E As Boolean
    Public TSPIpd_L As Boolean
    Public TSPIed_E As Boolean
    Public TSPIed_L As Boolean
    Public VACt_E As Boolean
    Public VACt_L As Boolean
    Public IEACt_E As Boolean
    Public IEACt_L As Boolean
    Public IEACTdate_E As Boolean
    Public IEACTdate_L As Boolean
    Public IEAC1t_E As Boolean
    Public IEAC1t_L As Boolean
    Public IEAC2t_E As Boolean
    Public IEAC2t_L As Boolean
    Public IEAC3t_E As Boolean
    Public IEAC3t_L As Boolean
    Public IEAC4t_E As Boolean
    Public IEAC4t_L As Boolean
    Public ManagementReserve As Boolean
    Public RemainingMgmtRes_E As Boolean
    Public RemainingMgmtRes_L As Boolean

    ''' <summary>
    ''' True when any flag that is counted whatever the set's value type is set. A new flag of that
    ''' kind must be added to this chain, or selecting only it will never keep the set.
    ''' </summary>
    Private Function NonCostOptions() As Boolean
        Return EV_E Or EV_L Or PV Or EV2_E Or EV2_L Or PV2 _
                    Or AC_E Or AC_L _
                    Or ETC_E Or ETC_L _
                    Or SV_E Or SV_L Or SV2_E Or SV2_L _
                    Or CV_E Or CV_L Or CV2_E Or CV2_L _
                    Or SPV_E Or SPV_L Or SPV2_E Or SPV2_L _
                    Or SPI_E Or SPI_L _
                    Or CPI_E Or CPI_L Or SRI_E Or SRI_L _
                    Or TCPI_BAC_E Or TCPI_BAC_L _
                    Or TCPI_EAC_E Or TCPI_EAC_L _
                    Or PERCENT_COMP_BAC_E Or PERCENT_COMP_BAC_L _
                    Or PERCENT_SPENT_BAC_E Or PERCENT_SPENT_BAC_L _
                    Or PERCENT_SPENT_EAC_E Or PERCENT_SPENT_EAC_L _
                    Or PV_PERCENT _
                    Or SV_PERCENT_E Or SV_PERCENT_L _
                    Or CV_PERCENT_E Or CV_PERCENT_L _
                    Or SPV_PERCENT_E Or SPV_PERCENT_L _
                    Or IEAC1_E Or IEAC1_L _
                    Or IEAC2_E Or IEAC2_L _
                    Or IEAC3_E Or IEAC3_L _
                    Or IEAC4_E Or IEAC4_L _
                    Or MEAC_E Or MEAC_L _
                    Or BAC Or BAC2 _
                    Or EAC _
                    Or SP _
                    Or VAC _
                    Or SS_E Or SS_L _
                    Or SF_E Or SF_L _
                    Or ED_E Or ED_L _
                    Or BS _
                    Or BF _
                    Or PD _
                    Or ES_E Or ES_L _
                    Or AT _
                    Or SVt_E Or SVt_L _
                    Or SVtPercent_E Or SVtPercent_L _
                    Or SPIt_E Or SPIt_L _
                    Or TSPIpd_E Or TSPIpd_L _
                    Or TSPIed_E Or TSPIed_L _
                    Or VACt_E Or VACt_L _
                    Or IEACt_E Or IEACt_L _
                    Or IEACTdate_E Or IEACTdate_L _
                    Or IEAC1t_E Or IEAC1t_L _
                    Or IEAC2t_E Or IEAC2t_L _
                    Or IEAC3t_E Or IEAC3t_L _
                    Or IEAC4t_E Or IEAC4t_L _
                    Or ESdate_E Or ESdate_L _
                    Or ManagementReserve _
                    Or RemainingMgmtRes_E Or RemainingMgmtRes_L
    End Function

    ''' <summary>
    ''' True when any flag meaningful only for a cost set is set. OptionsExist ignores this result
    ''' for work and quantity sets, so these flags alone never keep such a set.
    ''' </summary>
    Private Function CostOnlyOptions() As Boolean
        Return PSP _
                    Or ESP_E Or ESP_L _
                    Or P_E Or P_L Or PP_E Or PP_L _
                    Or NPV_E Or NPV_L Or IRR_E Or IRR_L _
                    Or SPSV_E Or SPSV_L Or Pvar_E Or Pvar_L _
                    Or SPSPI_E Or SPSPI_L Or PPI_E Or PPI_L _
                    Or P_PERCENT_E Or P_PERCENT_L Or PP_PERCENT_E Or PP_PERCENT_L _
                    Or SPSV_PERCENT_E Or SPSV_PERCENT_L Or PVar_PERCENT_E Or PVar_PERCENT_L
    End Function

    ''' <summary>
    ''' Example: a quantity set with only NPV_E True gives False Or (False And True), which is
    ''' False, so the parent drops it. A cost set with the same single flag gives True and is kept.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        OptionsExist = NonCostOptions() Or (dataType = valueType.typeCost And CostOnlyOptions())
    End Function

    ''' <summary>
    ''' There is nothing to tidy at this level. The parent calls this immediately before
    ''' OptionsExist, so any normalising of flags added here takes effect before the keep-or-drop
    ''' decision.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()

    End Sub

    ''' <summary>
    ''' VB treats the parameter and field names as the same identifier, so Me. is what makes the
    ''' assignment target the field.
    ''' </summary>
    Public Sub New(ByVal DataType As valueType)
        Me.dataType = DataType
    End Sub
End Class
