''' <summary>
''' Holds a selection flag and a ScheduleOfRates flag; OptionsExist reports only the selection flag,
''' which the constructor starts at False.
''' </summary>
Friend Class ProjectControlsSheetOption
    Inherits ReportOptionsBase

    Public selected As Boolean
    Public ScheduleOfRates As Boolean

    Public Overrides Function OptionsExist() As Boolean
        Return (selected)
    End Function
    Public Overrides Sub FinaliseOptions()
    End Sub

    Public Sub New()
        selected = False
    End Sub

End Class
