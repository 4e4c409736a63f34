''' <summary>
''' One node of a project's WBS. The project's own node (ProjectNodeFlad) is the root at level 0:
''' it goes out as no line, and the nodes and tasks under it start at level 1.
''' </summary>
Friend Class PrimaveraWBSInformation
    Public ID As Long
    Public Name As String = ""
    Public Code As String = ""
    Public ProjectNodeFlad As Boolean
    ''' <summary>
    ''' Read on the project's node only; the nodes below take it from there.
    ''' </summary>
    Public NoOutline As Boolean
    ''' <summary>
    ''' The dates of a node with no task below it.
    ''' </summary>
    Public statusdate As Date
    ''' <summary>
    ''' The id of the parent node.
    ''' </summary>
    Public parent As Long
    Public projectID As Long
    Public project As PrimaveraProjectInformation
    Public tasks As New List(Of PrimaveraTaskInformation)
    Public level As Integer
    Private parentWBS As PrimaveraWBSInformation
    Private children As New List(Of PrimaveraWBSInformation)
    Private levelKnown As Boolean

    ''' <summary>
    ''' Links the node under its parent (by the parent id in WBSdict) and sets its level, whatever
    ''' the order of the rows; a child passes itself to be linked under this node.
    ''' </summary>
    Public Sub PopulateLevel(ByVal child As PrimaveraWBSInformation, ByVal WBSdict As Dictionary(Of Long, PrimaveraWBSInformation))
        If child IsNot Nothing Then children.Add(child)
        If levelKnown Then Return
        levelKnown = True
        If ProjectNodeFlad Then Return
        parentWBS = WBSdict(parent)
        parentWBS.PopulateLevel(Me, WBSdict)
        level = parentWBS.level + 1
    End Sub

    Public ReadOnly Property ignoreOutline As Boolean
        Get
            If ProjectNodeFlad Then Return NoOutline
            Return parentWBS.ignoreOutline
        End Get
    End Property

    ''' <summary>
    ''' The codes from the node below the project's own down to this one, joined by dots, for
    ''' example "1.2"; "" for the project's node.
    ''' </summary>
    Public ReadOnly Property wbs As String
        Get
            If ProjectNodeFlad Then Return ""
            If parentWBS.ProjectNodeFlad Then Return Code
            Return parentWBS.wbs & "." & Code
        End Get
    End Property

    ''' <summary>
    ''' A node goes out as a summary line (its full code as id) carrying the totals and the weighted
    ''' percents of the tasks below it, then its tasks, then the nodes under it. Without the outline only the tasks go out.
    ''' </summary>
    Public Sub addData(ByVal dataInput As IEveDataInput)
        If Not ProjectNodeFlad And Not ignoreOutline Then
            Dim below As New List(Of PrimaveraTaskInformation)
            CollectTasks(below)
            Dim d() As Date = SpanDates(below)
            Dim t(9) As Double
            Dim earned(2) As Double
            For Each task As PrimaveraTaskInformation In below
                Dim taskTotals() As Double = task.Totals()
                For i As Integer = 0 To 9
                    t(i) += taskTotals(i)
                Next
                earned(0) += task.percentC * taskTotals(0)
                earned(1) += task.percentW * taskTotals(3)
                earned(2) += task.percentQ * taskTotals(6)
            Next
            ' Each percent weighted by its budget (BAC, BACW, BACQ), as the import driver rolls them up.
            Dim p() As Double = {If(Misc.isZero(t(0)), 0, earned(0) / t(0)), If(Misc.isZero(t(3)), 0, earned(1) / t(3)), If(Misc.isZero(t(6)), 0, earned(2) / t(6))}
            dataInput.AddProjectLine(project.projectName, wbs, level, True, Name, p(0), p(1), p(2), d(0), d(1), d(2), d(3), d(4), d(5), d(6), d(7), t(0), t(1), t(2), t(9), 0, t(3), t(4), t(5), 0, t(6), t(7), t(8), 0, "", "", wbs, "", "", "", "", "", "", "", "")
        End If
        For Each task As PrimaveraTaskInformation In tasks
            task.addData(dataInput)
        Next
        For Each child As PrimaveraWBSInformation In children
            child.addData(dataInput)
        Next
    End Sub

    Private Sub CollectTasks(ByVal list As List(Of PrimaveraTaskInformation))
        list.AddRange(tasks)
        For Each child As PrimaveraWBSInformation In children
            child.CollectTasks(list)
        Next
    End Sub

    ''' <summary>
    ''' Early, baseline, baseline 2 and late start and finish, in that order, spanning every task
    ''' below the node (below); the status date for all eight where no task is below it.
    ''' </summary>
    Private Function SpanDates(ByVal below As List(Of PrimaveraTaskInformation)) As Date()
        Dim span() As Date = {statusdate, statusdate, statusdate, statusdate, statusdate, statusdate, statusdate, statusdate}
        For Each task As PrimaveraTaskInformation In below
            Dim taskDates() As Date = {task.EarlyStart, task.EarlyFinish, task.BaselineStart, task.baselinefinish, task.Baseline2Start, task.baseline2finish, task.latestart, task.latefinish}
            For i As Integer = 0 To 6 Step 2
                If task Is below(0) OrElse taskDates(i) < span(i) Then span(i) = taskDates(i)
                If task Is below(0) OrElse taskDates(i + 1) > span(i + 1) Then span(i + 1) = taskDates(i + 1)
            Next
        Next
        Return span
    End Function

End Class
