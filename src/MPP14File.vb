''' <summary>
''' Reads tasks, and optionally their resource assignments and resources, from a project file's OLE
''' compound storage and turns them into MPPTaskInformation records. LoadTasks opens the task,
''' outline-code, assignment and resource substorages. It builds maps from unique IDs to fixed-data
''' slots with getTaskMap, getAssignmentMap and getResoruceMap, then reads each record's bytes at
''' fixed offsets and its variable-data fields by numeric field ID. The Get...FieldID helpers turn a
''' user-chosen custom field number into such an ID, and GetCustomUnicodeValue resolves text fields
''' that point at outline-code entries. Results go into the inherited Tasks and ResourceValuesList
''' collections, which LoadTasks then sorts, validates, fills with assignments and optionally
''' flattens.
''' </summary>
Friend Class MPP14File
    Inherits MPPFileBase

    ''' <summary>
    ''' Smallest fixed-data record, in bytes, that getTaskMap accepts as a task; shorter slots are
    ''' skipped.
    ''' </summary>
    Private Const minumumTaskSize As Integer = 158
    ''' <summary>
    ''' Smallest fixed-data record, in bytes, that getResoruceMap accepts; a shorter resource slot
    ''' gets no map entry.
    ''' </summary>
    Private Const minimumResourceSize As Integer = 188
    Private Const minimumAssignmentSize As Integer = 114

#Region "Tasks"
    ''' <summary>
    ''' The field parameters are user-chosen custom field numbers, translated by GetTextFieldID,
    ''' GetNumberFieldID or GetCostFieldID. The percent parameters choose where each percent comes
    ''' from. Resources switches assignment loading on and moves quantity values from task level to
    ''' assignment level. Results are appended to the inherited Tasks list, which is also the list
    ''' returned.
    ''' </summary>
    Public Overrides Function LoadTasks(ByVal CAfield As Integer, ByVal obsfield As Integer, ByVal stageField As Integer, ByVal areafield As Integer, ByVal User1Field As Integer, ByVal User2Field As Integer, ByVal ProfileField As Integer, ByVal SPfield As Integer, ByVal bacqField As Integer, ByVal eacqfield As Integer, ByVal QtyUnitfield As Integer, ByVal Resources As Boolean, ByVal IncludeInactive As Boolean, _
        ByVal includeManual As Boolean, ByVal ProjectName As String, ByVal percentCField As MPPpercentTypes, ByVal percentwField As MPPpercentTypes, ByVal percentqField As MPPpercentTypes, ByVal flattenHeirachy As Boolean, ByVal baseline As MPPImportOptions.MPPBaselineType, ByVal baseline2 As MPPImportOptions.MPPBaselineType) As List(Of MPPTaskInformation)
        Dim TBkndTask As OLEStorage
        Dim TBkndAssn As OLEStorage
        Dim TBkndRsc As OLEStorage
        Dim TBkndOutlCode As OLEStorage
        Dim TBkndTaskSub As OLEStorage
        Dim taskVar As VarMetaBase
        Dim taskVarData As Var2Data
        Dim taskFixed2 As FixedMeta
        Dim taskFixed As FixedMeta
        Dim assignVarData As Var2Data
        Dim assignFixed As FixedMeta
        Dim resVarData As Var2Data
        Dim resFixed As FixedMeta
        Dim childVarData As MPPDataStorage
        Dim Assignmentdata As MPPDataStorage
        Dim Taskdata As MPPDataStorage
        Dim AssignmentDetailsData As MPPDataStorage
        Dim Resdata As MPPDataStorage
        Dim arr() As Integer
        Dim TaskFixedData As FixedData
        Dim AssignmentFixedData As FixedData
        Dim ResourceFixedData As FixedData
        ' Built by getTaskMap; the slot number it stores indexes both the FixedData records and
        ' the Fixed2Meta entries.
        Dim taskMap As Dictionary(Of Integer, Integer) 'Stores taskId, offset of data
        Dim AssignMap As Dictionary(Of Integer, Integer)
        Dim resMap As Dictionary(Of Integer, Integer)
        ' Maps a task unique ID to a Collection of the assignment unique IDs that point at that
        ' task; it is filled only when Resources is True.
        Dim ChildTasksList As Dictionary(Of Integer, Collection)
        Dim childTasksCollection As Collection
        Dim ProjectTask As MPPTaskInformation
        Dim i As Integer
        Dim taskOffset As Integer
        Dim TaskID As Integer
        Dim objAssign As MPPAssignmentInformation
        Dim ResID As Integer
        Dim res As MPPResourceInformation
        Dim t As Integer
        Dim resWork As Double
        Dim usesWork As Boolean
        Dim outlineVar As VarMetaBase
        Dim outlineVarData As Var2Data
        ' Storage and stream names are matched by exact text, including the leading spaces in this
        ' top-level name.
        TBkndTask = ProjectFile.OpenStorage("   114")
        TBkndOutlCode = TBkndTask.OpenStorage("TBkndOutlCode")
        ' The outline-code variable data is only read in GetCustomUnicodeValue, when a custom text
        ' field points at an outline-code entry.
        outlineVar = New VarMeta12(TBkndOutlCode.OpenStream("VarMeta"))
        outlineVarData = New Var2Data(TBkndOutlCode.OpenStream("Var2Data"), outlineVar)

        TBkndTaskSub = TBkndTask.OpenStorage("TBkndTask")
        taskVar = New VarMeta12(TBkndTaskSub.OpenStream("VarMeta"))
        taskVarData = New Var2Data(TBkndTaskSub.OpenStream("Var2Data"), taskVar)
        ' FixedMeta and FixedData together give the per-slot task bytes. Fixed2Meta supplies a
        ' separate per-slot entry whose byte at offset 8 carries the inactive and
        ' manual-scheduling flags.
        taskFixed2 = New FixedMeta(TBkndTaskSub.OpenStream("FixedMeta"), 47)
        TaskFixedData = New FixedData(TBkndTaskSub.OpenStream("FixedData"), 768, taskFixed2)
        taskFixed = New FixedMeta(TBkndTaskSub.OpenStream("Fixed2Meta"), 92)
        ' loadIndex is called here, before the loop uses GetMetaForentry on taskFixed.
        taskFixed.loadIndex()

        ChildTasksList = New Dictionary(Of Integer, Collection)
        taskMap = getTaskMap(TaskFixedData, taskFixed2)
        ' The keys are copied into arr so the loop can walk them by index. Their order is the
        ' dictionary's enumeration order; Tasks.Sort sets the final order later.
        ReDim arr(taskMap.Count - 1)
        t = 0
        For Each i In taskMap.Keys
            arr(t) = i
            t += 1
        Next
        For t = 0 To arr.Length - 1
            ProjectTask = New MPPTaskInformation

            taskOffset = taskMap(Arr(t))
            Taskdata = TaskFixedData.GetDataForSlot(taskOffset)
            ' The same slot number is used to fetch this task's Fixed2Meta entry, read below for
            ' the flag bits.
            childVarData = taskFixed.GetMetaForentry(taskOffset)

            ProjectTask.uid = arr(t)

            ' A task with no variable-data entry is skipped: the jump passes Tasks.Add, so the new
            ' ProjectTask is dropped.
            If taskVar.hasID(arr(t)) = False Then
                GoTo skip
            End If

            Try
                ' Only MPPFieldNotFoundException falls back to "?"; any other exception leaves
                ' LoadTasks.
                ProjectTask.Description = taskVarData.getUnicodeString(arr(t), 14)
            Catch ex As MPPFieldNotFoundException
                ProjectTask.Description = "?"
            End Try

            ProjectTask.project = ProjectName

            ' The display ID is the integer at offset 4 and the outline level is the short at
            ' offset 40 of the task record.
            Taskdata.seek(4)
            ProjectTask.ID = Taskdata.readInteger

            Taskdata.seek(40)
            ProjectTask.Outline = Taskdata.readShort

            Try
                ' hasWBS is set only when field 16 exists. Otherwise WBS becomes empty and hasWBS
                ' keeps whatever value it already had.
                ProjectTask.WBS = taskVarData.getUnicodeString(arr(t), 16)
                ProjectTask.hasWBS = True
            Catch ex As MPPFieldNotFoundException
                ProjectTask.WBS = ""
            End Try

            ' MSPPercentC is always taken from offset 90, whatever the percent options, because
            ' the sell-price logic falls back to it later. A stored short of 4500 gives 45.
            Taskdata.seek(90)
            ProjectTask.MSPPercentC = Taskdata.readShort / 100

            ' PercentComp reads offset 90, PercentPhysical reads field 1119 and PercentWork reads
            ' offset 92, each divided by 100. Any other choice, such as PercentResource, leaves 0
            ' here; per-assignment values are then computed in the resource loop.
            ProjectTask.percentC = 0
            If percentCField = MPPpercentTypes.PercentComp Then
                Taskdata.seek(90)
                ProjectTask.percentC = Taskdata.readShort / 100
            ElseIf percentCField = MPPpercentTypes.PercentPhysical Then
                ' Every exception is caught here, not only a missing field, so an unreadable field
                ' 1119 yields 0.
                Try
                    ProjectTask.percentC = taskVarData.getShort(arr(t), 1119) / 100
                Catch ex As Exception
                    'Nothing to do.
                    ProjectTask.percentC = 0
                End Try
            ElseIf percentCField = MPPpercentTypes.PercentWork Then
                Taskdata.seek(92)
                ProjectTask.percentC = Taskdata.readShort / 100
            End If

            ' Same source choice as percentC. The value is reset to 0 first, so a failed
            ' PercentPhysical read leaves 0.
            ProjectTask.percentW = 0
            If percentwField = MPPpercentTypes.PercentComp Then
                Taskdata.seek(90)
                ProjectTask.percentW = Taskdata.readShort / 100
            ElseIf percentwField = MPPpercentTypes.PercentPhysical Then
                Try
                    ProjectTask.percentW = taskVarData.getShort(arr(t), 1119) / 100
                Catch ex As Exception
                    'Nothing to do.
                End Try
            ElseIf percentwField = MPPpercentTypes.PercentWork Then
                Taskdata.seek(92)
                ProjectTask.percentW = Taskdata.readShort / 100
            End If

            ' Same source choice again for the quantity percent, with the same reset to 0 before
            ' the read.
            ProjectTask.percentQ = 0
            If percentqField = MPPpercentTypes.PercentComp Then
                Taskdata.seek(90)
                ProjectTask.percentQ = Taskdata.readShort / 100
            ElseIf percentqField = MPPpercentTypes.PercentPhysical Then
                Try
                    ProjectTask.percentQ = taskVarData.getShort(arr(t), 1119) / 100
                Catch ex As Exception
                    'Nothing to do.
                End Try
            ElseIf percentqField = MPPpercentTypes.PercentWork Then
                Taskdata.seek(92)
                ProjectTask.percentQ = Taskdata.readShort / 100
            End If

            ' Flag byte at offset 8 of the Fixed2Meta entry: bit value 4 clear means inactive, and
            ' bit value 8 set means manually scheduled. For example, 0x0C gives an active,
            ' manually scheduled task.
            childVarData.seek(8)
            ProjectTask.inactive = ((childVarData.readByte And 4) = 0)

            childVarData.seek(8)
            ProjectTask.ManualScheduled = ((childVarData.readByte And 8) <> 0)


            ' The dates at offsets 64 and 8 are read again below as raw integers. TaskID and
            ' resWork serve only as scratch variables for those raw values.
            Taskdata.seek(64)
            ProjectTask.StartDate = Taskdata.readDate
            Taskdata.seek(8)
            ProjectTask.EndDate = Taskdata.readDate
            Taskdata.seek(64)
            TaskID = Taskdata.readInteger
            Taskdata.seek(8)
            resWork = Taskdata.readInteger
            ' When both raw values are zero, both dates become the inherited statusDate. When only
            ' one is zero, it takes the other date. When start falls after end, end is moved up to
            ' start. For example, a raw start of 0 with a valid end gives a zero-length task at
            ' the end date.
            If TaskID = 0 And resWork = 0 Then
                ProjectTask.StartDate = statusDate
                ProjectTask.EndDate = statusDate
            ElseIf TaskID = 0 Then
                ProjectTask.StartDate = ProjectTask.EndDate
            ElseIf resWork = 0 Then
                ProjectTask.EndDate = ProjectTask.StartDate
            ElseIf ProjectTask.StartDate > ProjectTask.EndDate Then
                ProjectTask.EndDate = ProjectTask.StartDate
            End If

            ' Late dates come from offsets 12 and 110 and follow the same zero and ordering rules
            ' as the early dates.
            Taskdata.seek(12)
            ProjectTask.LateStartDate = Taskdata.readDate
            Taskdata.seek(110)
            ProjectTask.LateEndDate = Taskdata.readDate
            Taskdata.seek(12)
            TaskID = Taskdata.readInteger
            Taskdata.seek(110)
            resWork = Taskdata.readInteger
            If TaskID = 0 And resWork = 0 Then
                ProjectTask.LateStartDate = statusDate
                ProjectTask.LateEndDate = statusDate
            ElseIf TaskID = 0 Then
                ProjectTask.LateStartDate = ProjectTask.LateEndDate
            ElseIf resWork = 0 Then
                ProjectTask.LateEndDate = ProjectTask.LateStartDate
            ElseIf ProjectTask.LateStartDate > ProjectTask.LateEndDate Then
                ProjectTask.LateEndDate = ProjectTask.LateStartDate
            End If

            ' Early and Late copy the dates just computed. Any other choice reads variable fields
            ' 43 and 44. A raw value of -1, or any exception, falls back to the early start or
            ' end.
            If (baseline = MPPImportOptions.MPPBaselineType.Early) Then
                ProjectTask.BaselineStartDate = ProjectTask.StartDate
                ProjectTask.BaselineEndDate = ProjectTask.EndDate
            ElseIf (baseline = MPPImportOptions.MPPBaselineType.Late) Then
                ProjectTask.BaselineStartDate = ProjectTask.LateStartDate
                ProjectTask.BaselineEndDate = ProjectTask.LateEndDate
            Else
                Try
                    ProjectTask.BaselineStartDate = taskVarData.getdate(arr(t), 43)
                    TaskID = taskVarData.getInteger(arr(t), 43)
                    If TaskID = -1 Then
                        ProjectTask.BaselineStartDate = ProjectTask.StartDate
                    End If
                Catch ex As Exception
                    ProjectTask.BaselineStartDate = ProjectTask.StartDate
                End Try

                Try
                    ProjectTask.BaselineEndDate = taskVarData.getdate(arr(t), 44)
                    resWork = taskVarData.getInteger(arr(t), 44)
                    If resWork = -1 Then
                        ProjectTask.BaselineEndDate = ProjectTask.EndDate
                    End If
                Catch ex As Exception
                    ProjectTask.BaselineEndDate = ProjectTask.EndDate
                End Try
            End If

            ' The second baseline follows the same selection and the same fallbacks to the early
            ' dates.
            If (baseline2 = MPPImportOptions.MPPBaselineType.Early) Then
                ProjectTask.Baseline2StartDate = ProjectTask.StartDate
                ProjectTask.Baseline2EndDate = ProjectTask.EndDate
            ElseIf (baseline2 = MPPImportOptions.MPPBaselineType.Late) Then
                ProjectTask.Baseline2StartDate = ProjectTask.LateStartDate
                ProjectTask.Baseline2EndDate = ProjectTask.LateEndDate
            Else
                Try
                    ProjectTask.Baseline2StartDate = taskVarData.getdate(arr(t), 43)
                    TaskID = taskVarData.getInteger(arr(t), 43)
                    If TaskID = -1 Then
                        ProjectTask.Baseline2StartDate = ProjectTask.StartDate
                    End If
                Catch ex As Exception
                    ProjectTask.Baseline2StartDate = ProjectTask.StartDate
                End Try

                Try
                    ProjectTask.Baseline2EndDate = taskVarData.getdate(arr(t), 44)
                    resWork = taskVarData.getInteger(arr(t), 44)
                    If resWork = -1 Then
                        ProjectTask.Baseline2EndDate = ProjectTask.EndDate
                    End If
                Catch ex As Exception
                    ProjectTask.Baseline2EndDate = ProjectTask.EndDate
                End Try
            End If

            Taskdata.seek(150)
            ' Cost values are stored scaled by 100: EAC is the double at offset 150, and BAC is
            ' field 6, with 0 when missing. BAC2 starts as a copy of BAC.
            ProjectTask.EAC = Taskdata.readDouble / 100
            Try
                ProjectTask.BAC = taskVarData.getdouble(arr(t), 6) / 100
            Catch ex As Exception
                ProjectTask.BAC = 0
            End Try
            ProjectTask.BAC2 = ProjectTask.BAC

            Try
                ' GetCostFieldID maps SPfield to a field ID, so SPfield 2 reads 107 and SPfield 5
                ' reads 259. A missing field gives 0.
                ProjectTask.SP = taskVarData.getdouble(arr(t), GetCostFieldID(SPfield)) / 100
            Catch ex As MPPFieldNotFoundException
                ProjectTask.SP = 0
            End Try

            Taskdata.seek(126)
            ' Work values are divided by 60000: the estimate is the double at offset 126, and the
            ' baseline is field 1, with 0 when missing.
            ProjectTask.EACW = Taskdata.readDouble / 60000
            Try
                ProjectTask.BACW = taskVarData.getdouble(arr(t), 1) / 60000
            Catch ex As Exception
                ProjectTask.BACW = 0
            End Try
            ProjectTask.BACW2 = ProjectTask.BACW
            ' Task-level quantities are read only without resources. With resources, quantities
            ' come from each assignment. For example, bacqField 3 maps to 89 and bacqField 7 maps
            ' to 308.
            If Not Resources Then
                Try
                    ProjectTask.BACQ = taskVarData.getdouble(arr(t), GetNumberFieldID(bacqField))
                Catch ex As MPPFieldNotFoundException
                    ProjectTask.BACQ = 0
                End Try
                ProjectTask.BACQ2 = ProjectTask.BACQ

                Try
                    ProjectTask.EACQ = taskVarData.getdouble(arr(t), GetNumberFieldID(eacqfield))
                Catch ex As MPPFieldNotFoundException
                    ProjectTask.EACQ = 0
                End Try
            End If

            ' Each custom text value goes through GetCustomUnicodeValue, which may also log an
            ' outline-code value. Only a missing field is mapped to an empty string.
            Try
                ProjectTask.CA = GetCustomUnicodeValue(taskVarData, arr(t), CAfield, outlineVarData)
            Catch ex As MPPFieldNotFoundException
                ProjectTask.CA = ""
            End Try
            Try
                ProjectTask.OBS = GetCustomUnicodeValue(taskVarData, arr(t), obsfield, outlineVarData)
            Catch ex As MPPFieldNotFoundException
                ProjectTask.OBS = ""
            End Try
            Try
                ProjectTask.Stage = GetCustomUnicodeValue(taskVarData, arr(t), stageField, outlineVarData)
            Catch ex As MPPFieldNotFoundException
                ProjectTask.Stage = ""
            End Try
            Try
                ProjectTask.Area = GetCustomUnicodeValue(taskVarData, arr(t), areafield, outlineVarData)
            Catch ex As MPPFieldNotFoundException
                ProjectTask.Area = ""
            End Try
            Try
                ProjectTask.UserDefined1 = GetCustomUnicodeValue(taskVarData, arr(t), User1Field, outlineVarData)
            Catch ex As MPPFieldNotFoundException
                ProjectTask.UserDefined1 = ""
            End Try
            Try
                ProjectTask.UserDefined2 = GetCustomUnicodeValue(taskVarData, arr(t), User2Field, outlineVarData)
            Catch ex As MPPFieldNotFoundException
                ProjectTask.UserDefined2 = ""
            End Try
            Try
                ProjectTask.QtyUnit = GetCustomUnicodeValue(taskVarData, arr(t), QtyUnitfield, outlineVarData)
            Catch ex As MPPFieldNotFoundException
                ProjectTask.QtyUnit = ""
            End Try
            Try
                ProjectTask.Profile = GetCustomUnicodeValue(taskVarData, arr(t), ProfileField, outlineVarData)
            Catch ex As MPPFieldNotFoundException
                ProjectTask.Profile = ""
            End Try
            ' Only tasks that reach this point, that is, those with variable data, are added.
            Tasks.Add(ProjectTask)
