' Builds a tree of WBS segments for each project from the tasks of a loaded calculation, rolls
' dates and values up every level, and writes the result to two worksheets of the source file.
' importTasks loads the calculation if none was given. IterateTasks then walks the task links, and
' addtask files each task under its WBS split on the delimiter, with a resource adding one more
' level. FixSummaryTasks then makes a node that holds one task and has children treat that task as
' its summary. CreateDetailsSheet appends summary-sheet rows for such nodes that are not yet
' listed; CreateDataSheet erases the data sheet and writes the whole tree, taking details from the
' rows ReadDetailsSheet read. Both public builders call importTasks and ReadDetailsSheet before
' writing, so the tree in project and WBSDetails are state shared through those calls.
Imports Excel = Microsoft.Office.Interop.Excel

Class WBSHeirachy


    ''' <summary>
    ''' One WBS segment of one project. Children are keyed by the next segment, mytasks holds the
    ''' tasks whose full path ends here, and mytask is set by FixSummaryTasksCore when the node's
    ''' single task also has children. The text fields come from the first task that created the
    ''' node; dates widen and values add for every task passing through it.
    ''' </summary>
    Private Class TaskNode
        Public children As New Dictionary(Of String, TaskNode)
        Public mytasks As New List(Of task)

        Public mytask As task
        Public field As String
        Public project As String
        Public guid As String
        Public uid As String
        Public startdate As Date
        Public enddate As Date
        Public BaselineStartDate As Date
        Public BaselineEndDate As Date
        Public Baseline2StartDate As Date
        Public Baseline2EndDate As Date
        Public LateStartDate As Date
        Public LateEndDate As Date
        Public Description As String
        Public CA As String
        Public OBS As String
        Public Stage As String
        Public Area As String
        Public User1 As String
        Public User2 As String
        Public Milestone As String
        Public profile As String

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
        Public EVC As Double
        Public EVW As Double
        Public EVQ As Double


        ''' <summary>
        ''' True when any child's segment starts with ResourceString, meaning a resource level lies
        ''' directly below; a node without children gives False.
        ''' </summary>
        Public Function IsResourceSummary() As Boolean
            Dim ChildTask As TaskNode

            For Each ChildTask In children.Values
                If Left(ChildTask.field, Len(ResourceString)) = ResourceString Then
                    Return True
                End If
            Next
            Return False
        End Function


        ''' <summary>
        ''' True when any child is not a resource segment. A node whose children are all resource
        ''' segments, or that has no children, gives False, and that is what sends it to
        ''' dumpResourceTasktoSheet.
        ''' </summary>
        Public Function isRealSummary() As Boolean
            Dim ChildTask As TaskNode

            For Each ChildTask In children.Values
                If Left(ChildTask.field, Len(ResourceString)) <> ResourceString Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Copies text fields from resource children onto this node, in dictionary enumeration
        ''' order, stopping at the first non-resource child; with several resource children, the
        ''' values of the last one reached are kept. Dates and values are not copied.
        ''' </summary>
        Public Sub populateFromResourceChild()
            Dim ChildTask As TaskNode
            For Each ChildTask In children.Values
                If Left(ChildTask.field, Len(ResourceString)) <> ResourceString Then
                    Exit Sub
                End If
                uid = ChildTask.uid
                Description = ChildTask.Description
                CA = ChildTask.CA
                OBS = ChildTask.OBS
                Stage = ChildTask.Stage
                Area = ChildTask.Area
                User1 = ChildTask.User1
                User2 = ChildTask.User2
                Milestone = ChildTask.Milestone
                profile = ChildTask.profile
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Prefix put in front of a resource name to form a WBS segment. With delimiter "." and WBS
    ''' 1.2, a task with resource R gets the path 1 / 2 / ~*~R.
    ''' </summary>
    Const ResourceString = "~*~"

    Private source As evefile
    ''' <summary>
    ''' Maps a project name to its top-level nodes, keyed by first WBS segment. addtask fills it and
    ''' nothing here clears it, so it holds whatever every importTasks call on this instance has
    ''' added.
    ''' </summary>
    Dim project As New Dictionary(Of String, Dictionary(Of String, TaskNode))
    ''' <summary>
    ''' Separator used both to split a task's WBS into segments and to join them back in StackToWBS.
    ''' </summary>
    Dim Delimiter As String


    ''' <summary>
    ''' One row of the WBS summary sheet, with UID in column 1, WBS in column 2, project in column 3
    ''' and the remaining fields in columns 4 to 13, as ReadDetailsSheet reads them.
    ''' </summary>
    Private Structure wbsSummaryDetails
        Public WBS As String
        Public project As String
        Public UID As String
        Public Description As String
        Public CA As String
        Public OBS As String
        Public Stage As String
        Public area As String
        Public UserDefined1 As String
        Public UserDefined2 As String
        Public Milestone As String
        Public profile As String
        Public guid As String
    End Structure

    ''' <summary>
    ''' Summary-sheet rows keyed by TaskHash(project, WBS); each ReadDetailsSheet call builds it
    ''' anew.
    ''' </summary>
    Dim WBSDetails As Dictionary(Of String, wbsSummaryDetails)

    ''' <summary>
    ''' Calculation whose task list is walked. addtask also reads its realstatusperiod for earned
    ''' values, so it must be set before IterateTasks runs.
    ''' </summary>
    Dim calc As Calculation

    ''' <summary>
    ''' Returns True with nothing imported when the source has no data. Returns False when loading
    ''' reports errors or a summary node is inconsistent. The options request a weekly calculation
    ''' without actuals or history, with rollups and errors silenced.
    ''' </summary>
    Private Function importTasks() As Boolean
        Dim options As New CalculationOptions
        Dim errorlist As ErrorList

        options.Actuals = False
        options.historical = False
        options.silenceRollups = True
        options.silentErrors = True
        options.calculationtype.setCalculation(periodCalculations.CalculationType.Weekely)
        ' Returning here leaves calc unset and the tree empty, so the callers go on with no task
        ' rows to write.
        If source.hasData = False Then Return True

        ' A calculation given to the constructor is used as it is.
        If calc Is Nothing Then
            calc = New Calculation
            errorlist = calc.LoadData(source, options, Nothing, False)
            If errorlist.HasErrors Then Return False
        End If
        ' Every task reachable from head through Child and GetSibling links is added to the tree.
        IterateTasks(calc.head)
        ' Runs only after all tasks are in the tree, because whether a node has children is not
        ' known until then.
        If FixSummaryTasks() = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Visits every top-level node of every project and stops at the first failure.
    ''' </summary>
    Private Function FixSummaryTasks() As Boolean
        For Each prj In project.Values
            For Each node In prj.Values
                If FixSummaryTasksCore(node) = False Then Return False
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' A node with two or more tasks and also children is rejected with a message, because no
    ''' single task can serve as its summary. A node with exactly one task and children moves that
    ''' task into mytask and empties mytasks, which is how the dump methods tell a file summary task
    ''' from leaf rows. Leaves are left unchanged.
    ''' </summary>
    Private Function FixSummaryTasksCore(ByVal currentTask As TaskNode) As Boolean
        If currentTask.mytasks.Count > 1 And currentTask.children.Count > 0 Then
            MsgBox("The project " & currentTask.mytasks(0).Project & " contains a duplicate WBS (" & currentTask.mytasks(0).WBS & ") that also have sub tasks")
            Return False
        ElseIf currentTask.mytasks.Count = 1 And currentTask.children.Count > 0 Then
            currentTask.mytask = currentTask.mytasks(0)
            currentTask.mytasks.Clear()
        End If
        For Each child In currentTask.children.Values
            If FixSummaryTasksCore((child)) = False Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Adds the task, then its whole Child subtree, then, only when isSibling is False, each task
    ''' along the GetSibling chain with its own subtree. Tasks reached by that loop come back
    ''' through here, so a chain is walked by the task that starts it and not again by members whose
    ''' isSibling is True.
    ''' </summary>
    Private Sub IterateTasks(ByRef current As task)
        addtask(current)
        If current.Child IsNot Nothing Then
            IterateTasks(current.Child)
        End If
        If current.isSibling = False Then
            Dim holder As task
            holder = current.GetSibling
            While holder IsNot Nothing
                Dim holder2 As task
                holder2 = holder
                IterateTasks(holder2)
                holder = holder2.GetSibling
            End While
        End If
    End Sub

    ''' <summary>
    ''' Walks or creates one node per WBS segment, from the project's top level down. Each node on
    ''' the path, new or existing, widens its date ranges and adds the task's values and
    ''' status-period earned values, so a parent's totals are sums over every task beneath it. Only
    ''' the last node stores the task. Example with delimiter ".": tasks 1.1 (BAC 100) and 1.2 (BAC
    ''' 50) give node 1 a BAC of 150.
    ''' </summary>
    Private Sub addtask(ByVal currenttask As task)
        Dim currentString As String
        Dim nextstep As Dictionary(Of String, TaskNode)
        Dim nextNode As TaskNode
        Dim first As Boolean
        With currenttask

            currentString = .WBS
            If project.ContainsKey(.Project) = False Then
                project.Add(.Project, New Dictionary(Of String, TaskNode))
            End If
            ' A resource makes the path one level deeper, so tasks that share a WBS but have
            ' different resources get separate leaves under the WBS node.
            If .Resource <> "" Then
                currentString = currentString & Delimiter & ResourceString & .Resource
            End If
            nextNode = Nothing
            For Each item As String In Split(currentString, Delimiter)
                ' Reset on every segment, so after the loop it tells only whether this task
                ' created the last node.
                first = False
                If nextNode Is Nothing Then
                    nextstep = project(.Project)
                Else
                    nextstep = nextNode.children
                End If
                If nextstep.ContainsKey(item) = True Then
                    nextNode = nextstep(item)
                Else
                    first = True
                    ' A new node takes its text fields from the task that created it, so an
                    ' intermediate node shows the first task that passed through it.
                    nextNode = New TaskNode
                    nextNode.field = item
                    nextNode.startdate = .StartDate
                    nextNode.enddate = .EndDate
                    nextNode.BaselineStartDate = .baselineStartDate
                    nextNode.BaselineEndDate = .baselineEndDate
                    nextNode.Baseline2StartDate = .baseline2StartDate
                    nextNode.Baseline2EndDate = .baseline2EndDate
                    nextNode.LateStartDate = .lateStartDate
                    nextNode.LateEndDate = .lateEndDate
                    nextNode.project = .Project
                    nextNode.Description = .task_Renamed
                    nextNode.CA = .ReportingField
                    nextNode.OBS = .OBS
                    nextNode.Stage = .Stage
                    nextNode.Area = .Area
                    nextNode.User1 = .userdefined1
                    nextNode.User2 = .userdefined2
                    nextNode.Milestone = .Milestone
                    nextNode.profile = .profile_Renamed
                    nextNode.guid = .GUID
                    nextNode.uid = .UID

                    nextstep.Add(item, nextNode)
                End If

                ' On a node created just now these comparisons leave the dates unchanged; on an
                ' existing node they widen the range to cover this task.
                nextNode.startdate = mindate(nextNode.startdate, .StartDate)
                nextNode.enddate = maxdate(nextNode.enddate, .EndDate)
                nextNode.BaselineStartDate = mindate(nextNode.BaselineStartDate, .baselineStartDate)
                nextNode.BaselineEndDate = maxdate(nextNode.BaselineEndDate, .baselineEndDate)
                nextNode.Baseline2StartDate = mindate(nextNode.Baseline2StartDate, .baseline2StartDate)
                nextNode.Baseline2EndDate = maxdate(nextNode.Baseline2EndDate, .baseline2EndDate)
                nextNode.LateStartDate = mindate(nextNode.LateStartDate, .lateStartDate)
                nextNode.LateEndDate = maxdate(nextNode.LateEndDate, .lateEndDate)
                nextNode.BAC += .bacValue
                nextNode.BAC2 += .BAC2Value
                nextNode.EAC += .eacValue
                nextNode.BACW += .bacwValue
                nextNode.BACW2 += .BACW2value
                nextNode.EACW += .eacwValue
                nextNode.SP += .spValue
                nextNode.BACQ += .bacqValue
                nextNode.BACQ2 += .BACQ2value
                nextNode.EACQ += .eacqValue
                nextNode.EVC += .EVval(calc.realstatusperiod, valueType.typeCost, True)
                nextNode.EVW += .EVval(calc.realstatusperiod, valueType.typeWork, True)
                nextNode.EVQ += .EVval(calc.realstatusperiod, valueType.typeQty, True)

            Next
            ' A summary task reaching a node that already existed only triggers a message; it is
            ' still added below, and FixSummaryTasksCore later rejects that node if it also has
            ' children.
            If .Summary And first = False Then
                MsgBox("There are multiple sumamry tasks with a WBS of " & .WBS & ".")
            End If
            ' Only the node of the last segment holds the task itself.
            nextNode.mytasks.Add(currenttask)
        End With


    End Sub
    ''' <summary>
    ''' Reads the summary sheet from row 2 down to the first row whose column 2 is empty, so rows
    ''' after a gap are ignored. On the first repeated project and WBS pair it shows a message and
    ''' returns False, leaving only the earlier rows in WBSDetails.
    ''' </summary>
    Public Function ReadDetailsSheet() As Boolean
        Dim currentWBS As wbsSummaryDetails
        Dim currentSheet As Excel.Worksheet
        currentSheet = source.wbsSummarySheet

        Dim Row As Integer

        WBSDetails = New Dictionary(Of String, wbsSummaryDetails)
        Row = 2
        While currentSheet.Cells(Row, 2).value IsNot Nothing

            ' currentWBS is a structure, so Add stores a copy, and refilling it for the next row
            ' does not change entries already stored.
            With currentWBS
                .WBS = readSpreadsheetCell(currentSheet.Cells(Row, 2))
                .project = readSpreadsheetCell(currentSheet.Cells(Row, 3))
                .UID = readSpreadsheetCell(currentSheet.Cells(Row, 1))
                .Description = readSpreadsheetCell(currentSheet.Cells(Row, 4))
                .CA = readSpreadsheetCell(currentSheet.Cells(Row, 5))
                .OBS = readSpreadsheetCell(currentSheet.Cells(Row, 6))
                .Stage = readSpreadsheetCell(currentSheet.Cells(Row, 7))
                .area = readSpreadsheetCell(currentSheet.Cells(Row, 8))
                .UserDefined1 = readSpreadsheetCell(currentSheet.Cells(Row, 9))
                .UserDefined2 = readSpreadsheetCell(currentSheet.Cells(Row, 10))
                .Milestone = readSpreadsheetCell(currentSheet.Cells(Row, 11))
                .profile = readSpreadsheetCell(currentSheet.Cells(Row, 12))
                .guid = readSpreadsheetCell(currentSheet.Cells(Row, 13))


                If WBSDetails.ContainsKey(TaskHash(.project, .WBS)) Then
                    MsgBox("There are two entries on the Summary Sheet with the same WBS.")
                    Return False
                Else
                    WBSDetails.Add(TaskHash(.project, .WBS), currentWBS)
                End If

            End With
            Row = Row + 1
        End While
        Return True
    End Function

    ''' <summary>
    ''' An empty cell gives an empty string; any other value is converted to text, passed through
    ''' stripApostrophy and trimmed.
    ''' </summary>
    Private Function readSpreadsheetCell(ByVal cell As Excel.Range) As String
        If cell.Value Is Nothing Then Return ""
        Return Trim(stripApostrophy(cell.Value.ToString))
    End Function

    ''' <summary>
    ''' Loads the tree, creates the summary sheet if the file lacks one, and appends a row for each
    ''' file summary task whose project and WBS are not listed yet. Existing rows are not changed.
    ''' </summary>
    Public Function CreateDetailsSheet() As Boolean
        Dim row As Integer
        Dim currentSheet As Excel.Worksheet
        Dim currenttask As TaskNode
        Dim currentProject As Dictionary(Of String, TaskNode)
        Dim WBS As New Stack(Of String)
        If importTasks() = False Then Return False

        If source.wbsSummarySheet Is Nothing Then
            source.CreateWBSSheet()
        End If
        currentSheet = source.wbsSummarySheet

        ' New rows start at the first empty column-2 cell at or below row 2, the same row where
        ' ReadDetailsSheet stops reading.
        row = 2
        While currentSheet.Cells(row, 2).value IsNot Nothing
            row += 1
        End While

        ' A duplicate entry has already been reported by message; returning True here ends without
        ' writing any rows.
        If ReadDetailsSheet() = False Then Return True

        For Each currentProject In project.Values
            For Each currenttask In currentProject.Values
                ' The stack is emptied for each top-level node, so each path starts at the
                ' project's top level.
                WBS.Clear()
                If currenttask.isRealSummary Then
                    dumpWBStoSheet(row, WBS, currenttask, currentSheet)
                Else
                    dumpResourceTasktoSheet(row, WBS, currenttask, currentSheet)
                End If
            Next
        Next

        currentSheet.Columns.AutoFit()
        Return True
    End Function

    ''' <summary>
    ''' Writes a row only for a node whose single task FixSummaryTasksCore moved into mytask and
    ''' whose path is not on the sheet yet, then recurses, using isRealSummary to pick the writer
    ''' for each child. WBS holds the path down to this node while its children run and is popped on
    ''' return. currentrow is ByRef, so every level appends after the last row written.
    ''' </summary>
    Private Sub dumpWBStoSheet(ByRef currentrow As Integer, ByRef WBS As Stack(Of String), ByVal currentNode As TaskNode, ByVal currentsheet As Excel.Worksheet)
        WBS.Push(currentNode.field)
        If currentNode.mytask IsNot Nothing And currentNode.mytasks.Count = 0 Then
            If Not WBSDetails.ContainsKey(TaskHash(currentNode.project, StackToWBS(WBS))) Then
                currentsheet.Cells(currentrow, 2).value = addApostrophe(StackToWBS(WBS))
                currentsheet.Cells(currentrow, 3).value = currentNode.project
                ' The generated UID is S followed by the row number less one, so row 2 gives S1.
                currentsheet.Cells(currentrow, 1).value = "S" & CStr(currentrow - 1)
                currentsheet.Cells(currentrow, 4).value = currentNode.Description
                currentsheet.Cells(currentrow, 5).value = currentNode.CA
                currentsheet.Cells(currentrow, 6).value = currentNode.OBS
                currentsheet.Cells(currentrow, 7).value = currentNode.Stage
                currentsheet.Cells(currentrow, 8).value = currentNode.Area
                currentsheet.Cells(currentrow, 9).value = currentNode.User1
                currentsheet.Cells(currentrow, 10).value = currentNode.User2
                currentsheet.Cells(currentrow, 11).value = currentNode.Milestone
                currentsheet.Cells(currentrow, 12).value = currentNode.profile
                currentsheet.Cells(currentrow, 13).value = currentNode.guid
                currentrow += 1
            End If
        End If
        Dim currentsubnode As TaskNode
        For Each currentsubnode In currentNode.children.Values
            If currentsubnode.isRealSummary Then
                dumpWBStoSheet(currentrow, WBS, currentsubnode, currentsheet)
            Else
                dumpResourceTasktoSheet(currentrow, WBS, currentsubnode, currentsheet)

            End If
        Next
        WBS.Pop()
    End Sub

    ''' <summary>
    ''' Same walk as dumpWBStoSheet, for a node whose children are all resource levels or that has
    ''' none. Its row carries only WBS, project, GUID and a fixed description.
    ''' </summary>
    Private Sub dumpResourceTasktoSheet(ByRef currentrow As Integer, ByRef WBS As Stack(Of String), ByVal currentNode As TaskNode, ByVal currentsheet As Excel.Worksheet)
        WBS.Push(currentNode.field)
        If currentNode.mytask IsNot Nothing And currentNode.mytasks.Count = 0 Then
            If Not WBSDetails.ContainsKey(TaskHash(currentNode.project, StackToWBS(WBS))) Then
                currentsheet.Cells(currentrow, 2).value = addApostrophe(StackToWBS(WBS))
                currentsheet.Cells(currentrow, 3).value = currentNode.project
                currentsheet.Cells(currentrow, 13).value = currentNode.guid
                currentsheet.Cells(currentrow, 4).value = "Resource Summary Task, Do not Delete"
                currentrow += 1
            End If
        End If
        Dim currentsubnode As TaskNode
        For Each currentsubnode In currentNode.children.Values
            If currentsubnode.isRealSummary Then
                dumpWBStoSheet(currentrow, WBS, currentsubnode, currentsheet)
            Else
                dumpResourceTasktoSheet(currentrow, WBS, currentsubnode, currentsheet)

            End If
        Next
        WBS.Pop()
    End Sub

    ''' <summary>
    ''' Needs the summary sheet to exist; otherwise it shows a message and returns True. It then
    ''' loads the tree and reads the summary sheet, and only if that succeeds does it erase the data
    ''' and write every project's tree from row 2.
    ''' </summary>
    Public Function CreateDataSheet() As Boolean
        Dim row As Integer
        Dim currentSheet As Excel.Worksheet
        Dim currenttask As TaskNode
        Dim WBS As New Stack(Of String)
        Dim currentProject As Dictionary(Of String, TaskNode)
        If source.wbsSummarySheet Is Nothing Then
            MsgBox("You need to create the WBS Summary sheet before creating the heirachy.")
            Return True
        End If
        If importTasks() = False Then Return False
        ' Returning True here on a duplicate leaves the data sheet as it was, not erased.
        If ReadDetailsSheet() = False Then Return True

        source.eraseData()
        currentSheet = source.datasheet
        row = 2

        For Each currentProject In project.Values
            For Each currenttask In currentProject.Values
                WBS.Clear()
                dumpWBStodata(row, WBS, currenttask, currentSheet)
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Key for WBSDetails: project P and WBS 1.2 give "P~1.2".
    ''' </summary>
    Public Function TaskHash(ByVal project As String, ByVal wbs As String) As String
        Return project & "~" & wbs
    End Function


    ''' <summary>
    ''' Writes one node and its subtree depth-first. A node with no task of its own gets a generated
    ''' row from its rolled-up values, and a node with a file summary task gets that task's row with
    ''' the rolled-up totals written over it. Each task in mytasks then gets its own row, and the
    ''' children follow. Column 3 receives the stack depth, so top-level rows are level 1.
    ''' </summary>
    Private Sub dumpWBStodata(ByRef currentrow As Integer, ByRef WBS As Stack(Of String), ByVal currentNode As TaskNode, ByVal currentsheet As Excel.Worksheet)
        WBS.Push(currentNode.field)
        Dim s As wbsSummaryDetails
        ' Only nodes built from segments alone, with no task, reach here; column 33 takes the
        ' joined path and column 4 is set to Yes.
        If currentNode.mytask Is Nothing And currentNode.mytasks.Count = 0 Then
            currentsheet.Cells(currentrow, 33).value = addApostrophe(StackToWBS(WBS))
            currentsheet.Cells(currentrow, 3).value = WBS.Count
            currentsheet.Cells(currentrow, 4).value = "Yes"

            currentsheet.Cells(currentrow, 1).value = currentNode.project
            currentsheet.Cells(currentrow, 6).value = currentNode.startdate
            currentsheet.Cells(currentrow, 7).value = currentNode.enddate
            currentsheet.Cells(currentrow, 8).value = currentNode.BaselineStartDate
            currentsheet.Cells(currentrow, 9).value = currentNode.BaselineEndDate
            currentsheet.Cells(currentrow, 10).value = currentNode.Baseline2StartDate
            currentsheet.Cells(currentrow, 11).value = currentNode.Baseline2EndDate
            currentsheet.Cells(currentrow, 12).value = currentNode.LateStartDate
            currentsheet.Cells(currentrow, 13).value = currentNode.LateEndDate
            currentsheet.Cells(currentrow, 15).value = currentNode.BAC
            currentsheet.Cells(currentrow, 16).value = currentNode.BAC2
            currentsheet.Cells(currentrow, 17).value = currentNode.EAC
            currentsheet.Cells(currentrow, 18).value = currentNode.SP
            currentsheet.Cells(currentrow, 22).value = currentNode.BACW
            currentsheet.Cells(currentrow, 23).value = currentNode.BACW2
            currentsheet.Cells(currentrow, 24).value = currentNode.EACW
            currentsheet.Cells(currentrow, 27).value = currentNode.BACQ
            currentsheet.Cells(currentrow, 28).value = currentNode.BACQ2
            currentsheet.Cells(currentrow, 29).value = currentNode.EACQ
            ' Columns 14, 21 and 26 hold earned value over budget for cost, work and quantity, or
            ' 0 when that budget is 0; for example, EVC 50 over BAC 200 writes 0.25.
            If currentNode.BAC = 0 Then
                currentsheet.Cells(currentrow, 14).value = 0
            Else
                currentsheet.Cells(currentrow, 14).value = currentNode.EVC / currentNode.BAC
            End If
            If currentNode.BACW = 0 Then
                currentsheet.Cells(currentrow, 21).value = 0
            Else
                currentsheet.Cells(currentrow, 21).value = currentNode.EVW / currentNode.BACW
            End If

            If currentNode.BACQ = 0 Then
                currentsheet.Cells(currentrow, 26).value = 0
            Else
                currentsheet.Cells(currentrow, 26).value = currentNode.EVQ / currentNode.BACQ
            End If
            ' A node with no resource level below takes its text fields from its summary-sheet row
            ' when one exists; without a row those cells stay empty, and column 1 keeps the node's
            ' project.
            If currentNode.IsResourceSummary = False Then
                If WBSDetails.ContainsKey(TaskHash(currentNode.project, StackToWBS(WBS))) Then
                    s = WBSDetails(TaskHash(currentNode.project, StackToWBS(WBS)))
                    currentsheet.Cells(currentrow, 1).value = s.project
                    currentsheet.Cells(currentrow, 5).value = s.Description
                    currentsheet.Cells(currentrow, 2).value = s.UID
                    currentsheet.Cells(currentrow, 34).value = addApostrophe(s.CA)
                    currentsheet.Cells(currentrow, 35).value = addApostrophe(s.OBS)
                    currentsheet.Cells(currentrow, 37).value = addApostrophe(s.Stage)
                    currentsheet.Cells(currentrow, 38).value = addApostrophe(s.area)
                    currentsheet.Cells(currentrow, 39).value = addApostrophe(s.UserDefined1)
                    currentsheet.Cells(currentrow, 40).value = addApostrophe(s.UserDefined2)
                    currentsheet.Cells(currentrow, 41).value = addApostrophe(s.Milestone)
                    currentsheet.Cells(currentrow, 42).value = s.profile
                    currentsheet.Cells(currentrow, 43).value = s.guid
                End If
            Else
                ' A resource summary takes project and GUID from the sheet when listed, but its
                ' other text comes from its resource child through populateFromResourceChild,
                ' which also overwrites this node's own fields.
                If WBSDetails.ContainsKey(TaskHash(currentNode.project, StackToWBS(WBS))) Then
                    s = WBSDetails(TaskHash(currentNode.project, StackToWBS(WBS)))
                    currentsheet.Cells(currentrow, 1).value = s.project
                    currentsheet.Cells(currentrow, 43).value = s.guid
                End If
                currentNode.populateFromResourceChild()
                currentsheet.Cells(currentrow, 5).value = currentNode.Description
                currentsheet.Cells(currentrow, 2).value = currentNode.uid
                currentsheet.Cells(currentrow, 34).value = addApostrophe(currentNode.CA)
                currentsheet.Cells(currentrow, 35).value = addApostrophe(currentNode.OBS)
                currentsheet.Cells(currentrow, 37).value = addApostrophe(currentNode.Stage)
                currentsheet.Cells(currentrow, 38).value = addApostrophe(currentNode.Area)
                currentsheet.Cells(currentrow, 39).value = addApostrophe(currentNode.User1)
                currentsheet.Cells(currentrow, 40).value = addApostrophe(currentNode.User2)
                currentsheet.Cells(currentrow, 41).value = addApostrophe(currentNode.Milestone)
                currentsheet.Cells(currentrow, 42).value = addApostrophe(currentNode.profile)
            End If

            currentrow += 1
        End If
        ' dumpTask writes the file summary task into currentrow, and then the level and rolled-up
        ' totals are written over its cells, so the row shows the sums of its subtree. Dates stay
        ' as dumpTask wrote them.
        If currentNode.mytask IsNot Nothing Then
            currentNode.mytask.dumpTask(currentrow, currentsheet)

            currentsheet.Cells(currentrow, 3).value = WBS.Count
            currentsheet.Cells(currentrow, 4).value = "Yes"
            currentsheet.Cells(currentrow, 15).value = currentNode.BAC
            currentsheet.Cells(currentrow, 16).value = currentNode.BAC2
            currentsheet.Cells(currentrow, 17).value = currentNode.EAC
            currentsheet.Cells(currentrow, 18).value = currentNode.SP
            currentsheet.Cells(currentrow, 22).value = currentNode.BACW
            currentsheet.Cells(currentrow, 23).value = currentNode.BACW2
            currentsheet.Cells(currentrow, 24).value = currentNode.EACW
            currentsheet.Cells(currentrow, 27).value = currentNode.BACQ
            currentsheet.Cells(currentrow, 28).value = currentNode.BACQ2
            currentsheet.Cells(currentrow, 29).value = currentNode.EACQ
            currentrow += 1
        End If

        Dim t As task
        For Each t In currentNode.mytasks
            t.dumpTask(currentrow, currentsheet)
            ' A task row sits at the node's depth, or one level deeper when the node also has a
            ' summary task row above it.
            If currentNode.mytask Is Nothing Then
                currentsheet.Cells(currentrow, 3).value = WBS.Count
            Else
                currentsheet.Cells(currentrow, 3).value = WBS.Count + 1
            End If
            currentrow += 1
        Next


        Dim currentsubnode As TaskNode
        ' currentrow is ByRef, so each child continues after the last row this node wrote.
        For Each currentsubnode In currentNode.children.Values
            dumpWBStodata(currentrow, WBS, currentsubnode, currentsheet)

        Next
        WBS.Pop()
    End Sub
    ''' <summary>
    ''' A stack enumerates from the top, so each earlier segment is put in front. With delimiter
    ''' ".", pushing 1, 2 and 3 enumerates 3, 2, 1 and builds 3, then 2.3, then 1.2.3.
    ''' </summary>
    Private Function StackToWBS(ByVal WBSStack As Stack(Of String)) As String
        Dim holdstr As String
        Dim current As String
        holdstr = ""
        For Each current In WBSStack

            If holdstr = "" Then
                holdstr = current
            Else
                holdstr = current & Delimiter & holdstr
            End If
        Next
        Return holdstr
    End Function

    ''' <summary>
    ''' Returns the earlier date, or value2 when the two are equal.
    ''' </summary>
    Private Function mindate(ByVal value1 As Date, ByVal value2 As Date) As Date
        If value1 < value2 Then
            Return value1
        Else
            Return value2
        End If
    End Function

    ''' <summary>
    ''' Returns the later date, or value2 when the two are equal.
    ''' </summary>
    Private Function maxdate(ByVal value1 As Date, ByVal value2 As Date) As Date
        If value1 > value2 Then
            Return value1
        Else
            Return value2
        End If
    End Function

    ''' <summary>
    ''' With this constructor, importTasks loads the calculation from sourceFile the first time it
    ''' runs.
    ''' </summary>
    Public Sub New(ByVal sourceFile As evefile, ByVal seperator As String)
        source = sourceFile
        Delimiter = seperator
    End Sub

    ''' <summary>
    ''' For a calculation of the file already loaded with the options importTasks sets, so the
    ''' file is not loaded again.
    ''' </summary>
    Friend Sub New(ByVal sourceFile As evefile, ByVal seperator As String, ByVal loaded As Calculation)
        Me.New(sourceFile, seperator)
        calc = loaded
    End Sub
End Class
