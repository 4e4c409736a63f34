''' <summary>
''' Hands out progress meters, to the reports and, through EVEImporterUtils, to the importers.
''' </summary>
Friend Class ProgressManager

    Private Shared sharedInstance As ProgressManager

    Private meters As New List(Of ProgressMeter)

    Public Shared Function GetSharedInstance() As ProgressManager
        If sharedInstance Is Nothing Then sharedInstance = New ProgressManager
        Return sharedInstance
    End Function

    ''' <summary>
    ''' Closes the meters still open and drops the shared instance.
    ''' </summary>
    Public Shared Sub ClearSharedInstance()
        If sharedInstance Is Nothing Then Exit Sub
        For Each meter As ProgressMeter In sharedInstance.meters
            meter.Close()
        Next
        sharedInstance = Nothing
    End Sub

    ''' <summary>
    ''' The meter's window is shown at once, empty.
    ''' </summary>
    Public Function CreateProgressMeter(ByVal title As String) As ProgressMeter
        Dim meter As New ProgressMeter(progressWindowLocation.GetSharedInstance.NewWindow(title))
        meters.Add(meter)
        Return meter
    End Function

End Class
