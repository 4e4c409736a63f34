''' <summary>
''' Report settings that count as present only once runReport is set true; finalising changes
''' nothing.
''' </summary>
Friend Class DoD4Options
    Inherits ReportOptionsBase

    Public runReport As Boolean = False

    Public common As DoDCommon

    Public GroupingCount As Integer

    Public Overrides Function OptionsExist() As Boolean
        ' Returns False for a new instance, because runReport starts as False.
        Return runReport
    End Function

    Public Overrides Sub FinaliseOptions()

    End Sub

End Class
