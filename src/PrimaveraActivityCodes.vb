''' <summary>
''' Holds one activity code and its description for a task.
''' </summary>
Public Class PrimaveraActivityCodes
    Public TaskID As Long
    Public ActivityType As Long
    Public Code As String
    Public description As String
End Class
