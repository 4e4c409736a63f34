' Plain data holders for XML project data: an assignment links a resource and task by ID and
' carries three parallel groups of budget, estimate, percent and actual figures, and a custom
' value pairs an id with text.
Option Strict On
Option Explicit On

Class MPXMLAssignmentInformation
    Public ResourceID As Integer
    Public TaskID As Integer
    Public resource As MPXMLResourceInformation
    Public BAC As Double
    Public BAC2 As Double
    Public EAC As Double
    Public SP As Double

    Public BACW As Double
    Public BACW2 As Double
    Public EACW As Double
    Public BACQ As Double
    Public BACQ2 As Double
    Public EACQ As Double

    Public percentc As Double
    Public percentw As Double
    Public percentq As Double
    Public AC As Double
    Public AW As Double
    Public AQ As Double

End Class

Public Class MPXMLCustomValue
    Public id As Integer
    Public value, Description As String
End Class
