''' <summary>
''' Holds shared state for project-file readers, namely the task list, custom-field lookup values
''' and resources, plus passes over the tasks. Subclasses fill Tasks through LoadTasks. AddWBS
''' numbers tasks from their outline levels and marks parents as Summary. RemoveRollups reduces each
''' summary or resource-bearing task to the amounts not covered by the tasks under it, reading the
''' Summary flags, so they must be set before it runs. MPPCustomValue is a plain record of one
''' lookup value.
''' </summary>
Public Class MPPCustomValue
    Public id As Integer
    Public value As String
    Public Description As String
End Class
Friend MustInherit Class MPPFileBase
    Protected Tasks As List(Of MPPTaskInformation)
    Protected ProjectFile As OLEStorage
    ''' <summary>
    ''' Outer key is the custom field, inner key the value ID within that field.
    ''' </summary>
    Public customValuesList As New Dictionary(Of Integer, Dictionary(Of Integer, MPPCustomValue))
    Public ResourceValuesList As New Dictionary(Of Integer, MPPResourceInformation)
    Public statusDate As DateTime

    Sub New(ByVal file As OLEStorage)
        MyClass.New()
        Me.ProjectFile = file
    End Sub

    Public MustOverride Function LoadTasks(ByVal CAfield As Integer, ByVal OBSField As Integer, ByVal stageField As Integer, ByVal areafield As Integer, ByVal User1Field As Integer, ByVal User2Field As Integer, ByVal ProfileField As Integer, ByVal SPfield As Integer, ByVal bacqField As Integer, ByVal eacqfield As Integer, ByVal QtyUnitfield As Integer, ByVal Resources As Boolean, ByVal IncludeInactive As Boolean, ByVal includeManual As Boolean, ByVal ProjectName As String, ByVal percentCfield As MPPpercentTypes, ByVal percentWfield As MPPpercentTypes, ByVal percentQfield As MPPpercentTypes, ByVal flattenHeirachy As Boolean, ByVal baseline As MPPImportOptions.MPPBaselineType, ByVal baseline2 As MPPImportOptions.MPPBaselineType) As List(Of MPPTaskInformation)

    Protected Sub addCustomValue(ByVal Field As Integer, ByVal ID As Integer, ByVal value As String, ByVal description As String)
        Dim newCustomValue As New MPPCustomValue
        Dim customValues As Dictionary(Of Integer, MPPCustomValue)

        If customValuesList.ContainsKey(Field) = False Then
            customValuesList.Add(Field, New Dictionary(Of Integer, MPPCustomValue))
        End If

        customValues = customValuesList.Item(Field)

        ' The first value stored for a field and ID wins; later duplicates are silently dropped.
        If customValues.ContainsKey(ID) = True Then
            Exit Sub
        End If

        newCustomValue.id = ID
        newCustomValue.value = value
        newCustomValue.Description = description
        customValues.Add(ID, newCustomValue)
    End Sub

    Protected Sub AddWBS()
        Dim task As MPPTaskInformation
        ' Each element counts siblings at one outline level, deepest level on top.
        Dim outlinestack As New Stack(Of Integer)
        Dim i As Integer
        Dim lastTask As MPPTaskInformation = Nothing

        ' Seed level that the first numbered task replaces with 1.
        outlinestack.Push(0)

        For Each task In Tasks
            'Do each task
            If task.uid = "0" Then
                task.WBS = "0"
                task.Summary = True
            Else
                ' The first task after the root gets WBS 1 at a single level, whatever its
                ' Outline.
                If lastTask Is Nothing Then
                    outlinestack.Pop()
                    outlinestack.Push(1)
                Else
                    ' Going deeper pushes a counter of 1 per new level without incrementing, so
                    ' the first child of 1 becomes 1.1; the previous task is then a parent and
                    ' marked Summary.
                    If lastTask.Outline < task.Outline Then
                        'level down
                        While outlinestack.Count <> task.Outline
                            outlinestack.Push(1)
                        End While

                        lastTask.Summary = True
                    Else
                        ' Going up pops levels until the stack depth equals the Outline; the
                        ' counter at the current level then advances.
                        If lastTask.Outline > task.Outline Then
                            'level up
                            While outlinestack.Count <> task.Outline
                                outlinestack.Pop()
                            End While
                            'level maintained
                        End If
                        outlinestack.Push(outlinestack.Pop + 1)
                    End If
                End If

                ' A task with its own WBS keeps it, but the stack has still advanced, so later
                ' siblings count past it.
                If task.hasWBS = False Then
                    Dim outlineArray As Integer()

                    ' ToArray lists the top of the stack first, so the loop walks it backwards to
                    ' write the outermost level first; outlines 1, 2, 2, 1 give 1, 1.1, 1.2, 2.
                    outlineArray = outlinestack.ToArray
                    task.WBS = outlineArray(outlinestack.Count - 1)

                    For i = outlinestack.Count - 2 To 0 Step -1
                        task.WBS &= "." & outlineArray(i)
                    Next
                End If

                ' The root task is never stored here, so it does not affect level comparisons.
                lastTask = task
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks tasks in file order with a stack of open summary and resource-bearing tasks; each
    ''' stacked task ends holding its own amounts minus those of its descendants, so a summary with
    ''' BAC 100 over leaves of 30 and 50 keeps 20.
    ''' </summary>
    Protected Sub RemoveRollups(ByVal resources As Boolean)
        Dim rollupstack As New Stack(Of MPPTaskInformation)
        Dim ptask As MPPTaskInformation
        Dim ctask As MPPTaskInformation
        Dim res As MPPAssignmentInformation

        For Each ctask In Tasks
            ' A stacked task closes once the stack is deeper than the current Outline.
            CloseStackedTasks(rollupstack, ctask.Outline, resources)

            ' A task with resources is stacked like a summary, so later deeper tasks count as its
            ' children.
            If ctask.Summary = True Or ctask.hasResources = True Then
                rollupstack.Push(ctask)
            Else
                ' A leaf's amounts come off every open task, not just its parent; the parent's
                ' reduced residual later comes off the higher ancestors when it closes, so nothing
                ' is taken twice.
                For Each ptask In rollupstack
                    ptask.BAC -= ctask.BAC
                    ptask.BAC2 -= ctask.BAC2
                    ptask.EAC -= ctask.EAC
                    ptask.SP -= ctask.SP
                    ptask.BACW -= ctask.BACW
                    ptask.BACW2 -= ctask.BACW2
                    ptask.EACW -= ctask.EACW

                    ' Quantities are left alone when resources are imported.
                    If resources = False Then
                        ptask.BACQ -= ctask.BACQ
                        ptask.BACQ2 -= ctask.BACQ2
                        ptask.EACQ -= ctask.EACQ
                    End If
                Next
            End If

            ' Assignment amounts come off every stacked task, including this task itself when it
            ' was just pushed; quantities are never subtracted here.
            If ctask.hasResources = True Then
                For Each res In ctask.resources
                    For Each ptask In rollupstack
                        ptask.BAC -= res.BAC
                        ptask.BAC2 -= res.BAC2
                        ptask.EAC -= res.EAC
                        ptask.SP -= res.SP
                        ptask.BACW -= res.BACW
                        ptask.BACW2 -= res.BACW2
                        ptask.EACW -= res.EACW
                    Next
                Next
            End If
        Next

        ' Tasks still open at the end of the list close in the same way.
        CloseStackedTasks(rollupstack, 0, resources)
    End Sub

    ''' <summary>
    ''' Pops the stacked tasks until depth are left. Each popped task's residual is taken off the
    ''' ancestors still open, unless it is a zero task.
    ''' </summary>
    Private Sub CloseStackedTasks(ByVal rollupstack As Stack(Of MPPTaskInformation), ByVal depth As Integer, ByVal resources As Boolean)
        Dim task As MPPTaskInformation
        ' Stack depth stands for outline depth: with an Outline of 2, tasks are popped until two
        ' remain, and depth 0 empties the stack.
        While rollupstack.Count > depth
            task = rollupstack.Pop

            ' A zero task passes nothing up to its ancestors.
            If task.isZeroTask = False Then
                For Each ptask As MPPTaskInformation In rollupstack
                    ptask.BAC -= task.BAC
                    ptask.BAC2 -= task.BAC2
                    ptask.EAC -= task.EAC
                    ptask.SP -= task.SP
                    ptask.BACW -= task.BACW
                    ptask.BACW2 -= task.BACW2
                    ptask.EACW -= task.EACW

                    If resources = False Then
                        ptask.BACQ -= task.BACQ
                        ptask.BACQ2 -= task.BACQ2
                        ptask.EACQ -= task.EACQ
                    End If
                Next
            End If
        End While
    End Sub

    ''' <summary>
    ''' Creates the empty task list that subclasses fill.
    ''' </summary>
    Sub New()
        Tasks = New List(Of MPPTaskInformation)
    End Sub
End Class
