''' <summary>
''' One project of the file: the name it is imported under and its own WBS node, the root of its
''' WBS tree.
''' </summary>
Friend Class PrimaveraProjectInformation
    Public projectID As Long
    Public projectName As String = ""
    Public ChildWBSes As PrimaveraWBSInformation

    Public Sub addData(ByVal dataInput As IEveDataInput)
        ChildWBSes.addData(dataInput)
    End Sub
End Class
