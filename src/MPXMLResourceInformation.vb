''' <summary>
''' Holds one resource; ReadData passes code, description, type, group and QtyUnit to
''' AddResourceDefinition.
''' </summary>
Friend Class MPXMLResourceInformation
    Public UID As Integer = 0
    Public code As String = ""
    Public description As String = ""
    Public typeString As String = ""
    Public type As ResourceType
    Public QtyUnit As String = ""
    Public group As String = ""
End Class
