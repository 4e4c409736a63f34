''' <summary>
''' A task read from an .mpp file: the same fields, sort order (by ID) and helpers as the MSP XML
''' task.
''' </summary>
Friend Class MPPTaskInformation
    Inherits MPXMLTaskInformation
End Class
