''' <summary>
''' A resource read from the file. Its code, description, type, group and qtyUnits become the host's
''' resource definition; QtyRate prices assignments whose cost is linked to their units.
''' </summary>
Friend Class PrimaveraResourceInformation
    Public id As Long
    Public code As String = ""
    Public description As String = ""
    Public isLabor As Boolean
    Public isMaterial As Boolean
    Public qtyUnits As String = ""
    Public OvertimeAllowed As Boolean
    Public OvertimeMultiplier As Double
    Public QtyRate As Double
    Public type As ResourceType
    Public group As String = ""
End Class
