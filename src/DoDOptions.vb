''' <summary>
''' Holds plain option fields for DoD reporting: shared contract and phase details in DoDCommon, and
''' in DoD5Options the SV and CV thresholds, a byCA flag and a selection flag.
''' </summary>
Class DoDCommon
    Public Contractor As String
    Public Location As String
    Public contractNumber As String
    Public programNumber As String
    Public phase As DoDProjectPhase
End Class
Class DoD5Options
    Inherits ReportOptionsBase
    Public common As DoDCommon
    Public SVlowThreshold, SVhighThreshold As Double
    Public CVlowThreshold, CVhighThreshold As Double
    Public byCA As Boolean

    ''' <summary>
    ''' The options count as present only once selected is set to True, because it starts as False
    ''' and nothing in this class changes it.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        Return selected
    End Function

    Public Overrides Sub FinaliseOptions()

    End Sub
    Public selected As Boolean = False

End Class
