''' <summary>
''' A task-resource pairing read from an .mpp file, as the MSP XML assignment.
''' </summary>
Friend Class MPPAssignmentInformation
    Inherits MPXMLAssignmentInformation
End Class

''' <summary>
''' Keys of ResourceValuesList that stand for no resource of the file. Sell Price is -1, the key
''' MPP9File and MPP12File use.
''' </summary>
Friend Enum AssignmentResourceType
    SellPrice = -1
End Enum
