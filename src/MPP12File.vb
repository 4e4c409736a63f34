''' <summary>
''' Reads a project file's task, outline-code, assignment and resource storages and builds
''' MPPTaskInformation objects in the inherited Tasks list. LoadTasks drives the work: getTaskMap
''' gives each task unique ID a fixed-data slot, then each task is read from fixed offsets in
''' FixedData and from variable fields in Var2Data. The list is sorted and AddWBS is called before
''' any resources are attached. In resource mode, getAssignmentMap and getResoruceMap locate slots,
''' assignments are grouped by task, and resources are cached in ResourceValuesList. The field-ID
''' helpers turn 1-based user field numbers into Var2Data field IDs.
''' </summary>
Class MPP12File
    Inherits MPPFileBase

    ''' <summary>
    ''' Smallest task slot, in bytes, that getTaskMap will map and LoadTasks will read. The
    ''' unguarded double read at offset 176 ends at 184. That matches the EAC and BAC guards, which
    ''' allow 8 bytes past offsets 200 and 232.
    ''' </summary>
    Const minumumTaskSize As Integer = 184
    ''' <summary>
    ''' Smallest resource slot that getResoruceMap puts into the resource map. Resources in shorter
    ''' slots cannot be looked up by UID through that map.
    ''' </summary>
    Const minimumResourceSize As Integer = 188

    ''' <summary>
    ''' Builds and returns the inherited Tasks list. The integer field arguments are 1-based user
    ''' field numbers that the field-ID helpers translate. The three percent arguments choose where
    ''' each percent value comes from. Resources switches between attaching assignments and reading
    ''' per-task quantities. flattenHeirachy strips empty summaries at the end. Tasks is appended to
    ''' here, not cleared.
    ''' </summary>
    Public Overrides Function LoadTasks(ByVal CAfield As Integer, ByVal obsfield As Integer, ByVal stageField As Integer, _
                               ByVal areafield As Integer, ByVal User1Field As Integer, ByVal User2Field As Integer, _
                               ByVal ProfileField As Integer, ByVal SPfield As Integer, ByVal bacqField As Integer, _
                               ByVal eacqfield As Integer, ByVal QtyUnitfield As Integer, _
                               ByVal Resources As Boolean, ByVal IncludeInactive As Boolean, ByVal includeManual As Boolean, _
                               ByVal ProjectName As String, _
                               ByVal percentCField As MPPpercentTypes, ByVal percentWField As MPPpercentTypes, _
                               ByVal percentQField As MPPpercentTypes, ByVal flattenHeirachy As Boolean, _
                               ByVal baseline As MPPImportOptions.MPPBaselineType, ByVal baseline2 As MPPImportOptions.MPPBaselineType) As List(Of MPPTaskInformation)

        ' Read the compObj stream and move to the end of the file name
        Dim compObj As OLEStream = ProjectFile.OpenStream(ChrW(1) & "CompObj")
        ' The string read after this seek is compared below. The result, opt2003, picks between
        ' two sets of fixed-data offsets for percent complete, early and late dates, and baseline
        ' dates in the task loop.
        compObj.seek(28)

        Dim opt2003 As Boolean

        ' The string is trimmed and lower-cased before the compare, so padding or case differences
        ' still match. Any other string leaves opt2003 False and selects the second offset set.
        If LCase(Trim(compObj.readPrefixString)) = "microsoft project 12.0" Then
            opt2003 = True
        End If

        'Open the bits we need
        Dim projectData As OLEStorage
        Dim taskData As OLEStorage, assignmentData As OLEStorage, resourceData As OLEStorage, outlineData As OLEStorage

        'Stream data
        Dim TaskEntryData As FixedData, AssignmentEntryData As FixedData, resoruceEntryData As FixedData

        'Meta data
        Dim taskEntryMeta As FixedMeta, assignmentEntryMeta As FixedMeta, resourceDataMeta As FixedMeta

        'v2 Data
        Dim outlineVarData As Var2Data, assignmentVarData As Var2Data, resourceVarData As Var2Data
        Dim mapVarMeta As VarMetaBase, mapVarData As Var2Data
        Dim outlineVarMeta As VarMetaBase

        'Objects for holding file data
        Dim assignment As MPPAssignmentInformation
        Dim taskvalues As MPPDataStorage
        Dim assignmentValues As MPPDataStorage, rscValues As MPPDataStorage
        Dim ResourceInformation As MPPResourceInformation

        'Unique ID of currrent data region, resource ID
        Dim workingDataID, workingDataID2, tmpint, tmpint2 As Integer
        Dim task As MPPTaskInformation

        Dim i, j As Integer

        'List of objects from the MPP file
        Dim uniqueIDList() As Integer

        'Used to map task, assignment and resource ID to data value
        Dim taskIDMap, resourceIDMap As Dictionary(Of Integer, Integer)
        Dim assignmentToTaskMap As Dictionary(Of Integer, Integer)
        ' Filled only in resource mode. It maps a task UID to a Collection of the assignment UIDs
        ' whose slot names that task.
        Dim TasktoAssignColl As Dictionary(Of Integer, Collection)

        'Work values
        Dim tmpdouble As Double, tmpdate As Date, tmpdate2 As Date
        Dim tmpboolean As Boolean
        Dim RawData As Collection

        ' Open the task Data
        projectData = ProjectFile.OpenStorage("   112")
        ' The task, outline-code, assignment and resource storages are all opened from this one
        ' project storage.
        taskData = projectData.OpenStorage("TBkndTask")

        'Open the outline code data
        outlineData = projectData.OpenStorage("TBkndOutlCode")
        ' Outline-code data is loaded once up front because GetCustomUnicodeValue may redirect any
        ' custom text field into it by ID.
        outlineVarMeta = New VarMeta12(outlineData.OpenStream("VarMeta"))
        outlineVarData = New Var2Data(outlineData.OpenStream("Var2Data"), outlineVarMeta)

        'Get all the different t2Data types
        mapVarMeta = New VarMeta12(taskData.OpenStream("VarMeta"))
        ' mapVarMeta is also the presence check in the task loop (hasID). mapVarData serves the
        ' variable-length task fields: description, WBS, physical percent, baselines, and custom
        ' text, number and cost fields.
        mapVarData = New Var2Data(taskData.OpenStream("Var2Data"), mapVarMeta)

        taskEntryMeta = New FixedMeta(taskData.OpenStream("FixedMeta"), 47)
        ' The FixedMeta entry count sets how many slots getTaskMap scans, and the same slot index
        ' addresses both the meta entry and the fixed data.
        TaskEntryData = New FixedData(taskData.OpenStream("FixedData"), 768, taskEntryMeta)

        TasktoAssignColl = New Dictionary(Of Integer, Collection)

        'get all of the tasks to be loaded
        taskIDMap = getTaskMap(TaskEntryData, taskEntryMeta)

        ' Copies the map keys into an array so the loop can index them. For an empty map this
        ' ReDim gives a zero-length array and the loop body never runs. Key order does not matter
        ' here because Tasks.Sort runs afterwards.
        ReDim uniqueIDList(taskIDMap.Count - 1)
        j = 0
        For Each i In taskIDMap.Keys
            uniqueIDList(j) = i
            j = j + 1
        Next

        'Work through the list of tasks in the mpp file
        For j = 0 To uniqueIDList.Length - 1

            'create a new object to store current task information in
            task = New MPPTaskInformation
            ' uid is the map key, the unique ID read in getTaskMap. It is used for every Var2Data
            ' lookup and later to match assignments.
            task.uid = uniqueIDList(j)

            ' Two gates follow. A task whose UID has no entry in the task VarMeta is skipped, and
            ' so is one whose slot is shorter than minumumTaskSize. Skipped tasks are never added
            ' to Tasks, so any assignments naming them find no task later.
            taskvalues = TaskEntryData.GetDataForSlot(taskIDMap(uniqueIDList(j)))

            'check for presnce of active flag (if it isn't found then we can be reasonably sure that we're missing values on the next lot of tpt bits of data) Added 8.2.27
            If Not mapVarMeta.hasID(uniqueIDList(j)) Then Continue For

            'Check that there is enough data in the current slot to hold the data we become after
            If taskvalues.DataLength >= minumumTaskSize Then
                'Get the description, need to seperate from the XML sub routine as they'll both run out of memory with big enough projects
                Try
                    ' Var2Data field 14 gives the description. An absent field yields "?" rather
                    ' than an empty string.
                    task.Description = mapVarData.getUnicodeString(uniqueIDList(j), 14)
                Catch ex As MPPFieldNotFoundException
                    task.Description = "?"
                End Try

                'Set the project name
                task.project = ProjectName

                'Get the task ID
                taskvalues.seek(4)
                ' task.ID comes from offset 4 of the slot and is kept separate from uid.
                task.ID = taskvalues.readInteger

                'And the outline level
                taskvalues.seek(40)
                ' Outline is a short at offset 40. flattenHeirachy later overwrites it with 1 for
                ' kept tasks.
                task.Outline = taskvalues.readShort

                'Get the WBS for that task
                Try
                    task.WBS = mapVarData.getUnicodeString(uniqueIDList(j), 16)
                    ' hasWBS is set only when the field exists. An absent field leaves hasWBS
                    ' untouched and WBS empty.
                    task.hasWBS = True
                Catch ex As MPPFieldNotFoundException
                    task.WBS = ""
                End Try

                'Get the different percent complete types
                'Read in MSP percent complete (the overridden value from the % complete box)
                task.percentC = 0
                ' All three percents start at 0. A percent type not handled below, such as
                ' PercentResource (which is applied per assignment), leaves 0, and so does a
                ' failed physical read.
                task.percentW = 0
                task.percentQ = 0

                ' Both branches make the same selection and differ only in offsets: 122 and 124
                ' when opt2003 is True, 90 and 92 otherwise. PercentComp reads the first offset,
                ' PercentWork the second, and PercentPhysical reads Var2Data field 1119.
                If opt2003 Then

                    taskvalues.seek(122)
                    ' MSPPercentC is read whatever the selections are, because the SP handling
                    ' falls back to it. A stored short of 5000 gives 50.
                    task.MSPPercentC = taskvalues.readShort / 100

                    'First percent complete
                    If percentCField = MPPpercentTypes.PercentComp Then
                        taskvalues.seek(122)
                        task.percentC = taskvalues.readShort / 100
                    ElseIf percentCField = MPPpercentTypes.PercentPhysical Then
                        Try
                            ' Any exception from the physical lookup is swallowed, leaving the 0
                            ' set above.
                            task.percentC = mapVarData.getShort(uniqueIDList(j), 1119) / 100
                        Catch ex As Exception
                        End Try
                    ElseIf percentCField = MPPpercentTypes.PercentWork Then
                        taskvalues.seek(124)
                        task.percentC = taskvalues.readShort / 100
                    End If

                    'Second percent complete
                    If percentWField = MPPpercentTypes.PercentComp Then
                        taskvalues.seek(122)
                        task.percentW = taskvalues.readShort / 100
                    ElseIf percentWField = MPPpercentTypes.PercentPhysical Then
                        Try
                            task.percentW = mapVarData.getShort(uniqueIDList(j), 1119) / 100
                        Catch ex As Exception
                        End Try
                    ElseIf percentWField = MPPpercentTypes.PercentWork Then
                        taskvalues.seek(124)
                        task.percentW = taskvalues.readShort / 100
                    End If

                    'Third percent complete
                    If percentQField = MPPpercentTypes.PercentComp Then
                        taskvalues.seek(122)
                        task.percentQ = taskvalues.readShort / 100
                    ElseIf percentQField = MPPpercentTypes.PercentPhysical Then
                        Try
                            task.percentQ = mapVarData.getShort(uniqueIDList(j), 1119) / 100
                        Catch ex As Exception
                        End Try
                    ElseIf percentQField = MPPpercentTypes.PercentWork Then
                        taskvalues.seek(124)
                        task.percentQ = taskvalues.readShort / 100
                    End If

                Else
                    ' Same three selections as the other branch, with offset 90 for PercentComp
                    ' and 92 for PercentWork.
                    taskvalues.seek(90)
                    task.MSPPercentC = taskvalues.readShort / 100

                    'First percent complete
                    If percentCField = MPPpercentTypes.PercentComp Then
                        taskvalues.seek(90)
                        task.percentC = taskvalues.readShort / 100
                    ElseIf percentCField = MPPpercentTypes.PercentPhysical Then
                        Try
                            task.percentC = mapVarData.getShort(uniqueIDList(j), 1119) / 100
                        Catch ex As Exception
                        End Try
                    ElseIf percentCField = MPPpercentTypes.PercentWork Then
                        taskvalues.seek(92)
                        task.percentC = taskvalues.readShort / 100
                    End If

                    'Second percent complete
                    If percentWField = MPPpercentTypes.PercentComp Then
                        taskvalues.seek(90)
                        task.percentW = taskvalues.readShort / 100
                    ElseIf percentWField = MPPpercentTypes.PercentPhysical Then
                        Try
                            task.percentW = mapVarData.getShort(uniqueIDList(j), 1119) / 100
                        Catch ex As Exception
                        End Try
                    ElseIf percentWField = MPPpercentTypes.PercentWork Then
                        taskvalues.seek(92)
                        task.percentW = taskvalues.readShort / 100
                    End If

                    'Third percent complete
                    If percentQField = MPPpercentTypes.PercentComp Then
                        taskvalues.seek(90)
                        task.percentQ = taskvalues.readShort / 100
                    ElseIf percentQField = MPPpercentTypes.PercentPhysical Then
                        Try
                            task.percentQ = mapVarData.getShort(uniqueIDList(j), 1119) / 100
                        Catch ex As Exception
                        End Try
                    ElseIf percentQField = MPPpercentTypes.PercentWork Then
                        taskvalues.seek(92)
                        task.percentQ = taskvalues.readShort / 100
                    End If
                End If


                'set up where the estimated start and end dates should be '
                If opt2003 Then
                    ' workingDataID2 holds the start offset and workingDataID the finish offset.
                    ' Both are reused below for the late dates.
                    workingDataID2 = 88
                    workingDataID = 92
                Else
                    workingDataID2 = 106
                    workingDataID = 8
                End If

                'Get the estimated start
                taskvalues.seek(workingDataID2)
                task.StartDate = taskvalues.readDate

                taskvalues.seek(workingDataID)
                task.EndDate = taskvalues.readDate

                ' The same four bytes are reread as an integer because the date value alone cannot
                ' show emptiness. A raw zero marks that date as missing.
                taskvalues.seek(workingDataID2)
                tmpint = taskvalues.readInteger
                taskvalues.seek(workingDataID)
                tmpint2 = taskvalues.readInteger

                ' Missing dates are filled from the other end. If both are zero, start and finish
                ' become statusDate. A missing start copies the finish, and a missing finish
                ' copies the start. A start after the finish pulls the finish up, so start day 10
                ' with finish day 5 becomes day 10 for both.
                If tmpint = 0 And tmpint2 = 0 Then
                    task.StartDate = statusDate
                    task.EndDate = statusDate
                ElseIf tmpint = 0 Then
                    task.StartDate = task.EndDate
                ElseIf tmpint2 = 0 Then
                    task.EndDate = task.StartDate
                ElseIf task.StartDate > task.EndDate Then
                    task.EndDate = task.StartDate
                End If

                'And late dates
                If opt2003 Then
                    ' Late start is at offset 12 in both layouts. Only the late finish offset
                    ' differs: 152 or 110.
                    workingDataID2 = 12
                    workingDataID = 152
                Else
                    workingDataID2 = 12
                    workingDataID = 110
                End If

                'Now get the late start
                taskvalues.seek(workingDataID2)
                task.LateStartDate = taskvalues.readDate

                'get the late finish
                taskvalues.seek(workingDataID)
                task.LateEndDate = taskvalues.readDate

                taskvalues.seek(workingDataID2)
                tmpint = taskvalues.readInteger

                taskvalues.seek(workingDataID)
                tmpint2 = taskvalues.readInteger

                ' Same fill-in rules as for the early dates.
                If tmpint = 0 And tmpint2 = 0 Then
                    task.LateStartDate = statusDate
                    task.LateEndDate = statusDate
                ElseIf tmpint = 0 Then
                    task.LateStartDate = task.LateEndDate
                ElseIf tmpint2 = 0 Then
                    task.LateEndDate = task.LateStartDate
                ElseIf task.LateStartDate > task.LateEndDate Then
                    task.LateEndDate = task.LateStartDate
                End If

                ' tmpdate2 and tmpdate collect the stored baseline start and finish. They are used
                ' when a baseline option is neither Early nor Late. The opt2003 layout reads them
                ' from offsets 104 and 108, the other layout from Var2Data fields 43 and 44.
                If opt2003 Then
                    taskvalues.seek(104)
                    tmpdate2 = taskvalues.readDate

                    taskvalues.seek(108)
                    tmpdate = taskvalues.readDate

                    taskvalues.seek(104)
                    tmpint = taskvalues.readInteger

                    taskvalues.seek(108)
                    tmpint2 = taskvalues.readInteger

                    ' A raw value of -1 means no stored baseline, so the already-filled early date
                    ' is used instead.
                    If tmpint = -1 Then tmpdate2 = task.StartDate
                    If tmpint2 = -1 Then tmpdate = task.EndDate

                Else
                    Try
                        ' Both the date and its raw integer come from field 43. Either -1 or any
                        ' lookup exception falls back to the early start.
                        tmpdate2 = mapVarData.getdate(uniqueIDList(j), 43)
                        tmpint = mapVarData.getInteger(uniqueIDList(j), 43)
                        If tmpint = -1 Then
                            tmpdate2 = task.StartDate
                        End If
                    Catch ex As Exception
                        tmpdate2 = task.StartDate
                    End Try
                    Try
                        ' Same for the finish through field 44, falling back to the early finish.
                        tmpdate = mapVarData.getdate(uniqueIDList(j), 44)
                        tmpint2 = mapVarData.getInteger(uniqueIDList(j), 44)
                        If tmpint2 = -1 Then
                            tmpdate = task.EndDate
                        End If
                    Catch ex As Exception
                        tmpdate = task.EndDate
                    End Try
                End If

                ' Early and Late copy dates already read; any other value uses the stored baseline
                ' dates. This must come after the date fill-in so that missing dates have already
                ' been replaced.
                If baseline = MPPImportOptions.MPPBaselineType.Early Then
                    task.BaselineStartDate = task.StartDate
                    task.BaselineEndDate = task.EndDate
                ElseIf baseline = MPPImportOptions.MPPBaselineType.Late Then
                    task.BaselineStartDate = task.LateStartDate
                    task.BaselineEndDate = task.LateEndDate
                Else
                    task.BaselineStartDate = tmpdate2
                    task.BaselineEndDate = tmpdate
                End If

                ' The second baseline makes the same three-way choice independently, so both
                ' baselines may come from the same source.
                If baseline2 = MPPImportOptions.MPPBaselineType.Early Then
                    task.Baseline2StartDate = task.StartDate
                    task.Baseline2EndDate = task.EndDate
                ElseIf baseline2 = MPPImportOptions.MPPBaselineType.Late Then
                    task.Baseline2StartDate = task.LateStartDate
                    task.Baseline2EndDate = task.LateEndDate
                Else
                    task.Baseline2StartDate = tmpdate2
                    task.Baseline2EndDate = tmpdate
                End If

                ' EAC needs eight bytes from offset 200, so a slot shorter than 208 gets 0. Stored
                ' values are divided by 100, so 12345 becomes 123.45.
                If taskvalues.DataLength >= 208 Then
                    taskvalues.seek(200)
                    task.EAC = taskvalues.readDouble / 100
                Else
                    task.EAC = 0
                End If


                ' BAC likewise needs 240 bytes for the double at 232. BAC2 is then copied from it.
                If taskvalues.DataLength >= 240 Then
                    taskvalues.seek(232)
                    task.BAC = taskvalues.readDouble / 100
                Else
                    task.BAC = 0
                End If

                task.BAC2 = task.BAC

                'Try to get the SP
                Try
                    ' SPfield goes through GetCostFieldID, so SPfield 1 reads field 106 and
                    ' SPfield 4 reads field 258. The value is divided by 100, and a missing field
                    ' gives 0. A non-zero SP later triggers the sell-price handling in resource
                    ' mode.
                    task.SP = mapVarData.getdouble(uniqueIDList(j), GetCostFieldID(SPfield)) / 100
                Catch ex As MPPFieldNotFoundException
                    task.SP = 0
                End Try

                taskvalues.seek(168)
                ' Work values at offsets 168 and 176 are divided by 60000, so 600000 becomes 10.
                ' BACW2 copies BACW.
                task.EACW = taskvalues.readDouble / 60000
                taskvalues.seek(176)
                task.BACW = taskvalues.readDouble / 60000
                task.BACW2 = task.BACW

                If Not Resources Then

                    Try
                        ' Per-task quantities are read only outside resource mode, because in
                        ' resource mode quantities come from assignments. For example, bacqField 2
                        ' maps through GetNumberFieldID to field 88. A missing field gives 0.
                        task.BACQ = mapVarData.getdouble(uniqueIDList(j), GetNumberFieldID(bacqField))
                    Catch ex As MPPFieldNotFoundException
                        task.BACQ = 0
                    End Try
                    ' BACQ2 mirrors BACQ; EACQ has no second copy.
                    task.BACQ2 = task.BACQ

                    Try
                        task.EACQ = mapVarData.getdouble(uniqueIDList(j), GetNumberFieldID(eacqfield))
                    Catch ex As MPPFieldNotFoundException
                        task.EACQ = 0
                    End Try

                End If

                Try
                    ' Each custom text value goes through GetCustomUnicodeValue, which may resolve
                    ' it through outline-code data and record the pair. Only
                    ' MPPFieldNotFoundException is caught, and it gives an empty string.
                    task.CA = GetCustomUnicodeValue(mapVarData, uniqueIDList(j), CAfield, outlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.CA = ""
                End Try
                Try
                    task.OBS = GetCustomUnicodeValue(mapVarData, uniqueIDList(j), obsfield, outlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.OBS = ""
                End Try
                Try
                    task.Stage = GetCustomUnicodeValue(mapVarData, uniqueIDList(j), stageField, outlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.Stage = ""
                End Try
                Try
                    task.Area = GetCustomUnicodeValue(mapVarData, uniqueIDList(j), areafield, outlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.Area = ""
                End Try
                Try
                    task.UserDefined1 = GetCustomUnicodeValue(mapVarData, uniqueIDList(j), User1Field, outlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.UserDefined1 = ""
                End Try
                Try
                    task.UserDefined2 = GetCustomUnicodeValue(mapVarData, uniqueIDList(j), User2Field, outlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.UserDefined2 = ""
                End Try
                Try
                    task.QtyUnit = GetCustomUnicodeValue(mapVarData, uniqueIDList(j), QtyUnitfield, outlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.QtyUnit = ""
                End Try
                Try
                    task.Profile = GetCustomUnicodeValue(mapVarData, uniqueIDList(j), ProfileField, outlineVarData)
                Catch ex As MPPFieldNotFoundException
                    task.Profile = ""
                End Try

                'store the task
                Tasks.Add(task)
            End If
        Next

        'Finish off by making sure the tasks are in the right order
        Tasks.Sort()
        ' Sorting and AddWBS happen before assignments are attached, so the resource pass walks
        ' tasks in sorted order.
        AddWBS()

        ' Assignment and resource storages are opened only in resource mode.
        If Resources Then
            'Open the assignment objects
            assignmentData = projectData.OpenStorage("TBkndAssn")

            ' Assignment and resource Var2Data each get their own VarMeta. The assignment Var2Data
            ' also supplies the UID list that getAssignmentMap filters on.
            assignmentVarData = New Var2Data(assignmentData.OpenStream("Var2Data"), New VarMeta12(assignmentData.OpenStream("VarMeta")))
            assignmentEntryMeta = New FixedMeta(assignmentData.OpenStream("FixedMeta"), 34)
            AssignmentEntryData = New FixedData(assignmentData.OpenStream("FixedData"), 142, assignmentEntryMeta)

            resourceData = projectData.OpenStorage("TBkndRsc")

            resourceVarData = New Var2Data(resourceData.OpenStream("Var2Data"), New VarMeta12(resourceData.OpenStream("VarMeta")))
            resourceDataMeta = New FixedMeta(resourceData.OpenStream("FixedMeta"), 37)
            resoruceEntryData = New FixedData(resourceData.OpenStream("FixedData"), 0, resourceDataMeta)

            ' assignmentToTaskMap maps assignment UID to assignment slot, and resourceIDMap maps
            ' resource UID to resource slot.
            assignmentToTaskMap = getAssignmentMap(AssignmentEntryData, assignmentEntryMeta, assignmentVarData)

            resourceIDMap = getResoruceMap(resoruceEntryData, resourceDataMeta)

            ' Assignment UIDs are copied to an array as for tasks. An empty map gives a
            ' zero-length array.
            ReDim uniqueIDList(assignmentToTaskMap.Count - 1)
            j = 0
            For Each i In assignmentToTaskMap.Keys
                uniqueIDList(j) = i
                j = j + 1
            Next


            'Add the resources to the tasks
            For j = 0 To uniqueIDList.Length - 1

                'Make a dictionary object to hold all of the assignment values for the task
                taskvalues = AssignmentEntryData.GetDataForSlot(assignmentToTaskMap(uniqueIDList(j)))
                ' Offset 4 of the assignment slot holds the owning task's UID, which becomes the
                ' grouping key.
                taskvalues.seek(4)
                tmpint = taskvalues.readInteger

                ' The first sight of a task UID creates its Collection, and later assignments for
                ' that task are appended to it.
                If Not TasktoAssignColl.ContainsKey(tmpint) Then
                    RawData = New Collection
                    TasktoAssignColl.Add(tmpint, RawData)
                Else
                    RawData = TasktoAssignColl(tmpint)
                End If

                RawData.Add(uniqueIDList(j))

            Next

            ' This second pass walks the sorted Tasks. Tasks with no entry in TasktoAssignColl get
            ' no assignments but still reach the SP handling at the end.
            For Each task In Tasks
                ' Set once any assignment of this task has a resource present in the resource
                ' Var2Data. It chooses between the two SP branches.
                Dim hasModelAssignment As Boolean = False
                'Get the list of tasks to add to the current task
                If TasktoAssignColl.ContainsKey(task.uid) Then
                    For Each i In TasktoAssignColl(task.uid)

                        ' Create a new task - assignment object 
                        assignment = New MPPAssignmentInformation

                        ' Get the values for the current assignment
                        assignmentValues = AssignmentEntryData.GetDataForSlot(assignmentToTaskMap(i))

                        assignmentValues.seek(8)
                        ' Offset 8 of the assignment slot is the resource UID. It keys the
                        ' resource Var2Data, resourceIDMap and ResourceValuesList.
                        workingDataID = assignmentValues.readInteger

                        ' Assignments whose resource UID has no resource Var2Data entry are
                        ' skipped entirely and add nothing to the task totals.
                        If resourceVarData.hasDataForID(workingDataID) Then
                            hasModelAssignment = True
                            ' The UID must be present in resourceIDMap, which holds only resource
                            ' slots of at least minimumResourceSize bytes.
                            rscValues = resoruceEntryData.GetDataForSlot(resourceIDMap(workingDataID))
                            ' Read in the BAC and EAC for the assignment
                            assignmentValues.seek(126)
                            ' Assignment BAC is at offset 126 and EAC at offset 102, both divided
                            ' by 100 like the task values. SP stays 0 on these assignments.
                            assignment.BAC = assignmentValues.readDouble / 100
                            assignmentValues.seek(102)
                            assignment.EAC = assignmentValues.readDouble / 100

                            assignment.SP = 0

                            assignment.BAC2 = assignment.BAC

                            'get the type and work out percent complete from that
                            tmpdouble = 0 'for resource percent complete lets get one thing sorted out before it becomes an issue
                            ' tmpdouble becomes the total that resource percent complete is
                            ' divided by, and tmpboolean records whether that total is a cost.
                            ' Both are reset for each assignment.
                            tmpboolean = False 'flag to see if we've used costs

                            rscValues.seek(14)
                            ' Offset 14 of the resource slot decides the branch: 0 goes to the
                            ' work branch, anything else to the cost-or-quantity test.
                            tmpint = rscValues.readShort

                            If tmpint = 0 Then
                                assignment.BACQ = 0
                                assignment.BACQ2 = 0

                                assignment.EACQ = 0

                                assignmentValues.seek(78)
                                ' Work resource: offsets 78 and 94 give EACW and BACW, divided by
                                ' 60000. Quantities are zeroed and EACW becomes the divisor.
                                assignment.EACW = assignmentValues.readDouble / 60000
                                tmpdouble = assignment.EACW

                                assignmentValues.seek(94)

                                assignment.BACW = assignmentValues.readDouble / 60000
                                assignment.BACW2 = assignment.BACW

                            Else

                                assignment.BACW = 0
                                assignment.BACW2 = 0


                                assignment.EACW = 0

                                rscValues.seek(34)
                                tmpint = rscValues.readShort

                                ' A zero short at resource offset 34, together with a non-zero
                                ' assignment BAC or EAC, marks a cost resource. Quantities then
                                ' stay 0 and EAC becomes the divisor. Otherwise the same offsets
                                ' 78 and 94 are read as quantities.
                                If tmpint = 0 And (assignment.BAC <> 0 Or assignment.EAC <> 0) Then
                                    '' 8.2.18 if we have cost values set cost resource usage = EAC-C '
                                    assignment.BACQ = 0

                                    assignment.BACQ2 = 0

                                    assignment.EACQ = 0

                                    tmpdouble = assignment.EAC
                                    tmpboolean = True

                                Else
                                    ' Quantity resource: EACQ becomes the divisor, so an EACQ of 0
                                    ' leads to a percent of 1 below.
                                    assignmentValues.seek(78)
                                    assignment.EACQ = assignmentValues.readDouble / 60000

                                    tmpdouble = assignment.EACQ

                                    assignmentValues.seek(94)
                                    assignment.BACQ = assignmentValues.readDouble / 60000
                                    assignment.BACQ2 = assignment.BACQ

                                End If

                            End If

                            '' the resource level calculation is broken, $ based is easy but work/quantity is still off
                            If percentCField = MPPpercentTypes.PercentResource Then
                                ' PercentResource divides the assignment's own progress by
                                ' tmpdouble. Cost resources read offset 110 divided by 100; others
                                ' read offset 70 divided by 60000. With EAC 200 and 5000 stored at
                                ' 110, the percent is 50 / 200 = 0.25.
                                If Not Misc.isZero(tmpdouble) Then
                                    If tmpboolean Then
                                        assignmentValues.seek(110)
                                        assignment.percentc = assignmentValues.readDouble / 100 / tmpdouble
                                    Else
                                        assignmentValues.seek(70)
                                        assignment.percentc = assignmentValues.readDouble / 60000 / tmpdouble
                                    End If
                                Else
                                    ' A zero total counts as fully complete.
                                    assignment.percentc = 1
                                End If
                            Else
                                ' Any other percent type copies the task's value.
                                assignment.percentc = task.percentC
                            End If

                            ' Same rule for the second percent.
                            If percentWField = MPPpercentTypes.PercentResource Then
                                If Not Misc.isZero(tmpdouble) Then
                                    If tmpboolean Then
                                        assignmentValues.seek(110)
                                        assignment.percentw = assignmentValues.readDouble / 100 / tmpdouble
                                    Else
                                        assignmentValues.seek(70)
                                        assignment.percentw = assignmentValues.readDouble / 60000 / tmpdouble

                                    End If
                                Else
                                    assignment.percentw = 1
                                End If
                            Else
                                assignment.percentw = task.percentW
                            End If

                            ' Same rule for the third percent.
                            If percentQField = MPPpercentTypes.PercentResource Then
                                If Not Misc.isZero(tmpdouble) Then
                                    If tmpboolean Then
                                        assignmentValues.seek(110)
                                        assignment.percentq = assignmentValues.readDouble / 100 / tmpdouble
                                    Else
                                        assignmentValues.seek(70)
                                        assignment.percentq = assignmentValues.readDouble / 60000 / tmpdouble
                                    End If
                                Else
                                    assignment.percentq = 1
                                End If
                            Else
                                assignment.percentq = task.percentQ
                            End If

                            'Now work out if the resource has already been seen before and add it
                            If Not ResourceValuesList.ContainsKey(workingDataID) Then

                                ' A resource object is built only the first time its UID is seen,
                                ' and later assignments reuse the cached object. Its type is
                                ' therefore fixed by whichever assignment met it first.
                                ResourceInformation = New MPPResourceInformation

                                Try
                                    ResourceInformation.code = resourceVarData.getUnicodeString(workingDataID, 10)
                                Catch ex As MPPFieldNotFoundException
                                    ' If field 10 is missing, the numeric UID is used as the code.
                                    ResourceInformation.code = workingDataID
                                End Try

                                'get the name
                                Try
                                    ResourceInformation.description = resourceVarData.getUnicodeString(workingDataID, 1)
                                Catch ex As MPPFieldNotFoundException
                                    ResourceInformation.description = ""
                                End Try

                                'get the group that the resource belongs to
                                Try
                                    ResourceInformation.group = resourceVarData.getUnicodeString(workingDataID, 3)
                                Catch ex As MPPFieldNotFoundException
                                    ResourceInformation.group = ""
                                End Try

                                'Find out information about the type o resource (ie is it a unit resource, work resource or cost resource)

                                rscValues.seek(14)
                                ' Type is classified from the same offsets 14 and 34 as the value
                                ' branches above, so for this assignment the resource type matches
                                ' the columns that were filled.
                                tmpint = rscValues.readShort

                                If tmpint = 0 Then
                                    ResourceInformation.QtyUnit = "Hrs"
                                    ResourceInformation.type = ResourceType.Work
                                Else
                                    rscValues.seek(34)
                                    tmpint = rscValues.readShort


                                    If tmpint = 0 And (assignment.BAC <> 0 Or assignment.EAC <> 0) Then
                                        ResourceInformation.type = ResourceType.Cost
                                        ResourceInformation.QtyUnit = ""
                                    Else
                                        Try
                                            ' Quantity resources take their unit from resource
                                            ' field 299. Work resources get "Hrs" and cost
                                            ' resources an empty unit.
                                            ResourceInformation.QtyUnit = resourceVarData.getUnicodeString(workingDataID, 299)
                                        Catch ex As MPPFieldNotFoundException
                                            ResourceInformation.QtyUnit = ""
                                        End Try
                                        ResourceInformation.type = ResourceType.Qty
                                    End If
                                End If


                                ' Cached under the resource UID. Key -1 is used below for the
                                ' sell-price resource.
                                ResourceValuesList.Add(workingDataID, ResourceInformation)
                            Else
                                ResourceInformation = ResourceValuesList(workingDataID)
                            End If


                            ' These running totals feed the SP assignment. Two assignments with
                            ' BAC 100 at 0.5 and BAC 300 at 0 add 400 to CumBAC and 50 to CumEV,
                            ' which gives 0.125 later.
                            task.CumBAC = task.CumBAC + assignment.BAC
                            task.CumEV = task.CumEV + (assignment.BAC * assignment.percentc)

                            assignment.resource = ResourceInformation

                            ' The assignment is attached to the task with its shared resource
                            ' object.
                            task.addResource(assignment)

                        End If

                    Next

                End If

                'Setup cost resource for tasks which aren't cost resources or materials
                If task.SP <> 0 And hasModelAssignment = True And task.Summary = False Then
                    ' Non-summary tasks with a non-zero SP get an extra assignment on the shared
                    ' "SP" resource when at least one modelled assignment was attached.
                    assignment = New MPPAssignmentInformation
                    assignment.SP = task.SP
                    ' Its first percent is earned over budget when PercentResource is chosen and
                    ' CumBAC is non-zero. It is MSPPercentC when CumBAC is zero, and the task
                    ' percent otherwise. The other two percents copy the task.
                    If percentCField = MPPpercentTypes.PercentResource And Not Misc.isZero(task.CumBAC) Then
                        assignment.percentc = task.CumEV / task.CumBAC
                    ElseIf Misc.isZero(task.CumBAC) Then
                        assignment.percentc = task.MSPPercentC
                    Else
                        assignment.percentc = task.percentC
                    End If

                    assignment.percentw = task.percentW
                    assignment.percentq = task.percentQ

                    ' The sell-price resource is created once under key -1 and shared by every
                    ' task that uses it.
                    If Not ResourceValuesList.ContainsKey(-1) Then
                        ResourceInformation = New MPPResourceInformation
                        ResourceInformation.code = "SP"
                        ResourceInformation.description = "Sell Price"

                        ResourceValuesList.Add(-1, ResourceInformation)
                    Else
                        ResourceInformation = ResourceValuesList(-1)
                    End If
                    assignment.resource = ResourceInformation

                    task.addResource(assignment)
                ElseIf task.SP <> 0 And hasModelAssignment = False And task.Summary = False Then
                    'Setup cost resource for materials
                    task.resource = "SP"
                    ' Without a modelled assignment, no SP assignment is added. Instead the task
                    ' is tagged with resource "SP", its first percent is replaced by MSPPercentC,
                    ' and the -1 resource is still registered.
                    task.percentC = task.MSPPercentC
                    If Not ResourceValuesList.ContainsKey(-1) Then
                        ResourceInformation = New MPPResourceInformation
                        ResourceInformation.code = "SP"
                        ResourceInformation.description = "Sell Price"

                        ResourceValuesList.Add(-1, ResourceInformation)
                    Else
                        ResourceInformation = ResourceValuesList(-1)
                    End If
                End If

            Next
        End If


        ' remove the summary rollups and the duplicated outline code values

        If flattenHeirachy Then
            ' RemoveRollups runs first. The pass below then drops summary tasks that are zero
            ' tasks without resources.
            RemoveRollups(Resources)

            j = 0
            ' A While loop is used because each removal shifts later items down. j is stepped back
            ' after a removal so the item moved into slot j is checked next. For example, removing
            ' at 0 sets j to -1, then back to 0 for the next item.
            While j <= Tasks.Count - 1
                task = Tasks(j)
                If task.isZeroTask And task.Summary And Not task.hasResources Then
                    Tasks.RemoveAt(j)
                    j = j - 1
                Else
                    ' Kept tasks are flattened to outline level 1 and are no longer marked as
                    ' summaries.
                    task.Outline = 1
                    task.Summary = False
                End If
                j = j + 1
            End While
        End If

        ' The inherited list itself is returned, so later changes to Tasks are visible through
        ' this result.
        Return Tasks


    End Function

    ''' <summary>
    ''' Returns text for a 1-based user field number. The raw field value is masked with 65280
    ''' (0xFF00); unless the result is 1792 (0x0700), the text is read directly from the task data.
    ''' Otherwise an integer from the field, read with a third argument of 2, is used as an ID into
    ''' the outline-code data. That data's fields 22 and 8 are recorded with addCustomValue, and
    ''' field 22 is returned. Lookup exceptions reach the caller.
    ''' </summary>
    Protected Function GetCustomUnicodeValue(ByVal taskVarData As Var2Data, ByVal id As Integer, ByVal TextField As Integer, ByVal outlineVarData As Var2Data) As String
        Dim fieldID As Integer
        Dim value, value2 As String
        Dim workingValue As Integer

        ' For example, TextField 12 maps to field ID 318.
        fieldID = GetTextFieldID(TextField)

        If (taskVarData.getSingle(id, fieldID) And 65280) <> 1792 Then
            'Get the value from the command data
            Return taskVarData.getUnicodeString(id, fieldID)
        Else
            'get the value from the outline code
            workingValue = taskVarData.getInteger(id, fieldID, 2)
            value = outlineVarData.getUnicodeString(workingValue, 22)
            value2 = outlineVarData.getUnicodeString(workingValue, 8)
            ' The outline value pair is recorded against the text field and task ID before the
            ' first value is returned.
            addCustomValue(TextField, id, value, value2)
            Return value
        End If
    End Function

    '''' Retrun a map of taskID and data slot in the file '
    Protected Function getTaskMap(ByVal data As FixedData, ByVal meta As FixedMeta) As Dictionary(Of Integer, Integer)
        ' Builds the map from task unique ID to fixed-data slot, starting the scan at slot 3. If a
        ' slot's meta integer is between 0 and 15, the short read from its data goes into
        ' foundList and is excluded. Other slots of at least minumumTaskSize bytes supply an
        ' integer ID mapped to that slot. IDs already mapped or excluded are not mapped again, so
        ' the first qualifying slot wins.
        Dim d, m As MPPDataStorage
        Dim map As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)
        Dim foundList As List(Of Integer) = New List(Of Integer)
        Dim i As Integer
        Dim tmpint, tmpint2 As Integer
        For i = 3 To meta.EntryCount - 1
            If data.hasDataForID(i) Then
                d = data.GetDataForSlot(i)
                m = meta.GetMetaForentry(i)
                tmpint = m.readInteger
                ' Exclusion only blocks slots scanned later. If ID 7 is mapped from slot 5 and
                ' slot 9 has meta value 3 with short 7, ID 7 stays mapped.
                If tmpint >= 0 And tmpint < 16 Then
                    tmpint2 = d.readShort
                    If Not (map.ContainsKey(tmpint2) Or foundList.Contains(tmpint2)) Then
                        foundList.Add(tmpint2)
                    End If
                ElseIf d.DataLength >= minumumTaskSize Then
                    tmpint2 = d.readInteger
                    If Not (map.ContainsKey(tmpint2) Or foundList.Contains(tmpint2)) Then
                        map.Add(tmpint2, i)
                    End If
                End If
            End If
        Next
        Return map
    End Function

    ''' <summary>
    ''' Maps assignment UID to fixed-data slot, scanning from slot 0. Only UIDs listed by the
    ''' assignment Var2Data are accepted, the first slot for a UID wins, and no size check is made.
    ''' </summary>
    Protected Function getAssignmentMap(ByVal data As FixedData, ByVal meta As FixedMeta, ByVal var As Var2Data) As Dictionary(Of Integer, Integer)
        Dim d, m As MPPDataStorage
        Dim i As Integer
        Dim map As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)
        Dim foundList As List(Of Integer)
        Dim tmpint As Integer
        ' Seeding from the Var2Data ID array limits the map to assignments that also have variable
        ' data.
        foundList = New List(Of Integer)(var.getUniqueIDArray)
        For i = 0 To meta.EntryCount - 1
            If data.hasDataForID(i) Then
                d = data.GetDataForSlot(i)
                m = meta.GetMetaForentry(i)
                tmpint = d.readInteger
                If Not map.ContainsKey(tmpint) And foundList.Contains(tmpint) Then
                    map.Add(tmpint, i)
                End If
            End If
        Next
        Return map
    End Function

    ''' <summary>
    ''' Maps resource UID, read as an integer from each slot of at least minimumResourceSize bytes,
    ''' to that slot. On duplicate UIDs the first slot wins.
    ''' </summary>
    Protected Function getResoruceMap(ByVal data As FixedData, ByVal meta As FixedMeta) As Dictionary(Of Integer, Integer)
        Dim d, m As MPPDataStorage
        Dim i As Integer
        Dim map As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)
        Dim tmpint As Integer
        For i = 0 To meta.EntryCount - 1
            If data.hasDataForID(i) Then
                d = data.GetDataForSlot(i)
                m = meta.GetMetaForentry(i)
                If d.DataLength >= minimumResourceSize Then
                    tmpint = d.readInteger
                    If Not map.ContainsKey(tmpint) Then
                        map.Add(tmpint, i)
                    End If
                End If
            End If
        Next
        Return map
    End Function

    ''' <summary>
    ''' Translates a 1-based text field number into a Var2Data field ID over four ranges.
    ''' </summary>
    Protected Function GetTextFieldID(ByVal field As Integer) As Integer
        'Val field is what is need, ID Field is the ID of the field which has to be used to get the val field
        If field <= 5 Then
            ' Fields 1 to 5 step by 3: field 1 gives 51 and field 5 gives 63. A field of 0 would
            ' give 48.
            Return 51 + (field - 1) * 3
        ElseIf field <= 10 Then
            ' Fields 6 to 10 run consecutively from 66: field 6 gives 66 and field 10 gives 70.
            Return 66 + field - 6

        ElseIf field <= 30 Then
            ' Fields 11 to 30 run consecutively from 317: field 11 gives 317 and field 30 gives
            ' 336.
            Return 317 + field - 11

            'To get the 31 to 40 (user definded outline) fields
        Else
            ' Fields 31 and above step by 2 from 417: field 31 gives 417 and field 40 gives 435.
            Return ((field - 31) * 2) + 417
        End If
    End Function

    ''' <summary>
    ''' Number fields 1 to 5 give 87 to 91. Fields 6 and above start at 302, so field 20 gives 316.
    ''' </summary>
    Protected Function GetNumberFieldID(ByVal field As Integer) As Integer
        'Val field is what is need, ID Field is the ID of the field which has to be used to get the val field
        If field <= 5 Then
            Return 87 + field - 1
        Else
            Return 302 + field - 6
        End If
    End Function

    ''' <summary>
    ''' Cost fields 1 to 3 give 106 to 108. Fields 4 and above start at 258, so field 10 gives 264.
    ''' </summary>
    Protected Function GetCostFieldID(ByVal field As Integer) As Integer
        'Val field is what is need, ID Field is the ID of the field which has to be used to get the val field
        If field <= 3 Then
            Return 106 + field - 1
        Else
            Return 258 + field - 4
        End If
    End Function

    ''' <summary>
    ''' Resource baseline fields are spaced 10 apart: baseline 1 cost is 342 and baseline 2 cost is
    ''' 352.
    ''' </summary>
    Protected Function GetResBaselineCostFieldID(ByVal field As Integer) As Integer
        'starts at 342
        Return 342 + (field * 10) - 10
    End Function

    ''' <summary>
    ''' The work ID is the cost ID plus one: 343 for baseline 1, 353 for baseline 2.
    ''' </summary>
    Protected Function GetResBaselineWorkFieldID(ByVal field As Integer) As Integer

        Return 343 + (field * 10) - 10
    End Function

    ''' <summary>
    ''' Task baseline fields come in groups 11 apart, with start, finish, cost and work at
    ''' consecutive IDs. Baseline 1 uses 482 to 485 and baseline 2 uses 493 to 496.
    ''' </summary>
    Protected Function GetBaselineStartFieldID(ByVal field As Integer) As Integer

        Return 482 + (field * 11) - 11
    End Function

    Protected Function GetBaselineEndFieldID(ByVal field As Integer) As Integer

        Return 483 + (field * 11) - 11
    End Function

    Protected Function GetBaselineCostFieldID(ByVal field As Integer) As Integer

        Return 484 + (field * 11) - 11
    End Function

    Protected Function GetBaselineWorkFieldID(ByVal field As Integer) As Integer

        Return 485 + (field * 11) - 11
    End Function


    ''' <summary>
    ''' Passes the opened storage to the base constructor. LoadTasks later opens its streams and
    ''' storages through ProjectFile.
    ''' </summary>
    Public Sub New(ByVal file As OLEStorage)
        MyBase.New(file)
    End Sub

End Class
