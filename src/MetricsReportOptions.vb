''' <summary>
''' Holds the metrics report settings: the metric, which value types (cost, work, quantity) get a
''' report, whether totals and percentage rows and columns are kept, and the row and column grouping
''' fields.
''' </summary>
Friend Class MetricsReportOptions
    Inherits ReportOptionsBase

    Friend Enum Metrics
        BAC
        EAC

        SP
        PV
        EV_E
        EV_L
        AC_E
        AC_L
        ETC_E
        ETC_L

        PSP
        ESP_E
        ESP_L
        SV_E
        SV_L
        CV_E
        CV_L
        SPV_E
        SPV_L
        VAC

        P_E
        P_L
        PP_E
        PP_L
        SPSV_E
        SPSV_L
        SPSPI_E
        SPSPI_L

        PAC
        PPAC
        PVAC
        Pvar_E
        Pvar_L

    End Enum
    Public ReportMetric As Metrics
    Public cost As Boolean
    Public work As Boolean
    Public qty As Boolean
    Public IncludeTotals As Boolean
    Public IncludePercents As Boolean
    Public row As CAfieldType
    Public col As CAfieldType

    ''' <summary>
    ''' For SP, PSP and both ESP variants, it clears work and quantity, leaving at most a cost
    ''' report. It returns whether any value type remains.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        Select Case ReportMetric
            Case Metrics.SP, Metrics.PSP, Metrics.ESP_E, Metrics.ESP_L
                work = False
                qty = False
        End Select

        Return cost Or work Or qty
    End Function

    Public Overrides Sub FinaliseOptions()

    End Sub

End Class
