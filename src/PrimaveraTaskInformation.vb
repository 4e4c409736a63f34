''' <summary>
''' One activity with its resource assignments and expenses. parentWBS must be set before project,
''' level, wbs or addData are used.
''' </summary>
Friend Class PrimaveraTaskInformation
    Public uid As Long
    Public code As String = ""
    Public ActivityName As String = ""
    Public PercentCalcType As PrimeveraPercent.PercentTypes
    Public IsActive As Boolean
    Public percentC As Double
    Public percentW As Double
    Public percentQ As Double
    Public PlannedStart As Date
    Public PlannedFinish As Date
    Public EarlyStart As Date
    Public EarlyFinish As Date
    Public latestart As Date
    Public latefinish As Date
    Public BaselineStart As Date
    Public baselinefinish As Date
    Public Baseline2Start As Date
    Public baseline2finish As Date
    Public SP As Double
    Public CA As String = ""
    Public OBS As String = ""
    Public stage As String = ""
    Public area As String = ""
    Public UserDefined1 As String = ""
    Public UserDefined2 As String = ""
    Public profile As String = ""
    Public parentWBS As PrimaveraWBSInformation
    Private assignments As New List(Of PrimaveraAssignmentInformation)
    Private expenses As New List(Of PrimaveraExpenseInformation)

    Public Sub addAssignment(ByVal assignment As PrimaveraAssignmentInformation)
        assignments.Add(assignment)
    End Sub

    Public Sub addExpense(ByVal expense As PrimaveraExpenseInformation)
        expenses.Add(expense)
    End Sub

    Public ReadOnly Property project As String
        Get
            Return parentWBS.project.projectName
        End Get
    End Property

    Public ReadOnly Property ignoreOutline As Boolean
        Get
            Return parentWBS.ignoreOutline
        End Get
    End Property

    Public ReadOnly Property level As Integer
        Get
            If ignoreOutline Then Return 1
            Return parentWBS.level + 1
        End Get
    End Property

    Public ReadOnly Property wbs As String
        Get
            Return parentWBS.wbs
        End Get
    End Property

    ''' <summary>
    ''' The baseline dates become those of the chosen kind of the matching task of the baseline
    ''' project, and each assignment and expense takes its budget from its match there (the same
    ''' resource code, the same cost account code; no match gives 0). With no baseline task the
    ''' task's own dates of that kind are its baseline and the budgets stay as read.
    ''' </summary>
    Public Sub MergeBaseline(ByVal baselineTask As PrimaveraTaskInformation, ByVal dateType As PrimaveraOptions.baselineDateType)
        Dim source As PrimaveraTaskInformation = If(baselineTask, Me)
        BaselineStart = source.StartOf(dateType)
        baselinefinish = source.FinishOf(dateType)
        MergeBudgets(baselineTask, False)
    End Sub

    ''' <summary>
    ''' As MergeBaseline, for the second baseline.
    ''' </summary>
    Public Sub MergeBaseline2(ByVal baselineTask As PrimaveraTaskInformation, ByVal dateType As PrimaveraOptions.baselineDateType)
        Dim source As PrimaveraTaskInformation = If(baselineTask, Me)
        Baseline2Start = source.StartOf(dateType)
        baseline2finish = source.FinishOf(dateType)
        MergeBudgets(baselineTask, True)
    End Sub

    ''' <summary>
    ''' Each assignment and expense takes its first or second baseline budget from its match in
    ''' baselineTask; nothing changes without a baseline task.
    ''' </summary>
    Private Sub MergeBudgets(ByVal baselineTask As PrimaveraTaskInformation, ByVal second As Boolean)
        If baselineTask Is Nothing Then Return
        Dim assignmentPool As New List(Of PrimaveraAssignmentInformation)(baselineTask.assignments)
        For Each assignment As PrimaveraAssignmentInformation In assignments
            Dim match As PrimaveraAssignmentInformation = TakeMatch(assignmentPool, assignment)
            If second Then assignment.mergeBaseline2Assignment(match) Else assignment.mergeBaselineAssignment(match)
        Next
        Dim expensePool As New List(Of PrimaveraExpenseInformation)(baselineTask.expenses)
        For Each expense As PrimaveraExpenseInformation In expenses
            Dim match As PrimaveraExpenseInformation = TakeMatch(expensePool, expense)
            If second Then expense.mergeBaseline2Assignment(match) Else expense.mergeBaselineAssignment(match)
        Next
    End Sub

    Private Function StartOf(ByVal dateType As PrimaveraOptions.baselineDateType) As Date
        Select Case dateType
            Case PrimaveraOptions.baselineDateType.Early
                Return EarlyStart
            Case PrimaveraOptions.baselineDateType.Late
                Return latestart
        End Select
        Return PlannedStart
    End Function

    Private Function FinishOf(ByVal dateType As PrimaveraOptions.baselineDateType) As Date
        Select Case dateType
            Case PrimaveraOptions.baselineDateType.Early
                Return EarlyFinish
            Case PrimaveraOptions.baselineDateType.Late
                Return latefinish
        End Select
        Return PlannedFinish
    End Function

    ''' <summary>
    ''' Takes the first match out of the pool, so two assignments of one resource match two in the
    ''' baseline. Nothing when none is left.
    ''' </summary>
    Private Shared Function TakeMatch(ByVal pool As List(Of PrimaveraAssignmentInformation), ByVal assignment As PrimaveraAssignmentInformation) As PrimaveraAssignmentInformation
        Dim match As PrimaveraAssignmentInformation = pool.Find(Function(a) a.ResourceCode = assignment.ResourceCode)
        pool.Remove(match)
        Return match
    End Function

    Private Shared Function TakeMatch(ByVal pool As List(Of PrimaveraExpenseInformation), ByVal expense As PrimaveraExpenseInformation) As PrimaveraExpenseInformation
        Dim match As PrimaveraExpenseInformation = pool.Find(Function(e) e.CostAccountCode = expense.CostAccountCode)
        pool.Remove(match)
        Return match
    End Function

    ''' <summary>
    ''' BAC, BAC2, EAC, BACW, BACW2, EACW, BACQ, BACQ2 and EACQ summed over the assignments and
    ''' expenses, then SP: the values of the task's summary line, which agree with the lines below it.
    ''' </summary>
    Public Function Totals() As Double()
        Dim sums() As Double = {0, 0, 0, 0, 0, 0, 0, 0, 0, SP}
        For Each line As Object In assignments.Cast(Of Object)().Concat(expenses)
            Dim values() As Double = {line.BAC, line.BAC2, line.EAC, line.BACW, line.BACW2, line.EACW, line.BACQ, line.BACQ2, line.EACQ}
            For i As Integer = 0 To 8
                sums(i) += values(i)
            Next
        Next
        Return sums
    End Function

    ''' <summary>
    ''' A task with assignments or expenses goes out as a summary line carrying their totals, one
    ''' line for each of them one level below, and its SP on a line of its own with the resource "SP"
    ''' (the importer gives such a line its parent's cost percent). A task without them goes out as one line carrying its SP.
    ''' Without the outline no summary line goes out.
    ''' </summary>
    Public Sub addData(ByVal dataInput As IEveDataInput)
        Dim summary As Boolean = assignments.Count > 0 Or expenses.Count > 0
        If Not (summary And ignoreOutline) Then
            Dim t() As Double = Totals()
            dataInput.AddProjectLine(project, code, level, summary, ActivityName, percentC, percentW, percentQ, EarlyStart, EarlyFinish, BaselineStart, baselinefinish, Baseline2Start, baseline2finish, latestart, latefinish, t(0), t(1), t(2), t(9), 0, t(3), t(4), t(5), 0, t(6), t(7), t(8), 0, "", "", wbs, CA, OBS, "", stage, area, UserDefined1, UserDefined2, profile)
        End If
        For Each assignment As PrimaveraAssignmentInformation In assignments
            assignment.addAssignment(dataInput)
        Next
        For Each expense As PrimaveraExpenseInformation In expenses
            expense.addAssignment(dataInput)
        Next
        If summary And SP <> 0 Then
            dataInput.AddProjectLine(project, code, If(ignoreOutline, 1, level + 1), False, ActivityName, percentC, percentW, percentQ, EarlyStart, EarlyFinish, BaselineStart, baselinefinish, Baseline2Start, baseline2finish, latestart, latefinish, 0, 0, 0, SP, 0, 0, 0, 0, 0, 0, 0, 0, 0, "", "", wbs, CA, OBS, "SP", stage, area, UserDefined1, UserDefined2, profile)
        End If
    End Sub

End Class
