''' <summary>
''' Reads tasks, and optionally their resource assignments, out of a compound-storage project file
''' and turns them into task information objects. LoadTasks opens the "   19" storage and loads its
''' property block, which AddCustomValueLists uses to fill the custom value lists first. It then
''' pairs each variable-data stream (Var2Data with VarMeta) with its fixed-record stream (FixedData
''' with FixedMeta), and the get...Map functions find which fixed slot holds each unique ID. Fixed
''' fields are read at byte offsets, variable fields through numeric IDs built by the Get...FieldID
''' helpers, and custom text fields through GetCustomUnicodeValue, which can resolve outline-code
''' entries. Results collect in the inherited Tasks and ResourceValuesList, and the assignment and
''' flattening passes run only after the tasks are sorted and given WBS.
''' </summary>
Class MPP9File
    Inherits MPPFileBase

    ''' <summary>
    ''' Task records shorter than this are ignored both by getTaskMap and by LoadTasks; the last
    ''' unconditional read in LoadTasks is the double at offset 176, which ends at byte 184 if it
    ''' takes eight bytes.
    ''' </summary>
    Private Const minumumTaskSize As Integer = 184
    ''' <summary>
    ''' Resource records shorter than this are left out of the map built by getResoruceMap, so no
    ''' assignment can reach them.
    ''' </summary>
    Private Const minimumResourceSize As Integer = 188

    ''' <summary>
    ''' The integer *Field arguments are custom field numbers that the helper functions turn into
    ''' variable-data IDs; each percent*Field picks where that measure's percent complete comes
    ''' from; baseline and baseline2 pick early dates, late dates or the stored baseline. The
    ''' function returns the inherited Tasks list.
    ''' </summary>
    Overrides Function LoadTasks(ByVal CAfield As Integer, ByVal obsfield As Integer, ByVal stageField As Integer, ByVal areafield As Integer, ByVal User1Field As Integer, ByVal User2Field As Integer, ByVal ProfileField As Integer, ByVal SPfield As Integer, ByVal bacqField As Integer, ByVal eacqfield As Integer, ByVal QtyUnitfield As Integer, ByVal Resources As Boolean, ByVal IncludeInactive As Boolean, ByVal includeManual As Boolean, ByVal ProjectName As String, ByVal percentCField As EVEngine.MPPpercentTypes, ByVal percentWField As EVEngine.MPPpercentTypes, ByVal percentQField As EVEngine.MPPpercentTypes, ByVal flattenHeirachy As Boolean, ByVal baseline As EVEngine.MPPImportOptions.MPPBaselineType, ByVal baseline2 As EVEngine.MPPImportOptions.MPPBaselineType) As System.Collections.Generic.List(Of EVEngine.MPPTaskInformation)
        Dim props As New Props9
        ' Every storage and stream read below is opened from this one substorage.
        Dim Projectstorage As OLEStorage = ProjectFile.OpenStorage("   19")
        Dim tasksStorage = Projectstorage.OpenStorage("TBkndTask")
        ' The property block has to be loaded before AddCustomValueLists reads from it.
        props.LoadProps(Projectstorage.OpenStream("Props"))
        AddCustomValueLists(props)
        ' The outline-code storage is used only by GetCustomUnicodeValue for fields numbered above
        ' 30, where it turns a stored index into a value and a description.
        Dim OutlineStorage As OLEStorage = Projectstorage.OpenStorage("TBkndOutlCode")
        Dim OutlineVarMeta As VarMetaBase = New VarMeta9(OutlineStorage.OpenStream("VarMeta"))
        Dim OutlineVarData As Var2Data = New Var2Data(OutlineStorage.OpenStream("Var2Data"), OutlineVarMeta)


        Dim varData As Var2Data
        Dim varMeta As VarMetaBase

        varMeta = New VarMeta9(tasksStorage.OpenStream("VarMeta"))
        varData = New Var2Data(tasksStorage.OpenStream("Var2Data"), varMeta)
        Dim fixedMeta As New FixedMeta(tasksStorage.OpenStream("FixedMeta"), 47)
        Dim fixedData As New FixedData(tasksStorage.OpenStream("FixedData"), 768, fixedMeta)

        Dim uniqueIDs As New Dictionary(Of Integer, Microsoft.VisualBasic.Collection)

        ' Maps each task unique ID to its fixed-data slot. The keys are copied into an array so
        ' that the loop can walk them by position.
        Dim taskIndexMap As Dictionary(Of Integer, Integer) = getTaskMap(fixedData, fixedMeta)
        Dim taskindexs(taskIndexMap.Count - 1) As Integer
        Dim temp As Integer = 0
        For Each index In taskIndexMap.Keys
            taskindexs(temp) = index
            temp += 1
        Next

        Dim CostData As PropsData = Nothing
        For index As Integer = 0 To taskindexs.Length - 1

            Dim task As New MPPTaskInformation
            task.uid = taskindexs(index)
            Dim data = fixedData.GetDataForSlot(taskIndexMap(taskindexs(index)))
            Try
                ' Variable field 163 holds a property block that is used only for PercentPhysical.
                ' Any failure sets it to Nothing, and the physical percent then stays 0.
                CostData = varData.getPropData(taskindexs(index), 163)
            Catch ex As Exception
                CostData = Nothing
            End Try
            ' A task with no variable-meta entry is skipped before any of its fields are read and
            ' is never added.
            If varMeta.hasID(taskindexs(index)) = False Then
                Continue For
            End If
            ' Records too short for the fixed offsets below are dropped without being added.
            If data.DataLength >= minumumTaskSize Then

                Try
                    ' Variable field 11 gives the description. When the field is missing, the
                    ' description is "?" rather than empty.
                    task.Description = varData.getUnicodeString(taskindexs(index), 11)
                Catch ex As MPPFieldNotFoundException
                    task.Description = "?"
                End Try
                task.project = ProjectName

                ' Offset 0 holds the unique ID that getTaskMap keyed on; the task ID shown to
                ' users comes from offset 4.
                data.seek(4)
                task.ID = data.readInteger

                data.seek(40)

                task.Outline = data.readShort

                Try
                    ' hasWBS is set only when variable field 10 exists. Otherwise the WBS is an
                    ' empty string and hasWBS keeps its default.
                    task.WBS = varData.getUnicodeString(taskindexs(index), 10)
                    task.hasWBS = True
                Catch ex As MPPFieldNotFoundException
                    task.WBS = ""
                End Try


                task.percentC = 0
                ' MSPPercentC is always read from offset 122, whatever source is chosen, because
                ' the sell-price handling falls back to it later. A stored 5000 becomes 50.
                data.seek(122) : task.MSPPercentC = data.readShort / 100
                ' PercentComp reads offset 122, PercentWork reads offset 124 and PercentPhysical
                ' reads property 188744799 from CostData. Any other choice (PercentResource)
                ' leaves 0 here, and the value is then worked out for each assignment.
                If percentCField = MPPpercentTypes.PercentComp Then
                    data.seek(122) : task.percentC = data.readShort / 100
                ElseIf percentCField = MPPpercentTypes.PercentPhysical Then
                    If Not CostData Is Nothing Then
                        ' If the property is absent, the exception is swallowed and the percent
                        ' stays at the 0 set above.
                        Try
                            task.percentC = CostData.getShort(188744799) / 100
                        Catch ex As Exception
                        End Try
                    End If
                ElseIf percentCField = MPPpercentTypes.PercentWork Then
                    data.seek(124) : task.percentC = data.readShort / 100
                End If

                ' Uses the same source rules as percentC, applied to the work percent.
                task.percentW = 0
                If percentWField = MPPpercentTypes.PercentComp Then
                    data.seek(122) : task.percentW = data.readShort / 100
                ElseIf percentWField = MPPpercentTypes.PercentPhysical Then
                    If Not CostData Is Nothing Then
                        Try
                            task.percentW = CostData.getShort(188744799) / 100
                        Catch ex As Exception
                        End Try

                    End If
                ElseIf percentWField = MPPpercentTypes.PercentWork Then
                    data.seek(124) : task.percentW = data.readShort / 100
                End If

                ' Uses the same source rules again, applied to the quantity percent.
                task.percentQ = 0
                If percentQField = MPPpercentTypes.PercentComp Then
                    data.seek(122) : task.percentQ = data.readShort / 100
                ElseIf percentQField = MPPpercentTypes.PercentPhysical Then
                    If Not CostData Is Nothing Then
                        Try
                            task.percentQ = CostData.getShort(188744799) / 100
                        Catch ex As Exception
                        End Try

                    End If
                ElseIf percentQField = MPPpercentTypes.PercentWork Then
                    data.seek(124) : task.percentQ = data.readShort / 100
                End If


                ' The offsets do not follow field order: the start date is at 88, the finish at 8,
                ' the late start at 12 and the late finish at 152.
                data.seek(88) : task.StartDate = data.readDate
                data.seek(8) : task.EndDate = data.readDate
                data.seek(12) : task.LateStartDate = data.readDate
                data.seek(152) : task.LateEndDate = data.readDate

                ' Early and Late copy dates already read. Any other choice reads the stored
                ' baseline at offsets 104 and 108.
                If baseline = MPPImportOptions.MPPBaselineType.Early Then
                    task.BaselineStartDate = task.StartDate
                    task.BaselineEndDate = task.EndDate
                ElseIf baseline = MPPImportOptions.MPPBaselineType.Late Then
                    task.BaselineStartDate = task.LateStartDate
                    task.BaselineEndDate = task.LateEndDate
                Else
                    data.seek(104) : task.BaselineStartDate = data.readDate
                    data.seek(108) : task.BaselineEndDate = data.readDate

                    ' A stored date equal to this literal is replaced by the task's own start or
                    ' finish date.
                    If task.BaselineStartDate = #12/30/1983# Then task.BaselineStartDate = task.StartDate
                    If task.BaselineEndDate = #12/30/1983# Then task.BaselineEndDate = task.EndDate
                End If

                ' The second baseline follows the same rules and reads the same offsets 104 and
                ' 108, so choosing the stored baseline for both gives identical dates.
                If baseline2 = MPPImportOptions.MPPBaselineType.Early Then
                    task.Baseline2StartDate = task.StartDate
                    task.Baseline2EndDate = task.EndDate
                ElseIf baseline2 = MPPImportOptions.MPPBaselineType.Late Then
                    task.Baseline2StartDate = task.LateStartDate
                    task.Baseline2EndDate = task.LateEndDate
                Else
                    data.seek(104) : task.Baseline2StartDate = data.readDate
                    data.seek(108) : task.Baseline2EndDate = data.readDate

                    If task.Baseline2StartDate = #12/30/1983# Then task.Baseline2StartDate = task.StartDate
                    If task.Baseline2EndDate = #12/30/1983# Then task.Baseline2EndDate = task.EndDate
                End If

                ' EAC is read only when the record holds the whole double at offset 200 (200 + 8 =
                ' 208); otherwise it is 0. A stored 12345 gives 123.45.
                If data.DataLength >= 208 Then
                    data.seek(200) : task.EAC = data.readDouble / 100
                Else
                    task.EAC = 0
                End If

                ' BAC follows the same rule for the double at offset 232, which needs 240 bytes.
                If data.DataLength >= 240 Then
                    data.seek(232) : task.BAC = data.readDouble / 100
                Else
                    task.BAC = 0
                End If
                task.BAC2 = task.BAC
                Try
                    ' The sell price comes from the cost field the caller chose. SPfield 1 maps to
                    ' variable ID 134, and a missing field gives 0.
                    task.SP = varData.getdouble(taskindexs(index), GetCostFieldID(SPfield)) / 100
                Catch ex As MPPFieldNotFoundException
                    task.SP = 0
                End Try

                ' The work doubles are divided by 60000, so a stored 480000 gives 8.
                data.seek(168) : task.EACW = data.readDouble / 60000
                data.seek(176) : task.BACW = data.readDouble / 60000
                task.BACW2 = task.BACW
                ' Task-level quantities are read only when resources are off; with resources on,
                ' quantities come from the assignments. GetNumberFieldID maps field 3 to 47 and
                ' field 12 to 111.
                If Not Resources Then
                    Try
                        task.BACQ = varData.getdouble(taskindexs(index), GetNumberFieldID(bacqField))
                    Catch ex As MPPFieldNotFoundException
                        task.BACQ = 0
                    End Try
                    task.BACQ2 = task.BACQ
                    Try
                        task.EACQ = varData.getdouble(taskindexs(index), GetNumberFieldID(eacqfield))
                    Catch ex As MPPFieldNotFoundException
                        task.EACQ = 0
                    End Try
                End If
                Try
                    ' Each custom text value falls back to an empty string when missing.
                    ' Outline-code fields also register their value and description through
                    ' addCustomValue as a side effect.
                    task.CA = GetCustomUnicodeValue(varData, taskindexs(index), CAfield, OutlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.CA = ""
                End Try
                Try
                    task.OBS = GetCustomUnicodeValue(varData, taskindexs(index), obsfield, OutlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.OBS = ""
                End Try

                Try
                    task.Stage = GetCustomUnicodeValue(varData, taskindexs(index), stageField, OutlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.Stage = ""
                End Try
                Try
                    task.Area = GetCustomUnicodeValue(varData, taskindexs(index), areafield, OutlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.Area = ""
                End Try
                Try
                    task.UserDefined1 = GetCustomUnicodeValue(varData, taskindexs(index), User1Field, OutlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.UserDefined1 = ""
                End Try
                Try
                    task.UserDefined2 = GetCustomUnicodeValue(varData, taskindexs(index), User2Field, OutlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.UserDefined2 = ""
                End Try

                Try
                    task.QtyUnit = GetCustomUnicodeValue(varData, taskindexs(index), QtyUnitfield, OutlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.QtyUnit = ""
                End Try
                Try
                    task.Profile = GetCustomUnicodeValue(varData, taskindexs(index), ProfileField, OutlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.Profile = ""
                End Try
                Tasks.Add(task)
            End If
        Next
        ' Sorting happens before AddWBS and before the assignment pass, so both work over the
        ' sorted order.
        Tasks.Sort()

        AddWBS()
        If Resources Then

            Dim assignmentsStorage As OLEStorage = Projectstorage.OpenStorage("TBkndAssn")

            ' The assignment and resource storages use the same variable and fixed stream layout
            ' as the tasks, with their own size arguments.
            Dim assignmentVarData As New Var2Data(assignmentsStorage.OpenStream("Var2Data"), New VarMeta9(assignmentsStorage.OpenStream("VarMeta")))
            Dim assignmentFixedMeta As New FixedMeta(assignmentsStorage.OpenStream("FixedMeta"), 34)
            Dim assignmentFixedData As New FixedData(assignmentsStorage.OpenStream("FixedData"), 142, assignmentFixedMeta)

            Dim resourcesStorage As OLEStorage = Projectstorage.OpenStorage("TBkndRsc")

            Dim resourcesVarData As New Var2Data(resourcesStorage.OpenStream("Var2Data"), New VarMeta9(resourcesStorage.OpenStream("VarMeta")))
            Dim resourcesFixedMeta As New FixedMeta(resourcesStorage.OpenStream("FixedMeta"), 37)
            Dim resourcesFixedData As New FixedData(resourcesStorage.OpenStream("FixedData"), 0, resourcesFixedMeta)

            ' Only assignments whose unique ID also appears in the assignment variable data get
            ' into this map.
            Dim assignmentIndexMap As Dictionary(Of Integer, Integer) = getAssignmentMap(assignmentFixedData, assignmentFixedMeta, assignmentVarData)
            Dim resourceIndexMap As Dictionary(Of Integer, Integer) = getResoruceMap(resourcesFixedData, resourcesFixedMeta)

            Dim assnIndexes(assignmentIndexMap.Count - 1) As Integer

            temp = 0
            ' Builds uniqueIDs, which maps a task unique ID (offset 4 of the assignment record) to
            ' its assignment IDs. For example, assignments 10 and 11 that both name task 7 give
            ' uniqueIDs(7) = {10, 11}.
            For Each index In assignmentIndexMap.Keys
                assnIndexes(temp) = index
                temp += 1
            Next

            'and add them to the tasks
            For index As Integer = 0 To assnIndexes.Length - 1
                Dim data = assignmentFixedData.GetDataForSlot(assignmentIndexMap(assnIndexes(index)))
                data.seek(4)
                Dim uid As Integer = data.readInteger
                If Not uniqueIDs.ContainsKey(uid) Then
                    Dim t As New Microsoft.VisualBasic.Collection
                    uniqueIDs.Add(uid, t)
                End If
                uniqueIDs(uid).Add(assnIndexes(index))
            Next
            Dim assnInfo As MPPAssignmentInformation
            Dim resourceInfo As MPPResourceInformation

            Dim resByudf As Integer
            Dim resdata As MPPDataStorage
            Dim assnData As MPPDataStorage
            Dim hasResources As Boolean
            Dim totalWork As Double


            ' Attaches each task's assignments. hasResources records whether at least one
            ' assignment had resource data, and the sell-price step below depends on it.
            For Each task In Tasks
                hasResources = False

                If uniqueIDs.ContainsKey(task.uid) Then
                    For Each assn As Integer In uniqueIDs(task.uid)
                        assnInfo = New MPPAssignmentInformation
                        assnData = assignmentFixedData.GetDataForSlot(assignmentIndexMap(assn))
                        assnData.seek(8)
                        ' The resource unique ID is at offset 8. An assignment whose resource has
                        ' no variable data is skipped and does not set hasResources.
                        resByudf = assnData.readInteger
                        If resourcesVarData.hasDataForID(resByudf) Then

                            hasResources = True
                            resdata = resourcesFixedData.GetDataForSlot(resourceIndexMap(resByudf))

                            ' BAC is at offset 126 and EAC at 102, both divided by 100.
                            assnData.seek(126) : assnInfo.BAC = assnData.readDouble / 100
                            assnData.seek(102) : assnInfo.EAC = assnData.readDouble / 100
                            assnInfo.SP = 0
                            assnInfo.BAC2 = assnInfo.BAC
                            totalWork = 0


                            ' The resource's short at offset 14 decides the meaning of offsets 78
                            ' and 94. With 0 they fill the work fields; otherwise they fill the
                            ' quantity fields. Either way the EAC figure becomes totalWork.
                            resdata.seek(14)
                            If resdata.readShort = 0 Then
                                assnInfo.BACQ = 0
                                assnInfo.EACQ = 0
                                assnData.seek(78)
                                assnInfo.EACW = assnData.readDouble / 60000
                                totalWork = assnInfo.EACW
                                assnData.seek(94)
                                assnInfo.BACW = assnData.readDouble / 60000
                                assnInfo.BACW2 = assnInfo.BACW
                            Else
                                assnInfo.BACW = 0
                                assnInfo.EACW = 0
                                assnData.seek(78)
                                assnInfo.EACQ = assnData.readDouble / 60000
                                totalWork = assnInfo.EACQ
                                assnData.seek(94)
                                assnInfo.BACQ = assnData.readDouble / 60000
                                assnInfo.BACQ2 = assnInfo.BACQ
                            End If

                            ' With PercentResource, offset 70 divided by 60000 and then by
                            ' totalWork gives the fraction: 240000 with totalWork 8 gives 4 / 8 =
                            ' 0.5. Zero total work counts as complete (1). Any other choice copies
                            ' the task's percent.
                            If percentCField = MPPpercentTypes.PercentResource Then
                                If Not Misc.isZero(totalWork) Then
                                    assnData.seek(70) : assnInfo.percentc = assnData.readDouble / 60000 / totalWork
                                Else
                                    assnInfo.percentc = 1
                                End If
                            Else
                                assnInfo.percentc = task.percentC
                            End If

                            If percentWField = MPPpercentTypes.PercentResource Then
                                If Not Misc.isZero(totalWork) Then
                                    assnData.seek(70) : assnInfo.percentw = assnData.readDouble / 60000 / totalWork
                                Else
                                    assnInfo.percentw = 1
                                End If
                            Else
                                assnInfo.percentw = task.percentW
                            End If

                            If percentQField = MPPpercentTypes.PercentResource Then
                                If Not Misc.isZero(totalWork) Then
                                    assnData.seek(70) : assnInfo.percentq = assnData.readDouble / 60000 / totalWork
                                Else
                                    assnInfo.percentq = 1
                                End If
                            Else
                                assnInfo.percentq = task.percentQ
                            End If

                            ' Each resource is described once and cached under its ID, and later
                            ' assignments share the cached object. Missing fields fall back: the
                            ' code becomes the numeric ID, and the description and group become
                            ' empty strings.
                            If Not ResourceValuesList.ContainsKey(resByudf) Then
                                resourceInfo = New MPPResourceInformation

                                Try
                                    resourceInfo.code = resourcesVarData.getUnicodeString(resByudf, 5)
                                Catch ex As MPPFieldNotFoundException
                                    resourceInfo.code = resByudf
                                End Try

                                Try
                                    resourceInfo.description = resourcesVarData.getUnicodeString(resByudf, 1)
                                Catch ex As MPPFieldNotFoundException
                                    resourceInfo.description = ""
                                End Try

                                Try
                                    resourceInfo.group = resourcesVarData.getUnicodeString(resByudf, 4)
                                Catch ex As MPPFieldNotFoundException
                                    resourceInfo.group = ""
                                End Try

                                resdata.seek(14)
                                ' Reads the same offset-14 short as above. Work resources get the
                                ' fixed unit "Hrs"; the others take their unit from variable field
                                ' 8.
                                If resdata.readShort = 0 Then
                                    resourceInfo.QtyUnit = "Hrs"
                                    resourceInfo.type = ResourceType.Work
                                Else
                                    Try
                                        resourceInfo.QtyUnit = resourcesVarData.getUnicodeString(resByudf, 8)
                                    Catch ex As MPPFieldNotFoundException
                                        resourceInfo.QtyUnit = ""
                                    End Try
                                    resourceInfo.type = ResourceType.Qty
                                End If


                                ResourceValuesList.Add(resByudf, resourceInfo)
                            Else
                                resourceInfo = ResourceValuesList(resByudf)
                            End If
                            ' These running totals give a BAC-weighted percent. Assignments with
                            ' BAC 100 at 0.5 and BAC 300 at 0.1 give CumEV 80 and CumBAC 400,
                            ' which is 0.2.
                            task.CumBAC += assnInfo.BAC
                            task.CumEV += (assnInfo.BAC * assnInfo.percentc)


                            assnInfo.resource = resourceInfo
                            task.addResource(assnInfo)
                        End If ' found a resource

                    Next
                End If 'uniqueIDs.containsKey
                ' A non-summary task with a sell price and at least one resourced assignment gets
                ' one extra assignment that carries only the sell price. Its percent is the
                ' weighted CumEV / CumBAC under PercentResource, MSPPercentC when CumBAC is zero,
                ' and the task's own percentC otherwise.
                If (task.SP <> 0) And hasResources And (Not task.Summary) Then
                    assnInfo = New MPPAssignmentInformation
                    assnInfo.SP = task.SP
                    If percentCField = MPPpercentTypes.PercentResource And (Not Misc.isZero(task.CumBAC)) Then
                        assnInfo.percentc = task.CumEV / task.CumBAC
                    ElseIf Misc.isZero(task.CumBAC) Then
                        assnInfo.percentc = task.MSPPercentC
                    Else
                        assnInfo.percentc = task.percentC
                    End If
                    assnInfo.percentw = task.percentW
                    assnInfo.percentq = task.percentQ

                    ' Key -1 is set aside for the sell-price pseudo-resource, which is created
                    ' once and then shared.
                    If Not ResourceValuesList.ContainsKey(-1) Then  'That's 0xFFFFFFFF
                        resourceInfo = New MPPResourceInformation
                        resourceInfo.code = "SP"
                        resourceInfo.description = "Sell Price"
                        ResourceValuesList.Add(-1, resourceInfo)
                    Else
                        resourceInfo = ResourceValuesList(-1)
                    End If
                    assnInfo.resource = resourceInfo
                    task.addResource(assnInfo)
                ElseIf (task.SP <> 0) And (Not hasResources) And (Not task.Summary) Then
                    task.resource = "SP"
                    task.percentC = task.MSPPercentC
                    If Not ResourceValuesList.ContainsKey(-1) Then  'That's 0xFFFFFFFF
                        resourceInfo = New MPPResourceInformation
                        resourceInfo.code = "SP"
                        resourceInfo.description = "Sell Price"
                        ResourceValuesList.Add(-1, resourceInfo)
                    Else
                        resourceInfo = ResourceValuesList(-1)
                    End If
                End If

            Next
        End If

        ' Flattening runs RemoveRollups first. It then deletes summary tasks with no resources
        ' that isZeroTask reports, and makes every remaining task a non-summary task at outline
        ' level 1.
        If flattenHeirachy Then
            RemoveRollups(Resources)
            Dim index As Integer = 0
            Do While index <= Tasks.Count - 1
                Dim task As MPPTaskInformation = Tasks(index)
                If task.isZeroTask() And (task.Summary And (Not task.hasResources)) Then
                    Tasks.RemoveAt(index)
                    ' After RemoveAt, the next task moves into the current position; stepping back
                    ' once keeps it from being skipped.
                    index = index - 1
                Else
                    task.Outline = 1
                    task.Summary = False
                End If
                index += 1
            Loop
        End If
        Return Tasks

    End Function


    ''' <summary>
    ''' Fields 1 to 30 are read straight from the task's variable data. For higher fields, the task
    ''' holds an integer index into the outline data, whose fields 1 and 2 give the value and the
    ''' description; that pair is registered under the field number and task ID. TextField 5 reads
    ''' ID 18, and TextField 35 reads ID 127.
    ''' </summary>
    Protected Function GetCustomUnicodeValue(ByVal taskVarData As Var2Data, ByVal id As Integer, ByVal TextField As Integer, ByVal outlineVarData As Var2Data) As String
        Dim realFieldid As Integer = GetTextFieldID(TextField)
        If TextField <= 30 Then
            Return taskVarData.getUnicodeString(id, realFieldid)
        Else
            Dim valueid As Integer = taskVarData.getInteger(id, realFieldid)
            Dim value As String = outlineVarData.getUnicodeString(valueid, 1)
            Dim description As String = outlineVarData.getUnicodeString(valueid, 2)
            addCustomValue(TextField, id, value, description)
            Return value
        End If

    End Function

    ''' <summary>
    ''' Reads property &amp;H2401390: a block size and a column count, then 8-byte entries made of a
    ''' field ID short, a skipped short and an offset. Each entry whose ID matches text fields 1 to
    ''' 30 has its value and description list read from that offset and registered with
    ''' addCustomValue.
    ''' </summary>
    Protected Sub AddCustomValueLists(ByVal PropertyData As Props)
        Dim CustomFieldMastersData As MPPDataStorage = PropertyData.getData(&H2401390)

        Dim PropertyDefinitionContainerBlockSize As Integer = CustomFieldMastersData.readInteger
        Dim numCustomColumns As Integer = CustomFieldMastersData.readInteger
        Dim textFieldNumber As Integer
        Dim entryValueData As MPPDataStorage
        Dim entryDescString As String
        Dim entryValueString As String
        Dim VarDataSize As Integer
        Dim entryDescOffset As Integer
        Dim entryValueOffset As Integer
        Dim entryEndOffset As Integer


        Dim textField As Integer

        Dim index As Integer
        Dim FieldID As Integer
        ' The loop stops after the counted columns or when fewer than 6 bytes remain before either
        ' the block size or the data end.
        Do While index < numCustomColumns And (CustomFieldMastersData.Position + 6 < PropertyDefinitionContainerBlockSize) And (CustomFieldMastersData.Position + 6 < CustomFieldMastersData.DataLength)

            Dim valueMap As New Dictionary(Of Integer, MPPCustomValue)
            FieldID = CustomFieldMastersData.readShort


            textField = 0

            ' Searches text fields 1 to 30 for this field ID. For example, FieldID 54 matches
            ' field 2 (51 + 3). With no match, textField stays 0.
            Dim innerIndex As Integer = 1
            Do
                If GetCustomFieldForTextField(innerIndex) = FieldID Then

                    textField = GetCustomFieldForTextField(innerIndex)
                    textFieldNumber = innerIndex
                    Exit Do
                End If

                innerIndex += 1
            Loop While innerIndex <= 30


            ' This short is skipped.
            CustomFieldMastersData.readShort()

            Dim entryDescData As MPPDataStorage
            VarDataSize = CustomFieldMastersData.readInteger
            Dim metaOffset As Integer = CustomFieldMastersData.Position


            ' Unmatched entries neither seek back nor increment index. Reading simply continues at
            ' the next entry, so only matched columns count toward numCustomColumns.
            If textField <> 0 Then
                If VarDataSize >= 0 And VarDataSize < CustomFieldMastersData.DataLength - 20 Then
                    CustomFieldMastersData.seek(VarDataSize)

                    CustomFieldMastersData.readInteger() ' size??
                    CustomFieldMastersData.readInteger()
                    ' The three offsets are relative to the start of the list, so VarDataSize is
                    ' added to each one.
                    entryDescOffset = CustomFieldMastersData.readInteger + VarDataSize
                    entryValueOffset = CustomFieldMastersData.readInteger + VarDataSize
                    entryEndOffset = CustomFieldMastersData.readInteger + VarDataSize

                    ' The offsets must be ascending and end inside the data. Otherwise this column
                    ' gets no values, but it still counts toward the column total.
                    If entryEndOffset < CustomFieldMastersData.DataLength And (entryDescOffset >= 0 And entryDescOffset <= entryValueOffset And entryValueOffset <= entryEndOffset) Then
                        CustomFieldMastersData.seek(entryDescOffset)
                        entryDescData = CustomFieldMastersData.readDataStorage(entryValueOffset - entryDescOffset)
                        entryValueData = CustomFieldMastersData.readDataStorage(entryEndOffset - entryValueOffset)

                        innerIndex = 0
                        ' Descriptions and values are read in step, and only the description
                        ' stream ends the loop. The ordinal passed to addCustomValue restarts at 0
                        ' for each column.
                        Do While entryDescData.Position < entryDescData.DataLength
                            entryDescString = entryDescData.ReadUnicodeString()

                            entryValueString = entryValueData.ReadUnicodeString()

                            addCustomValue(textFieldNumber, innerIndex, entryValueString, entryDescString)

                            innerIndex += 1
                        Loop
                    End If
                End If
                ' Returns to the position just after this entry's 8 bytes, so the next entry is
                ' read in sequence.
                CustomFieldMastersData.seek(metaOffset)
                index += 1
            End If


        Loop

    End Sub


    ''' <summary>
    ''' Scanning starts at slot 3. The first integer of the meta entry decides how the record is
    ''' used. Codes 2 and 6 (a leading short) and code 4 (a leading integer) only record an ID in
    ''' slotsFound. Any other code maps the record's leading integer to its slot, provided the
    ''' record has at least 184 bytes and the ID was neither mapped nor recorded before. The first
    ''' qualifying slot wins.
    ''' </summary>
    Protected Function getTaskMap(ByVal data As FixedData, ByVal meta As FixedMeta) As Dictionary(Of Integer, Integer)
        Dim indexMap As New Dictionary(Of Integer, Integer)
        Dim slotsFound As New List(Of Integer)
        Dim dataSlot As MPPDataStorage
        Dim metaSlot As MPPDataStorage
        Dim DAta_0x10 As Integer
        Dim slot As Integer
        Dim unique As Integer
        For slot = 3 To meta.EntryCount() - 1
            If data.hasDataForID(slot) Then
                dataSlot = data.GetDataForSlot(slot)
                metaSlot = meta.GetMetaForentry(slot)
                DAta_0x10 = metaSlot.readInteger
                If DAta_0x10 = 2 Or DAta_0x10 = 6 Then
                    unique = dataSlot.readShort
                    If (Not indexMap.ContainsKey(unique) And Not slotsFound.Contains(unique)) Then
                        slotsFound.Add(unique)
                    End If
                ElseIf DAta_0x10 = 4 Then
                    unique = dataSlot.readInteger
                    If (Not indexMap.ContainsKey(unique) And Not slotsFound.Contains(unique)) Then
                        slotsFound.Add(unique)
                    End If

                Else
                    If dataSlot.DataLength >= minumumTaskSize Then
                        unique = dataSlot.readInteger
                        If (Not indexMap.ContainsKey(unique) And Not slotsFound.Contains(unique)) Then
                            indexMap.Add(unique, slot)
                        End If
                    End If
                End If

            End If
        Next
        Return indexMap
    End Function

    ''' <summary>
    ''' Text fields 1 to 6 map to 51, 54 up to 66; fields 7 to 10 map to 67 to 70; fields 11 to 30
    ''' map to 317 to 336. Values below 0 or above 30 give -1, and 0 gives 48.
    ''' </summary>
    Protected Function GetCustomFieldForTextField(ByVal TextField As Integer) As Integer
        If TextField < 0 Or TextField > 30 Then
            Return -1
        ElseIf TextField <= 6 Then
            Return ((TextField - 1) * 3) + 51
        ElseIf TextField <= 10 Then
            Return TextField - 7 + 67
        Else
            Return TextField - 11 + 317
        End If

    End Function

    ''' <summary>
    ''' Scanning starts at slot 0. The record's leading integer is kept only if the variable data
    ''' lists it as a unique ID, and the first slot wins for duplicates.
    ''' </summary>
    Protected Function getAssignmentMap(ByVal data As FixedData, ByVal meta As FixedMeta, ByVal var As Var2Data) As Dictionary(Of Integer, Integer)
        Dim indexMap As New Dictionary(Of Integer, Integer)
        Dim unique_ids As New List(Of Integer)(var.getUniqueIDArray)
        Dim dataSlot As MPPDataStorage
        Dim metaSlot As MPPDataStorage
        Dim slot As Integer
        Dim unique_id As Integer
        For slot = 0 To meta.EntryCount() - 1
            If data.hasDataForID(slot) Then
                dataSlot = data.GetDataForSlot(slot)
                metaSlot = meta.GetMetaForentry(slot)
                unique_id = dataSlot.readInteger
                If Not indexMap.ContainsKey(unique_id) And unique_ids.Contains(unique_id) Then
                    indexMap.Add(unique_id, slot)
                End If
            End If
        Next
        Return indexMap
    End Function

    ''' <summary>
    ''' Maps each resource ID (the leading integer of a record of at least 188 bytes) to the first
    ''' slot that holds it.
    ''' </summary>
    Protected Function getResoruceMap(ByVal data As FixedData, ByVal meta As FixedMeta) As Dictionary(Of Integer, Integer)
        Dim indexMap As New Dictionary(Of Integer, Integer)
        Dim dataSlot As MPPDataStorage
        Dim metaSlot As MPPDataStorage
        Dim slot As Integer
        Dim id As Integer
        For slot = 0 To meta.EntryCount() - 1
            If data.hasDataForID(slot) Then
                dataSlot = data.GetDataForSlot(slot)
                metaSlot = meta.GetMetaForentry(slot)
                If dataSlot.DataLength >= minimumResourceSize Then
                    id = dataSlot.readInteger
                    If Not indexMap.ContainsKey(id) Then
                        indexMap.Add(id, slot)
                    End If
                End If
            End If
        Next
        Return indexMap
    End Function

    ''' <summary>
    ''' Fields 1 to 10 map to 14 to 23, fields 11 to 30 map to 90 to 109, and higher fields add 92
    ''' (31 maps to 123).
    ''' </summary>
    Protected Function GetTextFieldID(ByVal field As Integer) As Integer
        If field <= 10 Then
            Return field + 13
        ElseIf field <= 30 Then
            Return field + 79
        Else
            Return field + 92
        End If
    End Function


    ''' <summary>
    ''' Fields 1 to 10 map to 45 to 54, and higher fields add 99 (11 maps to 110).
    ''' </summary>
    Protected Function GetNumberFieldID(ByVal field As Integer) As Integer
        If field <= 10 Then
            Return field + 44
        Else
            Return field + 99
        End If
    End Function
    Protected Function GetCostFieldID(ByVal field As Integer) As Integer
        Return field + 133
    End Function

    ''' <summary>
    ''' Cost and work IDs interleave four apart: field 0 gives 140 and 141, and field 1 gives 144
    ''' and 145.
    ''' </summary>
    Protected Function GetResBaselineCostFieldID(ByVal field As Integer) As Integer
        Return field * 4 + 140
    End Function

    Protected Function GetResBaselineWorkFieldID(ByVal field As Integer) As Integer
        Return field * 4 + 141
    End Function

    ''' <summary>
    ''' Fields 1 to 5 step by 11 from one base and fields 6 and up from a second base. For example,
    ''' field 2 gives 188744175, and the matching end, cost and work IDs are 188744176, 188744178
    ''' and 188744184.
    ''' </summary>
    Protected Function GetBaselineStartFieldID(ByVal field As Integer) As Integer
        If field <= 5 Then
            Return 188744164 + (field - 1) * 11
        Else
            Return 188744226 + (field - 6) * 11
        End If
    End Function
    Protected Function GetBaselineEndFieldID(ByVal field As Integer) As Integer
        If field <= 5 Then
            Return 188744165 + (field - 1) * 11
        Else
            Return 188744227 + (field - 6) * 11
        End If
    End Function

    Protected Function GetBaselineCostFieldID(ByVal field As Integer) As Integer
        If field <= 5 Then
            Return 188744167 + (field - 1) * 11
        Else
            Return 188744229 + (field - 6) * 11
        End If
    End Function
    Protected Function GetBaselineWorkFieldID(ByVal field As Integer) As Integer
        If field <= 5 Then
            Return 188744173 + (field - 1) * 11
        Else
            Return 188744236 + (field - 6) * 11
        End If
    End Function

    Public Sub New(ByVal file As OLEStorage)
        ' The base class keeps the storage, and LoadTasks later reads it as ProjectFile.
        MyBase.New(file)
    End Sub
End Class
