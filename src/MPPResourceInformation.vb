''' <summary>
''' A resource read from an .mpp file, as the MSP XML resource.
''' </summary>
Friend Class MPPResourceInformation
    Inherits MPXMLResourceInformation
End Class
