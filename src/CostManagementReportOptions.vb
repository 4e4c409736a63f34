' Holds the options for a cost management report: general switches and grouping fields on the
' outer class, plus one flag set per data type (cost, work, quantity) held in
' CostManagemetReportItems. The constructor creates all three flag sets. FinaliseOptions then sets
' to Nothing each flag set whose flags are all off, so anything read afterwards through the
' default indexer or the costs, work and qty properties can be Nothing. The outer OptionsExist
' needs at least one flag set left and at least one grouping. Each flag set answers its own
' OptionsExist from its grouped has... checks.
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Top-level options object. It owns its three per-type flag sets, and only FinaliseOptions
''' replaces them, with Nothing.
''' </summary>
Friend Class CostManagementReportOptions
	Inherits ReportOptionsBase
    '''''''''''''''''''''''''''''''''
    '''''''''general Options'''''''''
    '''''''''''''''''''''''''''''''''
    Public Cumulative As Boolean
    Public AtCompletion As Boolean
    Public ToComplete As Boolean
    Public PreviousPeriod As Boolean
    Public ThisPeriod As Boolean
    Public IncludeDates As Boolean

    Public includeProject As Boolean
    Public includeWBS As Boolean
    Public includeCA As Boolean
    Public includeOBS As Boolean
    Public includeResource As Boolean
    Public includeStage As Boolean
    Public includeArea As Boolean
    Public includeUser1 As Boolean
    Public includeUser2 As Boolean

    Public IncludeUnits As Boolean
    ''' <summary>
    ''' Grouping fields are held as a stack, so the last one pushed is the first popped. The stack
    ''' is created inline, so it is never Nothing after construction. OptionsExist treats an empty
    ''' stack as no report, whatever flags are set.
    ''' </summary>
    Public Groupings As New Stack(Of CAfieldType)

    '''''''''''''''''''''''''''''''''
    '''''''''specific options''''''''
    '''''''''''''''''''''''''''''''''
    Protected myCostOptions As CostManagemetReportItems
    Protected myQtyOptions As CostManagemetReportItems
    Protected myWorkOptions As CostManagemetReportItems
    Public Overrides Function OptionsExist() As Boolean
        ' Uses non-short-circuit And, so tmp is True only when all three flag sets have been
        ' cleared. Before FinaliseOptions none of them is Nothing, so the result then depends only
        ' on Groupings.
        Dim tmp As Boolean = (myCostOptions Is Nothing And myQtyOptions Is Nothing And myWorkOptions Is Nothing)
        ' Example: with the cost flags set, work and qty cleared and one grouping pushed, tmp is
        ' False and Count is 1, so the result is True. The same state with an empty stack gives
        ' False.
        Return (Not (tmp)) And (Groupings.Count > 0)
    End Function
    ''' <summary>
    ''' Run this at most once. It calls FinaliseOptions on each field before testing it, and a field
    ''' cleared by an earlier call is Nothing. The order is cost, work, then quantity.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        ' A flag set with no flag on is discarded, so later lookups see Nothing rather than an
        ' empty set.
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
    ''' Default indexer, so callers can write options(valueType.typeCost). It returns the same
    ''' object as the matching named property, which is Nothing once finalisation has discarded it.
    ''' </summary>
    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As CostManagemetReportItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
                ' Any valueType other than the three handled here raises ApplicationException
                ' instead of returning Nothing, so Nothing keeps meaning only a discarded set.
                Case Else
                    Throw New ApplicationException("Invalid Datatype passed to DetailedReportOptions.ReportOptions")
            End Select
        End Get
    End Property
    Public ReadOnly Property costs() As CostManagemetReportItems
        Get
            Return myCostOptions
        End Get
    End Property
    Public ReadOnly Property work() As CostManagemetReportItems
        Get
            Return myWorkOptions
        End Get
    End Property
    Public ReadOnly Property qty() As CostManagemetReportItems
        Get
            Return myQtyOptions
        End Get
    End Property
    ''' <summary>
    ''' All three flag sets exist from construction, so callers can set flags on costs, work and qty
    ''' before FinaliseOptions without checking for Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        myCostOptions = New CostManagemetReportItems(valueType.typeCost)
        myWorkOptions = New CostManagemetReportItems(valueType.typeWork)
        myQtyOptions = New CostManagemetReportItems(valueType.typeQty)
    End Sub

End Class

''' <summary>
''' Flag set for one data type. Each Boolean switches one metric or indicator on, and the has...
''' functions group the flags into report sections. A flag can fall in several sections: EV_E, for
''' example, counts for this period, cumulative and to complete.
''' </summary>
Friend Class CostManagemetReportItems
    Inherits ReportOptionsBase

    ''' <summary>
    ''' Set by the constructor. OptionsExist ignores it and looks only at the flags.
    ''' </summary>
    Public dataType As valueType

    Public BACorig As Boolean
    Public AV As Boolean
    Public BAC As Boolean
    Public BAC2 As Boolean
    Public EAC As Boolean
    Public ACOM As Boolean
    Public PCOM As Boolean
    Public SCOM_E As Boolean
    Public SCOM_L As Boolean
    Public SP As Boolean
    Public P As Boolean
    Public PP As Boolean
    Public BACdelta As Boolean

    Public VAC As Boolean
    Public VAC_PERCENT As Boolean
    Public BACvar As Boolean
    Public EACvar As Boolean
    Public SPvar As Boolean
    Public BACvar_PERCENT As Boolean
    Public EACvar_PERCENT As Boolean
    Public SPvar_PERCENT As Boolean

    Public EV_E As Boolean
    Public EV_L As Boolean
    Public PV As Boolean
    Public AC_E As Boolean
    Public AC_L As Boolean
    Public PSP As Boolean
    Public ESP_E As Boolean
    Public ESP_L As Boolean

    Public SV_E As Boolean
    Public SV_L As Boolean
    Public CV_E As Boolean
    Public CV_L As Boolean
    Public SPV_E As Boolean
    Public SPV_L As Boolean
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

    Public pFactor_E As Boolean
    Public pFactor_L As Boolean

    Public ManagementReserve As Boolean
    Public RMR3_E As Boolean
    Public RMR3_L As Boolean


    ''' <summary>
    ''' Each has... function combines its section's flags with non-short-circuit Or, which on
    ''' Booleans is a plain logical OR.
    ''' </summary>
    Public Function hasPreviousPeriodMetrics() As Boolean
        Return (BAC Or EAC)
    End Function
    ''' <summary>
    ''' ManagementReserve and the RMR3 flags count here and again in hasCumulativeMatrics.
    ''' </summary>
    Public Function hasAtCompletionMetrics() As Boolean
        Return (BAC Or BAC2 Or EAC Or SP Or AV Or BACorig Or BACdelta Or ACOM Or PCOM Or SCOM_E Or SCOM_L _
                    Or ManagementReserve Or RMR3_E Or RMR3_L)
    End Function
    Public Function hasAtCompletionProfitIndicators() As Boolean
        Return (P Or PP)
    End Function
    Public Function hasAtCompletionIndicators() As Boolean
        Return (BACvar Or EACvar Or SPvar Or BACvar_PERCENT Or EACvar_PERCENT Or SPvar_PERCENT _
                    Or VAC Or VAC_PERCENT)
    End Function
    ''' <summary>
    ''' The SV and CV variance flags count here and also in hasCumulativeIndicators and
    ''' hasToCompleteIndicators.
    ''' </summary>
    Public Function hasThisPeriodMetrics() As Boolean
        Return (PV Or EV_E Or EV_L Or AC_E Or AC_L Or SV_E Or SV_L Or CV_E Or CV_L)
    End Function
    Public Function hasThisPeriodIndicators() As Boolean
        Return (SV_PERCENT_E Or SV_PERCENT_L Or CV_PERCENT_E Or CV_PERCENT_L)
    End Function
    Public Function hasCumulativeMatrics() As Boolean
        Return (EV_E Or EV_L Or PV Or AC_E Or AC_L Or PSP Or ESP_E Or ESP_L _
                    Or ManagementReserve Or RMR3_E Or RMR3_L)
    End Function
    Public Function hasCumulativeIndicators() As Boolean
        Return (SV_E Or SV_L Or CV_E Or CV_L Or SPV_E Or SPV_L Or SPSV_E Or SPSV_L Or Pvar_E Or Pvar_L _
                    Or SPI_E Or SPI_L Or CPI_E Or CPI_L Or SRI_E Or SRI_L Or SPSPI_E Or SPSPI_L _
                    Or PPI_E Or PPI_L Or TCPI_BAC_E Or TCPI_BAC_L Or TCPI_EAC_E Or TCPI_EAC_L _
                    Or PERCENT_COMP_BAC_E Or PERCENT_COMP_BAC_L Or PERCENT_SPENT_BAC_E _
                    Or PERCENT_SPENT_BAC_L Or PERCENT_SPENT_EAC_E Or PERCENT_SPENT_EAC_L _
                    Or PV_PERCENT Or SV_PERCENT_E Or SV_PERCENT_L Or CV_PERCENT_E Or CV_PERCENT_L _
                    Or SPV_PERCENT_E Or SPV_PERCENT_L Or P_PERCENT_E Or P_PERCENT_L _
                    Or PP_PERCENT_E Or PP_PERCENT_L Or SPSV_PERCENT_E Or SPSV_PERCENT_L _
                    Or PVar_PERCENT_E Or PVar_PERCENT_L Or pFactor_E Or pFactor_L)
    End Function
    Public Function hasCumulativePredictors() As Boolean
        Return (IEAC1_E Or IEAC1_L Or IEAC2_E Or IEAC2_L Or IEAC3_E Or IEAC3_L Or IEAC4_E _
                    Or IEAC4_L Or MEAC_E Or MEAC_L)
    End Function
    ''' <summary>
    ''' Same flags as hasCumulativeMatrics, but without ManagementReserve and the RMR3 flags.
    ''' </summary>
    Public Function hasToCompleteMetrics() As Boolean
        Return (EV_E Or EV_L Or PV Or AC_E Or AC_L Or PSP Or ESP_E Or ESP_L)
    End Function
    Public Function hasToCompleteIndicators() As Boolean
        Return (SV_E Or SV_L Or CV_E Or CV_L)
    End Function
    ''' <summary>
    ''' True when any section reports a flag. Every Boolean field of this class falls in at least
    ''' one section, so turning on any single flag makes this True. Example: with only SV_E on,
    ''' three sections return True at once.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        Return (hasPreviousPeriodMetrics() Or _
                hasAtCompletionMetrics() Or _
                hasAtCompletionProfitIndicators() Or _
                hasAtCompletionIndicators() Or _
                hasThisPeriodMetrics() Or _
                hasThisPeriodIndicators() Or _
                hasCumulativeMatrics() Or _
                hasCumulativeIndicators() Or _
                hasCumulativePredictors() Or _
                hasToCompleteMetrics() Or _
                hasToCompleteIndicators())
    End Function
    ''' <summary>
    ''' Nothing is tidied at this level. The owning options object calls OptionsExist right after
    ''' this to decide whether to keep the set.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()

    End Sub

    ''' <summary>
    ''' The data type is fixed at construction, and all flags start False.
    ''' </summary>
    Public Sub New(ByVal reportDataType As valueType)
        MyBase.New()
        dataType = reportDataType
    End Sub
End Class
