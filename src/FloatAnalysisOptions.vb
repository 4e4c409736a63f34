''' <summary>
''' Float analysis settings: five category flags, a project-total switch and the selected CA names.
''' </summary>
Friend Class FloatAnalysisOptions
    Inherits ReportOptionsBase
    '       *** Global options for the report             ***
    Public Critical As Boolean
    Public NearCritical As Boolean
    Public NonCritical As Boolean
    Public NonNearCritical As Boolean
    Public CATotal As Boolean
    Public projectTotalCurves As Boolean
    Public CAList As New Generic.List(Of String)

    Public Overrides Function OptionsExist() As Boolean
        ' Needs something to show and something to count. Example: no CAs but projectTotalCurves
        ' with Critical set gives True; CAs with no category flags gives False.
        Return (CAList.Count <> 0 Or projectTotalCurves) And (Critical Or NearCritical Or NonCritical Or NonNearCritical Or CATotal)
    End Function

    Public Sub addCA(ByVal value As String)

        Call CAList.Add(value)
    End Sub
    Public Function SelectedCACount() As Integer
        Return CAList.Count

    End Function
    Public Overrides Sub FinaliseOptions()

    End Sub
    Public Sub New()
    End Sub
End Class
