''' <summary>
''' Plain field container with no behaviour; callers set and read each public field directly, and
''' unset fields stay Nothing or 0.
''' </summary>
Friend Class ContinuationInfo
    Public WBS As String
    Public task_Renamed As String
    Public CA As String
    Public total As Double
    Public Completed As Double
    Public toComplete As Double
    Public percentComplete As Double
    Public UID As String
    Public OBS As String
    Public project As String
    Public GUID As String
End Class
