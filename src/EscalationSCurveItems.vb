''' <summary>
''' Holds the settings for one value type of the escalation graph. Nothing exists until enabled is
''' set, and finalising does nothing.
''' </summary>
Friend Class EscalationSCurveItems
    Inherits ReportOptionsBase
    Public dataType As valueType
    Public enabled As Boolean = False


    Public Overrides Function OptionsExist() As Boolean
        Return enabled
    End Function

    Public Overrides Sub FinaliseOptions()

    End Sub

    Public Sub New(ByVal newDataType As valueType)
        dataType = newDataType
    End Sub
End Class
