''' <summary>
''' Enables the filtered data report; ReportOptions returns the same flag as OptionsExist, and
''' finalising does nothing.
''' </summary>
Friend Class FilteredDataReportOptions
    Inherits ReportOptionsBase
    'report filtered options
    Public enabled As Boolean = False

    Public Overrides Function OptionsExist() As Boolean
        OptionsExist = enabled
    End Function

    Public Overrides Sub FinaliseOptions()

    End Sub

    ReadOnly Property ReportOptions() As Boolean
        Get
            Return enabled

        End Get

    End Property

    Public Sub New()
    End Sub

End Class