skip:
        Next

        ' Sorting uses MPPTaskInformation's own comparison. It runs before AddWBS and the
        ' validation loop, so both see the tasks in sorted order.
        Tasks.Sort()

        'Need to add summary tasks not in the project but-
        AddWBS()

        ' The first summary task that is manually scheduled without includeManual, or inactive
        ' without IncludeInactive, stops the import with an exception. ID 0 is exempt from both
        ' checks.
        For Each ProjectTask In Tasks
            If ProjectTask.Summary And ProjectTask.ManualScheduled And Not includeManual And ProjectTask.ID <> 0 Then
                Throw New EVEImporterErrorException("A Summary task is set as Manually Scheduled, without selecting include manually scheduled tasks." & vbCrLf & "UID:" & ProjectTask.uid & vbCrLf & "ID:" & ProjectTask.ID & vbCrLf & "Task:" & ProjectTask.Description)
            End If
            If ProjectTask.Summary And ProjectTask.inactive And Not IncludeInactive And ProjectTask.ID <> 0 Then
                Throw New EVEImporterErrorException("A Summary task is set as Inactive, without selecting include inactive tasks." & vbCrLf & "UID:" & ProjectTask.uid & vbCrLf & "ID:" & ProjectTask.ID & vbCrLf & "Task:" & ProjectTask.Description)
            End If
        Next

        If Resources Then
            ' Assignment and resource storages are opened only when Resources is True. FixedData
            ' and FixedMeta are paired the same way as for tasks.
            TBkndAssn = TBkndTask.OpenStorage("TBkndAssn")
            assignVarData = New Var2Data(TBkndAssn.OpenStream("Var2Data"), New VarMeta12(TBkndAssn.OpenStream("VarMeta")))
            assignFixed = New FixedMeta(TBkndAssn.OpenStream("FixedMeta"), 34)
            AssignmentFixedData = New FixedData(TBkndAssn.OpenStream("FixedData"), 110, assignFixed)

            TBkndRsc = TBkndTask.OpenStorage("TBkndRsc")
            resVarData = New Var2Data(TBkndRsc.OpenStream("Var2Data"), New VarMeta12(TBkndRsc.OpenStream("VarMeta")))
            resFixed = New FixedMeta(TBkndRsc.OpenStream("FixedMeta"), 37)
            ResourceFixedData = New FixedData(TBkndRsc.OpenStream("FixedData"), 0, resFixed)

            ' Both maps are needed before grouping: AssignMap turns assignment unique IDs into
            ' slots, and resMap does the same for resource IDs.
            AssignMap = getAssignmentMap(AssignmentFixedData, assignFixed, assignVarData)
            resMap = getResoruceMap(ResourceFixedData, resFixed)
            ' arr is reused for the assignment unique IDs; its task IDs are no longer needed.
            ReDim arr(AssignMap.Count - 1)
            t = 0
            For Each i In AssignMap.Keys
                arr(t) = i
                t += 1
            Next
            ' Groups assignments by the task unique ID stored at offset 4 of each assignment
            ' record, creating a Collection the first time a task ID appears.
            For t = 0 To arr.Length - 1
                taskOffset = AssignMap(arr(t))
                Assignmentdata = AssignmentFixedData.GetDataForSlot(taskOffset)
                Assignmentdata.seek(4)
                TaskID = Assignmentdata.readInteger
                If Not ChildTasksList.ContainsKey(TaskID) Then
                    childTasksCollection = New Collection
                    ChildTasksList.Add(TaskID, childTasksCollection)
                Else
                    childTasksCollection = ChildTasksList.Item(TaskID)
                End If
                childTasksCollection.Add(arr(t))
            Next

            For Each ProjectTask In Tasks
                usesWork = False
                ' taskOffset is reused here to hold an assignment unique ID from the collection,
                ' not a slot number.
                If ChildTasksList.ContainsKey(CInt(ProjectTask.uid)) Then
                    For Each taskOffset In ChildTasksList.Item(CInt(ProjectTask.uid))
                        objAssign = New MPPAssignmentInformation
                        ' AssignMap turns the assignment unique ID back into its slot. The
                        ' resource ID is the integer at offset 8.
                        AssignmentDetailsData = AssignmentFixedData.GetDataForSlot(AssignMap(taskOffset))
                        AssignmentDetailsData.seek(8)
                        ResID = AssignmentDetailsData.readInteger

                        ' An assignment whose resource has no variable data is skipped completely.
                        ' usesWork becomes True only if at least one assignment is kept.
                        If resVarData.hasDataForID(ResID) Then
                            usesWork = True
                            Resdata = ResourceFixedData.GetDataForSlot(resMap(ResID))

                            ' Assignment cost: EAC is the double at offset 86 and BAC is field 32,
                            ' both divided by 100. SP is 0 on ordinary assignments.
                            AssignmentDetailsData.seek(86)
                            objAssign.EAC = AssignmentDetailsData.readDouble / 100
                            objAssign.SP = 0
                            Try
                                objAssign.BAC = assignVarData.getdouble(taskOffset, 32) / 100
                            Catch ex As MPPFieldNotFoundException
                                objAssign.BAC = 0
                            End Try
                            objAssign.BAC2 = objAssign.BAC
                            resWork = 0

                            Dim doEACLast As Boolean = False
                            ' The resource short at offset 14 selects the kind. When it is 0 the
                            ' assignment is work: work values from offset 54 and field 16, divided
                            ' by 60000, with resWork set to EACW. t is reused as scratch here; its
                            ' earlier loop has already ended.
                            Resdata.seek(14)
                            t = Resdata.readShort
                            If t = 0 Then
                                objAssign.BACQ = 0
                                objAssign.BACQ2 = 0
                                objAssign.EACQ = 0

                                AssignmentDetailsData.seek(54)
                                objAssign.EACW = AssignmentDetailsData.readDouble / 60000
                                resWork = objAssign.EACW

                                Try
                                    objAssign.BACW = assignVarData.getdouble(taskOffset, 16) / 60000
                                Catch ex As MPPFieldNotFoundException
                                    objAssign.BACW = 0
                                End Try
                                objAssign.BACW2 = objAssign.BACW
                            Else
                                objAssign.BACW = 0
                                objAssign.BACW2 = 0
                                objAssign.EACW = 0

                                ' For a non-work resource, a zero short at offset 34 together with
                                ' a non-zero cost makes it a cost assignment. resWork is then the
                                ' cost EAC, and doEACLast moves the percent calculation to offset
                                ' 94. Otherwise the same offsets as work fill the quantity values.
                                Resdata.seek(34)
                                t = Resdata.readShort
                                If t = 0 And (objAssign.BAC <> 0 Or objAssign.EAC <> 0) Then
                                    objAssign.BACQ = 0
                                    objAssign.BACQ2 = 0
                                    objAssign.EACQ = 0
                                    resWork = objAssign.EAC
                                    doEACLast = True
                                Else
                                    AssignmentDetailsData.seek(54)
                                    objAssign.EACQ = AssignmentDetailsData.readDouble / 60000
                                    resWork = objAssign.EACQ

                                    Try
                                        objAssign.BACQ = assignVarData.getdouble(taskOffset, 16) / 60000
                                    Catch ex As MPPFieldNotFoundException
                                        objAssign.BACQ = 0
                                    End Try
                                    objAssign.BACQ2 = objAssign.BACQ
                                End If
                            End If

                            ' PercentResource divides the value at offset 62 (over 60000) or at
                            ' offset 94 (over 100, for cost) by resWork. For example, EACW 40 and
                            ' 1,200,000 at offset 62 give 20/40 = 0.5. A zero resWork counts as
                            ' fully complete (1). Other choices copy the task's value.
                            If percentCField = MPPpercentTypes.PercentResource Then
                                If Not isZero(resWork) Then
                                    If doEACLast Then
                                        AssignmentDetailsData.seek(94)
                                        objAssign.percentc = (AssignmentDetailsData.readDouble / 100) / resWork
                                    Else
                                        AssignmentDetailsData.seek(62)
                                        objAssign.percentc = (AssignmentDetailsData.readDouble / 60000) / resWork
                                    End If
                                Else
                                    objAssign.percentc = 1
                                End If
                            Else
                                objAssign.percentc = ProjectTask.percentC
                            End If

                            ' Same calculation for the work percent.
                            If percentwField = MPPpercentTypes.PercentResource Then
                                If Not isZero(resWork) Then
                                    If doEACLast Then
                                        AssignmentDetailsData.seek(94)
                                        objAssign.percentw = (AssignmentDetailsData.readDouble / 100) / resWork
                                    Else
                                        AssignmentDetailsData.seek(62)
                                        objAssign.percentw = (AssignmentDetailsData.readDouble / 60000) / resWork
                                    End If
                                Else
                                    objAssign.percentw = 1
                                End If
                            Else
                                objAssign.percentw = ProjectTask.percentW
                            End If

                            ' Same calculation for the quantity percent.
                            If percentqField = MPPpercentTypes.PercentResource Then
                                If Not isZero(resWork) Then
                                    If doEACLast Then
                                        AssignmentDetailsData.seek(94)
                                        objAssign.percentq = (AssignmentDetailsData.readDouble / 100) / resWork
                                    Else
                                        AssignmentDetailsData.seek(62)
                                        objAssign.percentq = (AssignmentDetailsData.readDouble / 60000) / resWork
                                    End If
                                Else
                                    objAssign.percentq = 1
                                End If
                            Else
                                objAssign.percentq = ProjectTask.percentQ
                            End If

                            ' Each resource is built once per ResID and cached in
                            ' ResourceValuesList, and later assignments reuse it. Its Cost or Qty
                            ' type therefore depends on the BAC and EAC of the first assignment
                            ' that reaches it.
                            If Not ResourceValuesList.ContainsKey(ResID) Then
                                res = New MPPResourceInformation

                                Try
                                    res.code = resVarData.getUnicodeString(ResID, 10)
                                Catch ex As MPPFieldNotFoundException
                                    ' When field 10 is missing, the numeric ResID is converted to
                                    ' text as the code.
                                    res.code = ResID
                                End Try
                                Try
                                    res.description = resVarData.getUnicodeString(ResID, 1)
                                Catch ex As MPPFieldNotFoundException
                                    res.description = ""
                                End Try

                                Try
                                    res.group = resVarData.getUnicodeString(ResID, 3)
                                Catch ex As MPPFieldNotFoundException
                                    res.group = ""
                                End Try

                                Resdata.seek(14)
                                t = Resdata.readShort
                                ' The offset 14 and 34 tests mirror those used above for the
                                ' assignment, so the resource type matches how its values were
                                ' read: Work with unit "Hrs", Cost with no unit, or Qty with unit
                                ' from field 299.
                                If t = 0 Then
                                    res.QtyUnit = "Hrs"
                                    res.type = ResourceType.Work
                                Else
                                    Resdata.seek(34)
                                    t = Resdata.readShort
                                    If t = 0 And (objAssign.BAC <> 0 Or objAssign.EAC <> 0) Then
                                        res.type = ResourceType.Cost
                                        res.QtyUnit = ""
                                    Else
                                        Try
                                            res.QtyUnit = resVarData.getUnicodeString(ResID, 299)
                                        Catch ex As MPPFieldNotFoundException
                                            res.QtyUnit = ""
                                        End Try
                                        res.type = ResourceType.Qty
                                    End If
                                End If
                                ResourceValuesList.Add(ResID, res)
                            Else
                                res = ResourceValuesList.Item(ResID)
                            End If
                            ' CumBAC and CumEV add up over every kept assignment of this task. For
                            ' example, BAC 100 at 0.5 and BAC 300 at 0.1 give CumBAC 400 and CumEV
                            ' 80, which the sell-price assignment turns into 0.2.
                            ProjectTask.CumBAC += objAssign.BAC
                            ProjectTask.CumEV += objAssign.BAC * objAssign.percentc

                            objAssign.resource = res
                            ProjectTask.addResource(objAssign)
                        End If
                    Next
                End If

                ' A sell-price assignment is added only to a non-summary task with a non-zero SP
                ' and at least one kept assignment. It carries SP alone, since its cost and work
                ' fields are left at their defaults.
                If ProjectTask.SP <> 0 And usesWork And Not ProjectTask.Summary Then
                    objAssign = New MPPAssignmentInformation
                    objAssign.SP = ProjectTask.SP

                    ' Sell Price is a special one because we determine percent complete for that based off our labor percent complete(and resource labor percent complete once we add it).
                    If percentCField = MPPpercentTypes.PercentResource And Not isZero(ProjectTask.CumBAC) Then
                        objAssign.percentc = ProjectTask.CumEV / ProjectTask.CumBAC
                    ElseIf isZero(ProjectTask.CumBAC) Then
                        objAssign.percentc = ProjectTask.MSPPercentC
                    Else
                        objAssign.percentc = ProjectTask.percentC
                    End If

                    objAssign.percentw = ProjectTask.percentW
                    objAssign.percentq = ProjectTask.percentQ

                    ' All sell-price assignments share one resource, stored under the
                    ' AssignmentResourceType.SellPrice key, created the first time it is needed.
                    If Not ResourceValuesList.ContainsKey(AssignmentResourceType.SellPrice) Then
                        res = New MPPResourceInformation
                        res.code = "SP"
                        res.description = "Sell Price"

                        ResourceValuesList.Add(AssignmentResourceType.SellPrice, res)
                    Else
                        res = ResourceValuesList.Item(AssignmentResourceType.SellPrice)
                    End If
                    objAssign.resource = res

                    ProjectTask.addResource(objAssign)
                ElseIf ProjectTask.SP <> 0 And Not usesWork And Not ProjectTask.Summary Then
                    ProjectTask.resource = "SP"
                    ProjectTask.percentC = ProjectTask.MSPPercentC

                    If Not ResourceValuesList.ContainsKey(AssignmentResourceType.SellPrice) Then
                        res = New MPPResourceInformation
                        res.code = "SP"
                        res.description = "Sell Price"

                        ResourceValuesList.Add(AssignmentResourceType.SellPrice, res)
                    Else
                        res = ResourceValuesList.Item(AssignmentResourceType.SellPrice)
                    End If

                End If
            Next
        End If

        ' RemoveRollups runs first. Then summary tasks that are zero tasks and have no resources
        ' are removed, and every remaining task becomes a non-summary task at outline level 1.
        If flattenHeirachy Then
            'Go through and remove any summary tasks that have zero work and zero actuals, then flatten all the rest.

            RemoveRollups(Resources)

            t = 0
            Do While t <= Tasks.Count - 1
                ProjectTask = Tasks.Item(t)
                If ProjectTask.isZeroTask() And (ProjectTask.Summary And Not ProjectTask.hasResources()) Then
                    Tasks.RemoveAt(t)
                    ' Stepping t back after RemoveAt keeps the element that moved into this index
                    ' from being skipped.
                    t = t - 1
                Else
                    ProjectTask.Outline = 1
                    ProjectTask.Summary = False
                End If
                t = t + 1
            Loop
        End If
        Return Tasks
    End Function

    ''' <summary>
    ''' A field value whose bits masked by &amp;HFF00 equal &amp;H700 (such as &amp;H705) points at
    ''' an outline-code entry. Any other value is returned directly as the task's text. For an
    ''' outline entry, the integer at position 2 of the field is the outline-code ID; field 22 of
    ''' that entry gives the value and field 8 the mask, and both are recorded through
    ''' addCustomValue.
    ''' </summary>
    Protected Function GetCustomUnicodeValue(ByVal taskVarData As Var2Data, ByVal id As Integer, ByVal TextField As Integer, ByVal outlineVarData As Var2Data) As String
        Dim OutlineID As Integer
        Dim whole As Integer = GetTextFieldID(TextField)
        Dim value As Integer = taskVarData.getSingle(id, whole)
        If (value And &HFF00) <> &H700 Then
            Return taskVarData.getUnicodeString(id, whole)
        End If
        Dim Val As String
        OutlineID = taskVarData.getInteger(id, whole, 2)
        Val = outlineVarData.getUnicodeString(OutlineID, 22)
        Dim Mask As String = outlineVarData.getUnicodeString(OutlineID, 8)
        addCustomValue(TextField, id, Val, Mask)
        Return Val
    End Function
#End Region
#Region "Funcs"
    ''' <summary>
    ''' Scans entries from 3 upward. A meta entry whose first integer is from 0 to 15 is a list
    ''' entry; the short read from its data is recorded in resultList so that ID can no longer be
    ''' added as a task. Other slots shorter than minumumTaskSize are ignored. Otherwise the first
    ''' integer of the data is the task unique ID, and the first slot seen for it wins. The check
    ''' runs only when inserting, so an ID already added is not removed by a later list entry.
    ''' </summary>
    Protected Function getTaskMap(ByVal data As FixedData, ByVal meta As FixedMeta) As Dictionary(Of Integer, Integer)
        Dim result As New Dictionary(Of Integer, Integer)
        Dim resultList As New List(Of Integer)
        Dim reference As Integer
        Dim TaskData, TaskMeta As MPPDataStorage
        Dim TaskID As Integer
        Dim taskListTaskID As Integer

        For reference = 3 To meta.EntryCount - 1
            If data.hasDataForID(reference) Then
                TaskData = data.GetDataForSlot(reference)
                TaskMeta = meta.GetMetaForentry(reference)
                TaskID = TaskMeta.readInteger
                If (TaskID >= 0 And TaskID < 16) Then
                    'This is a list id.
                    taskListTaskID = TaskData.readShort
                    If Not (result.ContainsKey(taskListTaskID) Or resultList.Contains(taskListTaskID)) Then
                        resultList.Add(taskListTaskID)
                    End If
                    Continue For
                ElseIf TaskData.DataLength < minumumTaskSize Then
                    Continue For
                End If
                taskListTaskID = TaskData.readInteger
                If Not (result.ContainsKey(taskListTaskID) Or resultList.Contains(taskListTaskID)) Then
                    result.Add(taskListTaskID, reference)
                End If
            End If
        Next reference

        Return result
    End Function

    ''' <summary>
    ''' The first integer of each assignment record is its unique ID. It is kept only if the
    ''' assignment variable data lists that ID, and the first slot seen for it wins.
    ''' </summary>
    Protected Function getAssignmentMap(ByVal data As FixedData, ByVal meta As FixedMeta, ByVal [var] As Var2Data) As Dictionary(Of Integer, Integer)
        Dim result As New Dictionary(Of Integer, Integer)
        Dim reference As Integer
        Dim AssignData, taskMeta As MPPDataStorage
        Dim AssignTaskID As Integer
        Dim resultList As List(Of Integer) = New List(Of Integer)([var].getUniqueIDArray())
        For reference = 0 To meta.EntryCount - 1
            If data.hasDataForID(reference) Then
                AssignData = data.GetDataForSlot(reference)
                taskMeta = meta.GetMetaForentry(reference)
                AssignTaskID = AssignData.readInteger
                If Not result.ContainsKey(AssignTaskID) And resultList.Contains(AssignTaskID) Then
                    result.Add(AssignTaskID, reference)
                End If
            End If
        Next reference

        Return result
    End Function

    ''' <summary>
    ''' Maps the first integer of each record, the resource ID, to its slot. Only records of at
    ''' least minimumResourceSize bytes count, and the first slot seen for an ID wins.
    ''' </summary>
    Protected Function getResoruceMap(ByVal data As FixedData, ByVal meta As FixedMeta) As Dictionary(Of Integer, Integer)
        Dim result As New Dictionary(Of Integer, Integer)
        Dim reference As Integer
        Dim resData, resMeta As MPPDataStorage
        Dim resID As Integer


        For reference = 0 To meta.EntryCount - 1
            If data.hasDataForID(reference) Then
                resData = data.GetDataForSlot(reference)
                resMeta = meta.GetMetaForentry(reference)
                If resData.DataLength >= minimumResourceSize Then
                    resID = resData.readInteger
                    If Not result.ContainsKey(resID) Then
                        result.Add(resID, reference)
                    End If
                End If
            End If
        Next reference

        Return result
    End Function
    ''' <summary>
    ''' Four linear ranges: 1 to 5 step by 3 from 51 (5 gives 63), 6 to 10 run from 66 to 70, 11 to
    ''' 30 run from 317 to 336, and 31 upward step by 2 from 417 (32 gives 419).
    ''' </summary>
    Protected Function GetTextFieldID(ByVal [field] As Integer) As Integer
        If [field] <= 5 Then
            Return 51 + (([field] - 1) * 3)
        ElseIf [field] <= 10 Then
            Return &H42 + [field] - 6
        ElseIf [field] <= 30 Then
            Return 317 + [field] - 11
        Else
            Return ([field] - 31) * 2 + 417
        End If
    End Function

    ''' <summary>
    ''' 1 to 5 map to 87 to 91, and 6 upward start at 307, so 7 gives 308.
    ''' </summary>
    Protected Function GetNumberFieldID(ByVal [field] As Integer) As Integer
        If [field] <= 5 Then
            Return 87 + [field] - 1
        Else
            Return 307 + [field] - 6
        End If
    End Function
    ''' <summary>
    ''' 1 to 3 map to 106 to 108, and 4 upward start at 258, so 5 gives 259.
    ''' </summary>
    Protected Function GetCostFieldID(ByVal [field] As Integer) As Integer
        If [field] <= 3 Then
            Return 106 + [field] - 1
        Else
            Return 258 + [field] - 4
        End If
    End Function
    ''' <summary>
    ''' Resource baseline cost and work IDs step by 10 per baseline: baseline 1 gives 342 for cost
    ''' and 343 for work, and baseline 2 gives 352 and 353.
    ''' </summary>
    Protected Function GetResBaselineCostFieldID(ByVal [field] As Integer) As Integer
        Return 342 + ([field] * 10) - 10
    End Function
    Protected Function GetResBaselineWorkFieldID(ByVal [field] As Integer) As Integer
        Return 343 + ([field] * 10) - 10
    End Function
    ''' <summary>
    ''' The four task baseline ID helpers step by 11 per baseline and differ only by their base: 482
    ''' for start, 483 for end, 484 for cost and 485 for work. Baseline 2 start is therefore 493.
    ''' </summary>
    Protected Function GetBaselineStartFieldID(ByVal [field] As Integer) As Integer
        Return 482 + ([field] * 11) - 11
    End Function
    Protected Function GetBaselineEndFieldID(ByVal [field] As Integer) As Integer
        Return 483 + ([field] * 11) - 11
    End Function
    Protected Function GetBaselineCostFieldID(ByVal [field] As Integer) As Integer
        Return 484 + ([field] * 11) - 11
    End Function
    Protected Function GetBaselineWorkFieldID(ByVal [field] As Integer) As Integer
        Return 485 + ([field] * 11) - 11
    End Function

#End Region

    ''' <summary>
    ''' The storage is passed to MPPFileBase; LoadTasks opens every storage it reads through the
    ''' inherited ProjectFile.
    ''' </summary>
    Public Sub New(ByVal file As OLEStorage)
        MyBase.New(file)
    End Sub
End Class
