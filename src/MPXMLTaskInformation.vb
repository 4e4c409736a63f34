''' <summary>
''' Holds one task's values, which ReadData passes to the host as project lines. Most dates default
''' to the moment the object is built, while the Baseline2 dates default to the Date default and the
''' strings without initializers start as Nothing. CompareTo orders tasks by ID alone, and casting a
''' non-task argument throws. Assignments gather in ResourceCollection through addResource;
''' resources returns that same list rather than a copy, and hasResources tests whether it is
''' non-empty. isZeroTask is True only when Misc.isZero holds for every one of the ten cost, work
''' and quantity figures; one nonzero figure makes it False.
''' </summary>
Friend Class MPXMLTaskInformation
    Implements System.IComparable
    Public project As String = ""
    Public uid As Integer = 0
    Public Outline As Integer = 0
    Public Summary As Boolean = False
    Public Description As String = ""
    Public percentC As Double
    Public percentW As Double
    Public percentQ As Double
    Public StartDate As DateTime = Now()
    Public EndDate As DateTime = Now()
    Public BaselineStartDate As DateTime = Now()
    Public BaselineEndDate As DateTime = Now()
    Public Baseline2StartDate As DateTime
    Public Baseline2EndDate As DateTime
    Public LateStartDate As DateTime = Now()
    Public LateEndDate As DateTime = Now()
    Public BAC As Double = 0.0
    Public BAC2 As Double
    Public EAC As Double = 0.0
    Public SP As Double = 0.0
    Public BACW As Double = 0.0
    Public BACW2 As Double
    Public EACW As Double = 0.0
    Public BACQ As Double = 0.0
    Public BACQ2 As Double
    Public EACQ As Double = 0.0
    Public QtyUnit As String
    Public WBS As String = ""
    Public CA As String = ""
    Public OBS As String
    Public Stage As String
    Public Area As String
    Public Resource As String
    Public inactive As Boolean
    Public ManualScheduled As Boolean
    Public UserDefined1 As String
    Public UserDefined2 As String
    Public Profile As String = ""
    Public hasWBS As Boolean = False
    Public ResourceCollection As New List(Of MPXMLAssignmentInformation)
    Public CumEV As Double
    Public CumBAC As Double
    Public MSPPercentC As Double
    Public ID As Integer

    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim anotherWBSLevel As MPXMLTaskInformation = CType(obj, MPXMLTaskInformation)
        Return (Me.ID.CompareTo(anotherWBSLevel.ID))
    End Function

    Public Function hasResources() As Boolean
        Return (ResourceCollection.Count > 0)
    End Function

    Public Function resources() As List(Of MPXMLAssignmentInformation)
        Return ResourceCollection
    End Function

    Public Sub addResource(ByVal resource As MPXMLAssignmentInformation)
        ResourceCollection.Add(resource)
    End Sub

    Public Function isZeroTask() As Boolean
        If Misc.isZero(BAC) And Misc.isZero(BAC2) And Misc.isZero(EAC) And Misc.isZero(SP) And Misc.isZero(BACW) And Misc.isZero(BACW2) And Misc.isZero(EACW) And Misc.isZero(BACQ) And Misc.isZero(BACQ2) And Misc.isZero(EACQ) Then Return True
        Return False
    End Function

End Class
