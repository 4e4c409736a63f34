' Imports a tab-delimited scheduling export into the host's data input in two phases. OpenFile
' first parses every table of the file into PrimaveraData through ReadTables, then builds an
' options dialog from the code, user-field, resource-code and project tables and stores the user's
' choices in the class fields. ReadData reads those stored choices, so it must follow an OpenFile
' that returned True. It rebuilds projects, WBS nodes, tasks, expenses, resources and assignments
' from the tables, linking them through id-keyed dictionaries filled in dependency order. It then
' merges baseline tasks by task code and hands each project listed in the baseline selections to
' the IEveDataInput through addData.
Imports System.IO

Public Class PrimaveraXerImporter
    Implements IEveFileBasedImporter
    ''' <summary>
    ''' Holds every table parsed by ReadTables; ReadOptions and ReadData only read from it, fetching
    ''' tables by name. Callers catch PrimaveraDatabaseMissingTableException around the tables they
    ''' treat as optional, while PROJECT, PROJWBS and TASK are read without that guard.
    ''' </summary>
    Protected PrimaveraData As PrimaveraDataBase
    ''' <summary>
    ''' Receiving side of the import, set in OpenFile; ReadData sends code definitions to it
    ''' directly and the built project data through each project's addData.
    ''' </summary>
    Dim dataInput As IEveDataInput
    Protected utils As IEveUtilities
    ''' <summary>
    ''' CAField through ResouceCodeField hold type ids picked in the options dialog. ReadData
    ''' compares activity-code and user-field entries against the first eight to decide which task
    ''' attribute each entry fills; SPField entries are read from udf_number instead of udf_text;
    ''' ResouceCodeField selects which resource code category groups resources. CAField and OBSField
    ''' are also compared with -1 to tell expenses and assignments whether a text field was chosen.
    ''' </summary>
    Protected CAField As Long
    Protected OBSField As Long
    Protected StageField As Long
    Protected AreaField As Long
    Protected UserDefined1Field As Long
    Protected UserDefined2Field As Long
    Protected ProfileField As Long
    Protected SPField As Long
    Protected ResouceCodeField As Long

    ''' <summary>
    ''' Switches from the dialog. useAccountCode and useRoles are copied onto every expense and
    ''' assignment (useRoles becomes the expense's useCostType and the assignment's useRole);
    ''' NoOutline is applied only to root WBS nodes; statusdate feeds the WBS nodes and the
    ''' duration-based percent complete of active tasks.
    ''' </summary>
    Protected useAccountCode As Boolean
    Protected useRoles As Boolean
    Protected NoOutline As Boolean
    Protected statusdate As Date

    ''' <summary>
    ''' Per-project baseline choices keyed by proj_id. The project lists map a project to the
    ''' project whose tasks act as its baseline, with -1 meaning none; the field dictionaries say
    ''' which dates of that baseline to take. Only projects present in BaselineProjectList are sent
    ''' on by ReadData.
    ''' </summary>
    Protected BaselineProjectList As Dictionary(Of Long, Long)
    Protected Baseline2ProjectList As Dictionary(Of Long, Long)
    Protected BaselineField As Dictionary(Of Long, PrimaveraOptions.baselineDateType)
    Protected Baseline2Field As Dictionary(Of Long, PrimaveraOptions.baselineDateType)
    ''' <summary>
    ''' Display names keyed by proj_id that replace proj_short_name when an entry exists.
    ''' </summary>
    Protected AlternateProjectNames As Dictionary(Of Long, String)

    ''' <summary>
    ''' Method used to compute percent complete for the C, W and Q measures. The Task value defers
    ''' to each task's own complete_pct_type; every other value applies to all items alike.
    ''' </summary>
    Protected PercentCType As PrimeveraPercent.PercentTypes
    Protected PercentWType As PrimeveraPercent.PercentTypes
    Protected PercentQType As PrimeveraPercent.PercentTypes

    ''' <summary>
    ''' Starts with an empty table store; nothing is read until OpenFile calls ReadTables.
    ''' </summary>
    Public Sub New()
        PrimaveraData = New PrimaveraDataBase()
    End Sub
    ''' <summary>
    ''' Sets dataInput and utils before anything else because ReadOptions uses both. Returns False
    ''' when the dialog is not confirmed; in that case the option fields are not filled, and
    ''' ReadData must not be called, since it reads them without checks.
    ''' </summary>
    Public Function OpenFile(ByVal path As String, ByVal dataInputObject As IEveDataInput, ByVal utilities As IEveUtilities) As Boolean Implements IEveFileBasedImporter.OpenFile
        dataInput = dataInputObject
        utils = utilities
        ReadTables(path)
        Return ReadOptions(dataInputObject)
    End Function

    ''' <summary>
    ''' Parses the file's tables into PrimaveraData.
    ''' </summary>
    Protected Overridable Sub ReadTables(ByVal path As String)
        ' Reads the file record by record, dispatching on the first field: %T opens a table, %F
        ' gives its headers, %R adds a row to the table opened last, and %E stops parsing.
        Dim fields() As String
        Dim parser As EVETextFieldParser
        parser = New EVETextFieldParser(path)
        Dim multidelim(0) As String
        multidelim(0) = vbTab  'need this to force the handling of multidelimited records.
        parser.SetDelimiters(multidelim)

        ' Stays Nothing until the first %T record, so a %F or %R record must never come before
        ' one.
        Dim currentTable As PrimaveraTable = Nothing
        Dim currentRow As PrimaveraRow

        '%T table name
        '%F Field names
        '%R data record
        '%E end of table name
        Try
        ' The first record is read and dropped before the loop, so it is never treated as a table
        ' marker.
        fields = parser.ReadFields()

        Do While parser.EndOfData = False
            fields = parser.ReadFields()
            ' Markers are matched after trimming and lowercasing, so %T and %t are equal; the
            ' marker itself stays in the array passed to SaveHeaders and SetData. Records with any
            ' other first field are ignored.
            Select Case LCase(Trim(fields(0)))
                Case "%t"
                    ' getTable is called right after CreateTable with the same name so that the
                    ' following %F and %R records go to the new table.
                    PrimaveraData.CreateTable(fields(1))
                    currentTable = PrimaveraData.getTable(fields(1))
                Case "%f"
                    currentTable.SaveHeaders(fields)
                Case "%r"
                    currentRow = New PrimaveraRow()
                    currentRow.SetData(fields)
                    ' Each row is linked to the table named by the latest %T, the same table it is
                    ' added to.
                    currentRow.parent = currentTable
                    currentTable.addrow(currentRow)
                Case "%e"
                    ' Parsing ends at the first %E record; any records after it are not read.
                    Exit Do
                Case Else
                    'this is just the normal data in the column.
            End Select
        Loop
        Finally
            ' The Finally block closes the parser both on normal exit and when a record handler
            ' throws.
            parser.close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the options form with the fields and projects of the tables, and takes the choices.
    ''' </summary>
    Private Function ReadOptions(ByVal dataInputObject As IEveDataInput) As Boolean
        ' Fills the dialog from the tables, shows it, and on OK copies its results into the class
        ' fields that ReadData depends on.
        Dim options As New PrimaveraOptions

        ' Activity code types become selectable fields. If ACTVTYPE is absent, its missing-table
        ' exception is swallowed and the list simply lacks them; UDFTYPE and RCATTYPE below are
        ' treated the same way.
        Try
            For Each row As PrimaveraRow In PrimaveraData.getTable("ACTVTYPE").rows
                options.AddField(row.Getvalue("actv_code_type"), row.Getvalue("actv_code_type_id"))
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        Try
            For Each row As PrimaveraRow In PrimaveraData.getTable("UDFTYPE").rows
                ' Only user fields defined on TASK are offered: text fields join the general field
                ' list, money fields the cost field list, and any other data type is ignored.
                If row.Getvalue("table_name") = "TASK" Then
                    If row.Getvalue("logical_data_type") = "FT_TEXT" Then
                        options.AddField(row.Getvalue("udf_type_label"), row.Getvalue("udf_type_id"))
                    ElseIf row.Getvalue("logical_data_type") = "FT_MONEY" Then
                        options.AddCostField(row.Getvalue("udf_type_label"), row.Getvalue("udf_type_id"))
                    End If
                End If
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        Try
            ' Resource code categories fill the choice that later becomes ResouceCodeField.
            For Each row As PrimaveraRow In PrimaveraData.getTable("RCATTYPE").rows
                options.AddResourceCodeField(row.Getvalue("rsrc_catg_type"), row.Getvalue("rsrc_catg_type_id"))
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try


        Dim tempDate As String

        ' PROJECT is required here, since no missing-table guard surrounds it.
        For Each row In PrimaveraData.getTable("PROJECT").rows
            ' Each project's date in the dialog is last_recalc_date, or plan_start_date when that
            ' is blank; if both are blank, CDate cannot convert the empty text and the import
            ' fails.
            tempDate = row.Getvalue("last_recalc_date")
            If Trim(tempDate) = "" Then
                tempDate = row.Getvalue("plan_start_date")
            End If

            options.addProject(row.getvalue("proj_short_name"), row.getvalue("proj_id"), CDate(tempDate).Date)

        Next

        ' finaliseProjects is called once, after every project is added and before the dialog is
        ' shown.
        options.finaliseProjects()

        ' PreForm and PostForm bracket the modal dialog on the host's utilities; PostForm runs for
        ' both OK and cancel, before the result is checked.
        utils.PreForm()

        ' OpenFile returns False when Cancel or the close box ends the dialog.
        Dim answer As DialogResult = options.ShowDialog()

        utils.PostForm()
        ' The form is disposed before returning on both the cancel path and the OK path below.
        If answer <> DialogResult.OK Then
            options.Dispose()
            Return False
        End If

        'now get all of the info out of the options form.
        BaselineProjectList = options.BaselineProjects
        ' The baseline dictionaries are taken as the form returns them; ReadData later indexes all
        ' four by proj_id for each project in BaselineProjectList.
        Baseline2ProjectList = options.Baseline2Projects
        BaselineField = options.BaselineProjectField
        Baseline2Field = options.Baseline2ProjectField

        AlternateProjectNames = options.AlternateNames

        PercentCType = options.PercentCType
        PercentWType = options.PercentWType
        PercentQType = options.PercentQType

        ' Each of these is a type id that was added to the form from ACTVTYPE, UDFTYPE or
        ' RCATTYPE, and ReadData compares it against the type ids on code and user-field rows.
        CAField = options.caField
        OBSField = options.OBSField
        StageField = options.StageField
        AreaField = options.AreaField
        UserDefined1Field = options.UserDefined1Field
        UserDefined2Field = options.UserDefined2Field
        ProfileField = options.ProfileField
        SPField = options.SPField
        ResouceCodeField = options.ResourceCodeField
        useRoles = options.useroles
        useAccountCode = options.useCostAccounts

        NoOutline = options.NoOutline

        statusdate = options.Statusdate

        ' The status date and import strategy reach the data input before any data is read, so the
        ' host holds the same date ReadData uses for duration-based percentages.
        dataInputObject.SetStatusDate(statusdate)
        dataInputObject.SetImportStrategy(options.ImportType)
        dataInput.SetManualRollup(False, False, False, False, False, False, False, False, False, False, False, False, False, False, True)

        options.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Builds the object graph in dependency order: projects before WBS nodes (each node looks up
    ''' its project), WBS nodes before tasks, tasks before expenses, code entries and assignments,
    ''' and lookup tables (units, codes, roles, cost types, accounts, resource codes, resources)
    ''' before the rows that index into them. Dictionary.Add throws on a repeated key, so duplicate
    ''' ids within a table, or duplicate task codes within one project, stop the import.
    ''' </summary>
    Public Sub ReadData() Implements IEveFileBasedImporter.ReadData

        ' taskdict keys tasks by task_id for expense, code and assignment lookups; TaskCodeDict
        ' groups tasks per proj_id by task_code for baseline matching.
        Dim taskdict As New Dictionary(Of Long, PrimaveraTaskInformation)
        Dim TaskCodeDict As New Dictionary(Of Long, Dictionary(Of String, PrimaveraTaskInformation))
        Dim WBSdict As New Dictionary(Of Long, PrimaveraWBSInformation)
        Dim projectDict As New Dictionary(Of Long, PrimaveraProjectInformation)
        Dim resourcedict As New Dictionary(Of Long, PrimaveraResourceInformation)
        ' ResourcecodesAssignDict maps a code value id to its short name for the chosen category;
        ' ResourcecodesDict then maps a resource id to that short name.
        Dim ResourcecodesDict As New Dictionary(Of Long, String)
        Dim ResourcecodesAssignDict As New Dictionary(Of Long, String)
        Dim costaccdict As New Dictionary(Of Long, PrimaveraCostAccountInformation)
        ' Ids of user-field types defined on TASK; only UDFVALUE entries of these types become
        ' code entries.
        Dim udftextnames As New List(Of Long)
        Dim unitdict As New Dictionary(Of Long, String)
        Dim activitycodedict As New Dictionary(Of Long, String)
        Dim activitydescriptiondict As New Dictionary(Of Long, String)
        ' Activity code assignments and task user-field values are collected here first and
        ' applied to tasks once all tasks exist.
        Dim acList As New List(Of PrimaveraActivityCodes)
        Dim roledict As New Dictionary(Of Long, String)
        Dim roledescriptinDict As New Dictionary(Of Long, String)
        Dim costTypedict As New Dictionary(Of Long, String)


        Dim activitycodeinfo As PrimaveraActivityCodes

        Dim accountInfo As PrimaveraCostAccountInformation
        Dim expenseInfo As PrimaveraExpenseInformation
        Dim pinfo As PrimaveraProjectInformation
        Dim resourceInfo As PrimaveraResourceInformation
        Dim taskID As Long
        Dim taskInfo As PrimaveraTaskInformation
        Dim WBSInfo As PrimaveraWBSInformation
        Dim statusDateInformed As Boolean
        Dim row As PrimaveraRow
        Dim codeinformed As Boolean

        'first read in projects


        codeinformed = False
        ' codeinformed and statusDateInformed make each warning box appear at most once per
        ' ReadData call, however many tasks trigger it.
        statusDateInformed = False

        ' PROJECT, PROJWBS and TASK are read without a missing-table guard, so all three are
        ' required.
        For Each row In PrimaveraData.getTable("PROJECT").rows
            pinfo = New PrimaveraProjectInformation()
            pinfo.projectID = row.Getvalue("proj_id")

            If AlternateProjectNames.ContainsKey(pinfo.projectID) Then
                pinfo.projectName = AlternateProjectNames(pinfo.projectID)
            Else
                pinfo.projectName = row.Getvalue("proj_short_name")
            End If
            projectDict.Add(pinfo.projectID, pinfo)
            ' A TaskCodeDict entry is created for every project so that baseline lookups by
            ' project id find one even when the project has no tasks.
            TaskCodeDict.Add(pinfo.projectID, New Dictionary(Of String, PrimaveraTaskInformation))
        Next

        For Each row In PrimaveraData.getTable("PROJWBS").rows
            WBSInfo = New PrimaveraWBSInformation()

            WBSInfo.ID = row.Getvalue("wbs_id")
            WBSInfo.Name = row.Getvalue("wbs_name")
            WBSInfo.Code = row.Getvalue("wbs_short_name")

            ' proj_node_flag Y marks the root WBS node of a project: it takes the NoOutline
            ' choice, reads no parent id, and becomes the project's ChildWBSes. Nodes flagged N
            ' get their parent_wbs_id.
            Select Case row.Getvalue("proj_node_flag")
                Case "Y"
                    WBSInfo.ProjectNodeFlad = True
                    WBSInfo.NoOutline = NoOutline
                Case "N"
                    WBSInfo.ProjectNodeFlad = False
            End Select

            WBSInfo.statusdate = statusdate

            If Not WBSInfo.ProjectNodeFlad Then
                WBSInfo.parent = row.Getvalue("parent_wbs_id")
            End If
            WBSInfo.projectID = row.Getvalue("proj_id")

            ' proj_id must name a project from PROJECT; otherwise this lookup throws.
            WBSInfo.project = projectDict(WBSInfo.projectID)

            WBSdict.Add(WBSInfo.ID, WBSInfo)
            If WBSInfo.ProjectNodeFlad Then
                WBSInfo.project.ChildWBSes = WBSInfo
            End If
        Next

        ' Levels are computed only after every WBS node is in WBSdict, because a node's parent may
        ' come later in the table than the node itself.
        For Each WBSInfo In WBSdict.Values
            WBSInfo.PopulateLevel(Nothing, WBSdict)
        Next

        For Each row In PrimaveraData.getTable("TASK").rows
            taskInfo = New PrimaveraTaskInformation()

            taskInfo.uid = row.Getvalue("task_id")
            taskInfo.ActivityName = row.Getvalue("task_name")
            taskInfo.code = row.Getvalue("task_code")
            ' complete_pct_type sets the task's own method, which is used whenever a chosen
            ' percent type is Task; other values leave it at its default.
            Select Case row.Getvalue("complete_pct_type")
                Case "CP_Drtn"
                    taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Activity
                Case "CP_Phys"
                    taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Physical
                Case "CP_Units"
                    taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Units
            End Select

            ' Planned dates are required, since CDate fails on blank text. Taking .Date drops the
            ' time part, so every later day count works in whole days.
            taskInfo.PlannedStart = CDate(row.Getvalue("target_start_date")).Date
            taskInfo.PlannedFinish = CDate(row.Getvalue("target_end_date")).Date
            Select Case row.Getvalue("status_code")
                Case "TK_NotStart"
                    'the early start and early finish should be set to restart date.
                    'unless the restart date is not provided, in which case the early start and early finish are set to the 
                    'planned start and planned finish
                    'unless they are not provided
                    'with the early dates being unprovided in which case the eventual best is the planned early dates.
                    If Trim(row.Getvalue("restart_date")) <> "" Then
                        taskInfo.EarlyStart = CDate(row.Getvalue("restart_date")).Date
                    ElseIf Trim(row.Getvalue("early_start_date")) <> "" Then
                        taskInfo.EarlyStart = CDate(row.Getvalue("early_start_date")).Date
                    Else
                        taskInfo.EarlyStart = taskInfo.PlannedStart
                    End If
                    If Trim(row.Getvalue("reend_date")) <> "" Then
                        taskInfo.EarlyFinish = CDate(row.Getvalue("reend_date")).Date
                    ElseIf Trim(row.Getvalue("early_end_date")) <> "" Then
                        taskInfo.EarlyFinish = CDate(row.Getvalue("early_end_date")).Date
                    Else
                        taskInfo.EarlyFinish = taskInfo.PlannedFinish
                    End If
                    ' Late dates prefer the remaining late dates, then the plain late dates, and
                    ' otherwise copy the early dates chosen just above, so the late pair always
                    ' gets a value.
                    If Trim(row.Getvalue("rem_late_start_date")) <> "" Then
                        taskInfo.latestart = CDate(row.Getvalue("rem_late_start_date")).Date
                    ElseIf Trim(row.Getvalue("late_start_date")) <> "" Then
                        taskInfo.latestart = CDate(row.Getvalue("late_start_date")).Date
                    Else
                        taskInfo.latestart = taskInfo.EarlyStart
                    End If
                    If Trim(row.Getvalue("rem_late_end_date")) <> "" Then
                        taskInfo.latefinish = CDate(row.Getvalue("rem_late_end_date")).Date
                    ElseIf Trim(row.Getvalue("late_end_date")) <> "" Then
                        taskInfo.latefinish = CDate(row.Getvalue("late_end_date")).Date
                    Else
                        taskInfo.latefinish = taskInfo.EarlyFinish
                    End If
                    ' A task not yet started is fixed at zero progress on all three measures and
                    ' skips the percent calculation below.
                    taskInfo.percentC = 0
                    taskInfo.percentW = 0
                    taskInfo.percentQ = 0
                    taskInfo.IsActive = False
                Case "TK_Complete"
                    If row.Getvalue("act_start_date") = "" And row.Getvalue("act_end_date") = "" Then
                        'both actual dates have not been provided,
                        'use the planned dates as both the early and late
                        taskInfo.EarlyStart = taskInfo.PlannedStart
                        taskInfo.EarlyFinish = taskInfo.PlannedFinish
                        taskInfo.latestart = taskInfo.PlannedStart
                        taskInfo.latefinish = taskInfo.PlannedFinish
                    ElseIf row.Getvalue("act_start_date") = "" Then
                        'missing the actual start date, but the end date has been provided
                        'both early and late start and finish should be set to the end date.
                        taskInfo.EarlyStart = CDate(row.Getvalue("act_end_date")).Date
                        taskInfo.EarlyFinish = CDate(row.Getvalue("act_end_date")).Date
                        taskInfo.latestart = CDate(row.Getvalue("act_end_date")).Date
                        taskInfo.latefinish = CDate(row.Getvalue("act_end_date")).Date
                    ElseIf row.Getvalue("act_end_date") = "" Then
                        taskInfo.EarlyStart = CDate(row.Getvalue("act_start_date")).Date
                        taskInfo.EarlyFinish = CDate(row.Getvalue("act_start_date")).Date
                        taskInfo.latestart = CDate(row.Getvalue("act_start_date")).Date
                        taskInfo.latefinish = CDate(row.Getvalue("act_start_date")).Date
                    Else
                        taskInfo.EarlyStart = CDate(row.Getvalue("act_start_date")).Date
                        taskInfo.EarlyFinish = CDate(row.Getvalue("act_end_date")).Date
                        taskInfo.latestart = CDate(row.Getvalue("act_start_date")).Date
                        taskInfo.latefinish = CDate(row.Getvalue("act_end_date")).Date
                    End If
                    ' Completed tasks count as fully done on every measure and skip the
                    ' calculation below.
                    taskInfo.percentC = 1
                    taskInfo.percentW = 1
                    taskInfo.percentQ = 1
                    taskInfo.IsActive = False
                Case "TK_Active"
                    ' An active task must have an actual start date, since blank text makes CDate
                    ' fail. Early and late dates are set equal: both starts come from
                    ' act_start_date, and both finishes from reend_date, early_end_date or the
                    ' planned finish, in that order.
                    taskInfo.EarlyStart = CDate(row.Getvalue("act_start_date")).Date
                    taskInfo.latestart = CDate(row.Getvalue("act_start_date")).Date
                    If Trim(row.Getvalue("reend_date")) <> "" Then
                        taskInfo.EarlyFinish = CDate(row.Getvalue("reend_date")).Date
                        taskInfo.latefinish = CDate(row.Getvalue("reend_date")).Date
                    ElseIf Trim(row.Getvalue("early_end_date")) <> "" Then
                        taskInfo.EarlyFinish = CDate(row.Getvalue("early_end_date")).Date
                        taskInfo.latefinish = CDate(row.Getvalue("early_end_date")).Date
                    Else
                        taskInfo.EarlyFinish = taskInfo.PlannedFinish
                        taskInfo.latefinish = taskInfo.PlannedFinish
                    End If
                    If taskInfo.EarlyStart > statusdate Then
                        'hmmm - this is odd.  This is an active activity.  However, it is marked as having an actual start of after 
                        'the statusdate.  We will deem this to be an unsupsarted progress.
                        If Not statusDateInformed Then
                            MsgBox("There are tasks that have an Actual date that is earlier than the Project Status Date.")
                            statusDateInformed = True
                        End If
                        ' Such a task is reset to zero progress and marked not active, so no
                        ' percentages are computed for it below.
                        taskInfo.percentC = 0
                        taskInfo.percentW = 0
                        taskInfo.percentQ = 0
                        taskInfo.IsActive = False
                    Else
                        taskInfo.IsActive = True
                    End If
            End Select

            ' Because And binds tighter than Or, each test reads as: the chosen type is X, or the
            ' chosen type is Task and the task's own type is X. Duration-based values count
            ' inclusive days: start on day 0, status date on day 4 and finish on day 9 give
            ' (4+1)/(9+1) = 0.5. The physical method divides phys_complete_pct by 100, so 40 gives
            ' 0.4.
            If taskInfo.IsActive Then
                If PercentCType = PrimeveraPercent.PercentTypes.Activity Or PercentCType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Activity Then
                    taskInfo.percentC = (DateDiff(DateInterval.Day, taskInfo.EarlyStart, Me.statusdate) + 1) / (DateDiff(DateInterval.Day, taskInfo.EarlyStart, taskInfo.EarlyFinish) + 1)
                ElseIf PercentCType = PrimeveraPercent.PercentTypes.Physical Or PercentCType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Physical Then
                    taskInfo.percentC = MyCDbl(row.Getvalue("phys_complete_pct")) / 100
                ElseIf PercentCType = PrimeveraPercent.PercentTypes.Cost Or PercentCType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Cost Then
                    ' At task level the Cost and Units choices also use the duration ratio; cost
                    ' and quantity ratios are computed later on each expense and assignment.
                    taskInfo.percentC = (DateDiff(DateInterval.Day, taskInfo.EarlyStart, Me.statusdate) + 1) / (DateDiff(DateInterval.Day, taskInfo.EarlyStart, taskInfo.EarlyFinish) + 1)
                ElseIf PercentCType = PrimeveraPercent.PercentTypes.Units Or PercentCType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Units Then
                    taskInfo.percentC = (DateDiff(DateInterval.Day, taskInfo.EarlyStart, Me.statusdate) + 1) / (DateDiff(DateInterval.Day, taskInfo.EarlyStart, taskInfo.EarlyFinish) + 1)
                Else
                    ' Any other combination, such as Task with a task whose own type was never
                    ' set, gives zero.
                    taskInfo.percentC = 0
                End If

                ' The W and Q blocks repeat the same rules, driven by PercentWType and
                ' PercentQType, so the three measures may use different methods for the same task.
                If PercentWType = PrimeveraPercent.PercentTypes.Activity Or PercentWType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Activity Then
                    taskInfo.percentW = (DateDiff(DateInterval.Day, taskInfo.EarlyStart, Me.statusdate) + 1) / (DateDiff(DateInterval.Day, taskInfo.EarlyStart, taskInfo.EarlyFinish) + 1)
                ElseIf PercentWType = PrimeveraPercent.PercentTypes.Physical Or PercentWType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Physical Then
                    taskInfo.percentW = MyCDbl(row.Getvalue("phys_complete_pct")) / 100
                ElseIf PercentWType = PrimeveraPercent.PercentTypes.Cost Or PercentWType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Cost Then
                    taskInfo.percentW = (DateDiff(DateInterval.Day, taskInfo.EarlyStart, Me.statusdate) + 1) / (DateDiff(DateInterval.Day, taskInfo.EarlyStart, taskInfo.EarlyFinish) + 1)
                ElseIf PercentWType = PrimeveraPercent.PercentTypes.Units Or PercentWType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Units Then
                    taskInfo.percentW = (DateDiff(DateInterval.Day, taskInfo.EarlyStart, Me.statusdate) + 1) / (DateDiff(DateInterval.Day, taskInfo.EarlyStart, taskInfo.EarlyFinish) + 1)
                Else
                    taskInfo.percentW = 0
                End If

                If PercentQType = PrimeveraPercent.PercentTypes.Activity Or PercentQType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Activity Then
                    taskInfo.percentQ = (DateDiff(DateInterval.Day, taskInfo.EarlyStart, Me.statusdate) + 1) / (DateDiff(DateInterval.Day, taskInfo.EarlyStart, taskInfo.EarlyFinish) + 1)
                ElseIf PercentQType = PrimeveraPercent.PercentTypes.Physical Or PercentQType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Physical Then
                    taskInfo.percentQ = MyCDbl(row.Getvalue("phys_complete_pct")) / 100
                ElseIf PercentQType = PrimeveraPercent.PercentTypes.Cost Or PercentQType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Cost Then
                    taskInfo.percentQ = (DateDiff(DateInterval.Day, taskInfo.EarlyStart, Me.statusdate) + 1) / (DateDiff(DateInterval.Day, taskInfo.EarlyStart, taskInfo.EarlyFinish) + 1)
                ElseIf PercentQType = PrimeveraPercent.PercentTypes.Units Or PercentQType = PrimeveraPercent.PercentTypes.Task And taskInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Units Then
                    taskInfo.percentQ = (DateDiff(DateInterval.Day, taskInfo.EarlyStart, Me.statusdate) + 1) / (DateDiff(DateInterval.Day, taskInfo.EarlyStart, taskInfo.EarlyFinish) + 1)
                Else
                    taskInfo.percentQ = 0
                End If

            End If

            ' This check runs for every status. The task is still imported, and only one warning
            ' is shown for the whole file.
            If taskInfo.EarlyStart > taskInfo.EarlyFinish Or taskInfo.latestart > taskInfo.latefinish Then
                If Not codeinformed Then
                    MsgBox("There are tasks or milestones that have a finish date before their start date or a late finish date before their late start date. Please validate the data in EVEngine to identify which tasks have problems.")
                    codeinformed = True
                End If
            End If

            ' taskID holds the row's proj_id here; a task whose project is not in PROJECT gets a
            ' new code group of its own.
            taskID = row.Getvalue("proj_id")

            If Not TaskCodeDict.ContainsKey(taskID) Then
                TaskCodeDict.Add(taskID, New Dictionary(Of String, PrimaveraTaskInformation))
            End If

            ' A repeated task_code within one project throws here.
            TaskCodeDict(taskID).Add(taskInfo.code, taskInfo)

            ' wbs_id must match a PROJWBS row; the task is added to that node and linked back to
            ' it.
            WBSInfo = WBSdict(row.Getvalue("wbs_id"))
            WBSInfo.tasks.Add(taskInfo)
            taskInfo.parentWBS = WBSInfo

            taskdict.Add(taskInfo.uid, taskInfo) 'why the uid, because the primavera code starts with an A, and the EVEngine code starts with a number.
        Next

        Try
            ' Unit abbreviations by unit_id, used for material and equipment resources; the table
            ' is optional.
            For Each row In PrimaveraData.getTable("UMEASURE").rows
                unitdict.Add(row.getvalue("unit_id"), row.getvalue("unit_abbrev"))
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try


        Try
            ' ACTVCODE must be loaded before TASKACTV, because each TASKACTV row resolves its code
            ' short name and description through these two dictionaries, and an id missing here
            ' makes that lookup throw.
            For Each row In PrimaveraData.getTable("ACTVCODE").rows
                activitycodedict.Add(row.getvalue("actv_code_id"), row.getvalue("short_name"))
                activitydescriptiondict.Add(row.getvalue("actv_code_id"), row.getvalue("actv_code_name"))
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        Try
            For Each row In PrimaveraData.getTable("TASKACTV").rows
                activitycodeinfo = New PrimaveraActivityCodes
                activitycodeinfo.TaskID = row.Getvalue("task_id")
                ' ActivityType holds the code type id, the same kind of id the dialog stored in
                ' the field choices.
                activitycodeinfo.ActivityType = row.getvalue("actv_code_type_id")
                activitycodeinfo.Code = activitycodedict(row.getvalue("actv_code_id"))
                activitycodeinfo.description = activitydescriptiondict(row.getvalue("actv_code_id"))
                acList.Add(activitycodeinfo)
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        Try
            ' Role short names and full names by role_id, used by assignments that carry a numeric
            ' role_id.
            For Each row In PrimaveraData.getTable("ROLES").rows
                roledict.Add(row.getvalue("role_id"), row.getvalue("role_short_name"))
                roledescriptinDict.Add(row.getvalue("role_id"), row.getvalue("role_name"))
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        Try
            ' Cost type names by cost_type_id, used by expenses that carry a numeric cost_type_id.
            For Each row In PrimaveraData.getTable("COSTTYPE").rows
                costTypedict.Add(row.getvalue("cost_type_id"), row.getvalue("cost_type"))
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        Try
            ' Unlike ReadOptions, every TASK user field is collected here regardless of data type,
            ' so money and other fields also pass the filter below.
            For Each row In PrimaveraData.getTable("UDFTYPE").rows
                If row.Getvalue("table_name") = "TASK" Then
                    udftextnames.Add(row.getvalue("udf_type_id"))
                End If
            Next
        Catch e As PrimaveraDatabaseMissingTableException
        End Try

        Try
            ' fk_id is matched later against task ids; values of user fields not defined on TASK
            ' are read but dropped.
            For Each row In PrimaveraData.getTable("UDFVALUE").rows
                activitycodeinfo = New PrimaveraActivityCodes
                activitycodeinfo.TaskID = row.getvalue("fk_id")
                activitycodeinfo.ActivityType = row.getvalue("udf_type_id")
                ' The chosen SP field takes its value from udf_number and every other field from
                ' udf_text; no description is set on user-field entries.
                If activitycodeinfo.ActivityType = SPField Then
                    activitycodeinfo.Code = row.getvalue("udf_number")
                Else
                    activitycodeinfo.Code = row.getvalue("udf_text")
                End If
                If udftextnames.Contains(activitycodeinfo.ActivityType) Then
                    acList.Add(activitycodeinfo)
                End If
            Next
        Catch e As PrimaveraDatabaseMissingTableException
        End Try

        Try
            For Each row In PrimaveraData.getTable("ACCOUNT").rows
                ' Rows with a non-numeric acct_id are skipped, and a blank parent_acct_id leaves
                ' parentid unset.
                If IsNumeric(row.getvalue("acct_id")) Then
                    accountInfo = New PrimaveraCostAccountInformation()
                    accountInfo.id = row.getvalue("acct_id")
                    accountInfo.code = row.getvalue("acct_short_name")
                    accountInfo.description = row.getvalue("acct_name")
                    If row.getvalue("parent_acct_id") <> "" Then
                        accountInfo.parentid = row.getvalue("parent_acct_id")
                    End If
                    costaccdict.Add(accountInfo.id, accountInfo)
                End If
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        ' Parents are linked only after all accounts are loaded, so a child may come before its
        ' parent in the table; a parent id that is not a loaded account makes the lookup throw.
        For Each accountInfo In costaccdict.Values
            If accountInfo.hasPArentTask Then
                accountInfo.parentCA = costaccdict(accountInfo.parentid)
            End If
        Next


        Try
            For Each row In PrimaveraData.getTable("PROJCOST").rows
                expenseInfo = New PrimaveraExpenseInformation()
                ' A numeric acct_id must name a loaded account; otherwise the expense keeps
                ' cost_name as its account code text.
                If IsNumeric(row.getvalue("acct_id")) Then
                    expenseInfo.CostAccount = costaccdict(row.getvalue("acct_id"))
                Else
                    expenseInfo.CostAccountCode = row.Getvalue("cost_name")
                End If
                ' task_id must be a known task; the expense is attached to it at the end of the
                ' loop.
                expenseInfo.parent = taskdict(row.Getvalue("task_id"))
                expenseInfo.qtyUnit = row.Getvalue("qty_name")
                expenseInfo.BAC = MyCDbl(row.Getvalue("target_cost"))
                expenseInfo.BAC2 = MyCDbl(row.Getvalue("target_cost"))
                ' EAC is actual plus remaining cost: act_cost 30 and remain_cost 70 give 100.
                expenseInfo.EAC = MyCDbl(row.Getvalue("act_cost")) + MyCDbl(row.Getvalue("remain_cost"))

                ' Front- and back-loaded spreads each set a flag; uniform and unknown load types
                ' set neither.
                Select Case row.Getvalue("cost_load_type")
                    Case "CL_Start"
                        expenseInfo.isEarlyCurve = True
                    Case "CL_End"
                        expenseInfo.isLateCurve = True
                    Case "CL_Uniform"
                        'we are good
                End Select

                ' Cost-based progress is the share of EAC already spent, so 30 of 100 gives 0.3;
                ' an EAC of zero counts as complete.
                If expenseInfo.isActive And (PercentCType = PrimeveraPercent.PercentTypes.Cost Or PercentCType = PrimeveraPercent.PercentTypes.Task And expenseInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Cost) Then
                    If expenseInfo.EAC = 0 Then
                        expenseInfo.percentC = 1
                    Else
                        expenseInfo.percentC = MyCDbl(row.Getvalue("act_cost")) / expenseInfo.EAC
                    End If
                End If
                If expenseInfo.isActive And (PercentWType = PrimeveraPercent.PercentTypes.Cost Or PercentWType = PrimeveraPercent.PercentTypes.Task And expenseInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Cost) Then
                    If expenseInfo.EAC = 0 Then
                        expenseInfo.percentW = 1
                    Else
                        expenseInfo.percentW = MyCDbl(row.Getvalue("act_cost")) / expenseInfo.EAC
                    End If
                End If
                If expenseInfo.isActive And (PercentQType = PrimeveraPercent.PercentTypes.Cost Or PercentQType = PrimeveraPercent.PercentTypes.Task And expenseInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Cost) Then
                    If expenseInfo.EAC = 0 Then
                        expenseInfo.percentQ = 1
                    Else
                        expenseInfo.percentQ = MyCDbl(row.Getvalue("act_cost")) / expenseInfo.EAC
                    End If
                End If

                ' Budget quantities come from target_qty, while the estimate in units is EAC
                ' divided by cost_per_qty: 100 at 4 per unit gives 25, and a zero or blank price
                ' gives 0. These lines must follow the EAC calculation above.
                expenseInfo.BACQ = (MyCDbl(row.getvalue("target_qty")))
                expenseInfo.BACQ2 = (MyCDbl(row.getvalue("target_qty")))
                If MyCDbl(row.getvalue("cost_per_qty")) = 0 Then
                    expenseInfo.EACQ = 0
                Else
                    expenseInfo.EACQ = expenseInfo.EAC / (MyCDbl(row.getvalue("cost_per_qty")))
                End If

                ' Unit-based Q progress converts actual cost to units with the same price and
                ' divides by EACQ: 30/4/25 = 0.3; a zero EACQ counts as complete.
                If expenseInfo.isActive And (PercentQType = PrimeveraPercent.PercentTypes.Units Or PercentQType = PrimeveraPercent.PercentTypes.Task And expenseInfo.PercentCalcType = PrimeveraPercent.PercentTypes.Units) Then
                    If expenseInfo.EACQ = 0 Then
                        expenseInfo.percentQ = 1
                    Else
                        expenseInfo.percentQ = MyCDbl(row.Getvalue("act_cost")) / MyCDbl(row.getvalue("cost_per_qty")) / expenseInfo.EACQ
                    End If
                End If

                ' Expenses carry no work hours, so all work measures are zero.
                expenseInfo.BACW = (0)
                expenseInfo.BACW2 = (0)
                expenseInfo.EACW = (0)

                ' A numeric cost_type_id must exist in COSTTYPE, or the lookup throws.
                If IsNumeric(row.Getvalue("cost_type_id")) Then
                    expenseInfo.CostType = costTypedict(row.getvalue("cost_type_id"))
                End If


                ' A CAField or OBSField of -1 means no text field was chosen for it.
                expenseInfo.haveTextCA = (CAField <> -1)
                expenseInfo.useCostAccount = useAccountCode
                expenseInfo.haveTextOBS = (OBSField <> -1)
                expenseInfo.useCostType = useRoles
                ' addExpense is called only after every measure on the expense is set.
                expenseInfo.parent.addExpense(expenseInfo)
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try


        'build up our resource code dictionary.

        Try
            ' Only values of the resource code category picked in the dialog are kept, keyed by
            ' their value id.
            For Each row In PrimaveraData.getTable("RCATVAL").rows
                If CLng(row.Getvalue("rsrc_catg_type_id")) = ResouceCodeField Then
                    ResourcecodesAssignDict.Add(row.Getvalue("rsrc_catg_id"), row.Getvalue("rsrc_catg_short_name"))
                End If
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        Try
            For Each row In PrimaveraData.getTable("RSRCRCAT").rows
                ' A resource gets a group only if its code link is in the chosen category and
                ' points at a kept value; a second link from the same resource to that category
                ' throws on Add.
                If CLng(row.Getvalue("rsrc_catg_type_id")) = ResouceCodeField And ResourcecodesAssignDict.ContainsKey(row.Getvalue("rsrc_catg_id")) Then
                    ResourcecodesDict.Add(row.Getvalue("rsrc_id"), ResourcecodesAssignDict(row.Getvalue("rsrc_catg_id")))
                End If
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        Try
            For Each row In PrimaveraData.getTable("RSRC").rows
                resourceInfo = New PrimaveraResourceInformation()
                resourceInfo.id = row.getvalue("rsrc_id")
                resourceInfo.code = row.getvalue("rsrc_short_name")
                resourceInfo.description = row.getvalue("rsrc_name")
                ' Material and equipment are quantity resources that take their unit from UMEASURE
                ' when unit_id is set, and that id must exist there; labor uses hours. Any other
                ' type throws EVEImporterInvalidDataException, which the missing-table catch does
                ' not handle, so it ends ReadData.
                Select Case row.getvalue("rsrc_type")
                    Case "RT_Mat", "RT_Equip"
                        resourceInfo.isMaterial = True
                        resourceInfo.isLabor = False
                        'get the quantity units
                        Dim unittest As String
                        unittest = row.getvalue("unit_id")
                        If unittest <> "" Then
                            resourceInfo.qtyUnits = unitdict(row.getvalue("unit_id"))
                        End If
                    Case "RT_Labor"
                        resourceInfo.isLabor = True
                        resourceInfo.isMaterial = False
                        resourceInfo.qtyUnits = "Hours"
                    Case Else
                        Throw New EVEImporterInvalidDataException("Unknown resource type """ + row.getvalue("rsrc_type") + """")
                End Select

                ' The overtime multiplier is read only when ot_flag is Y; otherwise the resource
                ' keeps its default.
                If Trim(row.getvalue("ot_flag")) = "Y" Then
                    resourceInfo.OvertimeAllowed = True
                    resourceInfo.OvertimeMultiplier = MyCDbl(row.getvalue("ot_factor"))

                End If

                ' Labor maps to Work, and both material and equipment map to Qty.
                Select Case row.getvalue("rsrc_type")
                    Case "RT_Mat"
                        resourceInfo.type = ResourceType.Qty
                    Case "RT_Equip"
                        resourceInfo.type = ResourceType.Qty
                    Case "RT_Labor"
                        resourceInfo.type = ResourceType.Work
                    Case Else
                        Throw New EVEImporterInvalidDataException("Unknown resource type """ + row.getvalue("rsrc_type") + """")
                End Select

                ' Resources with no code value in the chosen category keep their default group.
                If ResourcecodesDict.ContainsKey(resourceInfo.id) Then
                    resourceInfo.group = ResourcecodesDict(resourceInfo.id)
                End If

                resourcedict.Add(resourceInfo.id, resourceInfo)
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        Try
            ' Each rate row for a known resource overwrites QtyRate, so the last row for that
            ' resource in the table is the one kept; rates of unknown resources are ignored.
            For Each row In PrimaveraData.getTable("RSRCRATE").rows
                If resourcedict.ContainsKey(row.Getvalue("rsrc_id")) Then
                    resourceInfo = resourcedict(row.Getvalue("rsrc_id"))
                    resourceInfo.QtyRate = MyCDbl(row.getvalue("cost_per_qty"))
                End If
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        ' Code entries for unknown task ids are skipped. Each entry is tested against every chosen
        ' field, so a type id chosen for two fields fills both.
        For Each activitycodeinfo In acList
            If taskdict.ContainsKey(activitycodeinfo.TaskID) Then
                taskInfo = taskdict(activitycodeinfo.TaskID)

                ' CA, OBS, stage, area and the two user fields also register the code and its
                ' description with the data input, once for each matching entry.
                If activitycodeinfo.ActivityType = CAField Then
                    taskInfo.CA = activitycodeinfo.Code
                    dataInput.AddCADefinition(activitycodeinfo.Code, activitycodeinfo.description)
                End If

                If activitycodeinfo.ActivityType = OBSField Then
                    taskInfo.OBS = activitycodeinfo.Code
                    dataInput.AddOBSDefinition(activitycodeinfo.Code, activitycodeinfo.description)
                End If

                If activitycodeinfo.ActivityType = StageField Then
                    taskInfo.stage = activitycodeinfo.Code
                    dataInput.AddStageDefinition(activitycodeinfo.Code, activitycodeinfo.description)
                End If

                If activitycodeinfo.ActivityType = AreaField Then
                    taskInfo.area = activitycodeinfo.Code
                    dataInput.AddAreaDefinition(activitycodeinfo.Code, activitycodeinfo.description)
                End If

                If activitycodeinfo.ActivityType = UserDefined1Field Then
                    taskInfo.UserDefined1 = activitycodeinfo.Code
                    dataInput.AddUser1Definition(activitycodeinfo.Code, activitycodeinfo.description)
                End If

                If activitycodeinfo.ActivityType = UserDefined2Field Then
                    taskInfo.UserDefined2 = activitycodeinfo.Code
                    dataInput.AddUser2Definition(activitycodeinfo.Code, activitycodeinfo.description)
                End If

                ' Profile and SP values are stored on the task only, and no definition is sent for
                ' them.
                If activitycodeinfo.ActivityType = ProfileField Then
                    taskInfo.profile = activitycodeinfo.Code
                End If
                If activitycodeinfo.ActivityType = SPField Then
                    ' A blank SP value leaves SP untouched rather than setting it to zero.
                    If activitycodeinfo.Code <> "" Then
                        taskInfo.SP = MyCDbl(activitycodeinfo.Code)
                    End If
                End If

            End If
        Next

        Dim assignmentinfo As PrimaveraAssignmentInformation
        Dim rate As Double


        Try
            For Each row In PrimaveraData.getTable("TASKRSRC").rows
                assignmentinfo = New PrimaveraAssignmentInformation()

                ' A blank rsrc_id gets a placeholder labor resource named Missing with multiplier
                ' 1, so the code below always has a resource; a nonblank id must exist in RSRC.
                If Trim(row.Getvalue("rsrc_id")) <> "" Then
                    assignmentinfo.resource = resourcedict(row.Getvalue("rsrc_id"))
                Else
                    assignmentinfo.resource = New PrimaveraResourceInformation()
                    assignmentinfo.resource.code = "Missing"
                    assignmentinfo.resource.description = "Missing"
                    assignmentinfo.resource.OvertimeMultiplier = 1
                    assignmentinfo.resource.isLabor = True

                End If
                ' task_id must be a known task; the assignment is attached to it at the end of the
                ' loop.
                assignmentinfo.parent = taskdict(row.Getvalue("task_id"))

                'figure out the overtime factor to use for the calculations.
                'if the factor is defined at the assignment level then we will use it.
                'otherwise if the resource is set to allow overtime then we will use the overtime factor at the resource level
                'otherwise we will use a default of 1?
                assignmentinfo.overtimeFactor = MyCDbl(row.Getvalue("ot_factor"))
                ' An ot_factor that is blank or 0 on the assignment falls back to the resource's
                ' multiplier, which for a resource without ot_flag Y is its default.
                If assignmentinfo.overtimeFactor = 0 Then
                    'hmmm, what is the best way to handle this situation where the overtime rate is not set?
                    assignmentinfo.overtimeFactor = assignmentinfo.resource.OvertimeMultiplier
                End If

                ' Linked rows derive cost from quantity times a rate: target_qty 10 at rate 50
                ' gives BAC 500, act_reg_qty 4 gives 200, remain_qty 6 gives 300, and act_ot_qty 2
                ' with factor 1.5 gives 150 when the resource allows overtime.
                If LCase(row.Getvalue("cost_qty_link_flag")) = "y" Then
                    'cost and quantity are linked so we will need to workout what quantity rate to use 
                    If Trim(row.Getvalue("cost_per_qty_source_type")) = "ST_Rsrc" Then
                        'we should be using the qty_per_hour price from the resource
                        rate = assignmentinfo.resource.QtyRate
                    Else
                        'and we should be using the cost_per_qty value on the TASKRSRC
                        rate = MyCDbl(row.Getvalue("cost_per_qty"))
                    End If
                    assignmentinfo.BAC = (MyCDbl(row.getvalue("target_qty")) * rate)
                    assignmentinfo.BAC2 = (MyCDbl(row.getvalue("target_qty")) * rate)
                    assignmentinfo.ActualRegularCost = MyCDbl(row.Getvalue("act_reg_qty")) * rate
                    assignmentinfo.RemainingCost = MyCDbl(row.Getvalue("remain_qty")) * rate
                    If assignmentinfo.resource.OvertimeAllowed Then
                        assignmentinfo.ActualOvertimeCost = MyCDbl(row.Getvalue("act_ot_qty")) * assignmentinfo.overtimeFactor * rate
                    Else
                        assignmentinfo.ActualOvertimeCost = 0
                    End If
                Else
                    'costs only.


                    assignmentinfo.BAC = (MyCDbl(row.getvalue("target_cost")))
                    assignmentinfo.BAC2 = (MyCDbl(row.getvalue("target_cost")))
                    ' Unlinked rows take costs as stored, including overtime cost, whatever the
                    ' resource's ot_flag.
                    assignmentinfo.ActualRegularCost = (MyCDbl(row.getvalue("act_reg_cost")))
                    assignmentinfo.RemainingCost = (MyCDbl(row.getvalue("remain_cost")))
                    assignmentinfo.ActualOvertimeCost = (MyCDbl(row.getvalue("act_ot_cost")))
                End If
                'MS Project does not lock the cost field when it is calculated like Primavera.  So even though the spreadsheet is very marginal
                'we can assume that the EAC for the assignments can be anywhere between the ETC and BAC, which is where MS Project may just put it.
                assignmentinfo.EAC = assignmentinfo.ActualOvertimeCost + assignmentinfo.ActualRegularCost + assignmentinfo.RemainingCost

                ' With the example above, EAC is 150+200+300 = 650 and cost progress is
                ' (150+200)/650, about 0.54; an EAC of zero counts as complete.
                If assignmentinfo.isActive And (PercentCType = PrimeveraPercent.PercentTypes.Cost Or PercentCType = PrimeveraPercent.PercentTypes.Task And assignmentinfo.PercentCalcType = PrimeveraPercent.PercentTypes.Cost) Then
                    If assignmentinfo.EAC = 0 Then
                        assignmentinfo.percentC = 1
                    Else
                        assignmentinfo.percentC = (assignmentinfo.ActualOvertimeCost + assignmentinfo.ActualRegularCost) / assignmentinfo.EAC
                    End If
                End If

                If assignmentinfo.isActive And (PercentWType = PrimeveraPercent.PercentTypes.Cost Or PercentWType = PrimeveraPercent.PercentTypes.Task And assignmentinfo.PercentCalcType = PrimeveraPercent.PercentTypes.Cost) Then
                    If assignmentinfo.EAC = 0 Then
                        assignmentinfo.percentW = 1
                    Else
                        assignmentinfo.percentW = (assignmentinfo.ActualOvertimeCost + assignmentinfo.ActualRegularCost) / assignmentinfo.EAC
                    End If
                End If

                If assignmentinfo.isActive And (PercentQType = PrimeveraPercent.PercentTypes.Cost Or PercentQType = PrimeveraPercent.PercentTypes.Task And assignmentinfo.PercentCalcType = PrimeveraPercent.PercentTypes.Cost) Then
                    If assignmentinfo.EAC = 0 Then
                        assignmentinfo.percentQ = 1
                    Else
                        assignmentinfo.percentQ = (assignmentinfo.ActualOvertimeCost + assignmentinfo.ActualRegularCost) / assignmentinfo.EAC
                    End If
                End If


                ' Labor, including the Missing placeholder, measures work in target_qty hours,
                ' while material and equipment measure quantity; each branch sets the other
                ' measure to zero, so an assignment fills only one of the two.
                If assignmentinfo.resource Is Nothing OrElse assignmentinfo.resource.isLabor Then

                    assignmentinfo.BACW = (MyCDbl(row.getvalue("target_qty")))
                    assignmentinfo.BACW2 = (MyCDbl(row.getvalue("target_qty")))
                    ' The EAC for work is the sum of all the work (actual regular time, actual overtime and remaining time)
                    assignmentinfo.EACW = (MyCDbl(row.getvalue("act_ot_qty")) + MyCDbl(row.getvalue("act_reg_qty")) + MyCDbl(row.getvalue("remain_qty")))

                    ' Work progress is actual overtime plus regular hours over EACW: 2+4 of 12
                    ' gives 0.5, and a zero EACW counts as complete.
                    If assignmentinfo.isActive And (PercentWType = PrimeveraPercent.PercentTypes.Units Or PercentWType = PrimeveraPercent.PercentTypes.Task And assignmentinfo.PercentCalcType = PrimeveraPercent.PercentTypes.Units) Then
                        If assignmentinfo.EACW = 0 Then
                            assignmentinfo.percentW = 1
                        Else
                            assignmentinfo.percentW = (MyCDbl(row.Getvalue("act_ot_qty")) + MyCDbl(row.Getvalue("act_reg_qty"))) / assignmentinfo.EACW
                        End If
                    End If

                    assignmentinfo.BACQ = (0)
                    assignmentinfo.BACQ2 = (0)
                    assignmentinfo.EACQ = (0)

                ElseIf assignmentinfo.resource.isMaterial Then

                    assignmentinfo.BACQ = (MyCDbl(row.getvalue("target_qty")))
                    assignmentinfo.BACQ2 = (MyCDbl(row.getvalue("target_qty")))
                    ' The EAC for material is the sum of all the material (actual regular time, actual overtime and remaining time)
                    assignmentinfo.EACQ = (MyCDbl(row.getvalue("act_ot_qty")) + MyCDbl(row.getvalue("act_reg_qty")) + MyCDbl(row.getvalue("remain_qty")))

                    ' Quantity progress follows the same rule on units, using EACQ as the whole.
                    If assignmentinfo.isActive And (PercentQType = PrimeveraPercent.PercentTypes.Units Or PercentQType = PrimeveraPercent.PercentTypes.Task And assignmentinfo.PercentCalcType = PrimeveraPercent.PercentTypes.Units) Then
                        If assignmentinfo.EACQ = 0 Then
                            assignmentinfo.percentQ = 1
                        Else
                            assignmentinfo.percentQ = (MyCDbl(row.Getvalue("act_ot_qty")) + MyCDbl(row.Getvalue("act_reg_qty"))) / assignmentinfo.EACQ
                        End If
                    End If


                    assignmentinfo.BACW = (0)
                    assignmentinfo.BACW2 = (0)
                    assignmentinfo.EACW = (0)

                End If
                ' Numeric account and role ids must exist in ACCOUNT and ROLES, or the lookup
                ' throws.
                If IsNumeric(row.getvalue("acct_id")) Then
                    assignmentinfo.costAccount = costaccdict(row.getvalue("acct_id"))
                End If

                If IsNumeric(row.getvalue("role_id")) Then
                    assignmentinfo.role = roledict(row.getvalue("role_id"))
                    assignmentinfo.roleDescription = roledescriptinDict(row.getvalue("role_id"))
                End If

                assignmentinfo.haveTextCA = (CAField <> -1)
                assignmentinfo.useCostAccount = useAccountCode
                assignmentinfo.haveTextOBS = (OBSField <> -1)
                assignmentinfo.useRole = useRoles
                ' addAssignment is called only after costs, measures, account and role are set.
                assignmentinfo.parent.addAssignment(assignmentinfo)
            Next
        Catch e As PrimaveraDatabaseMissingTableException

        End Try

        ' Only projects with an entry in BaselineProjectList are merged and sent on; the others
        ' are built but not handed to the data input.
        For Each pinfo In projectDict.Values
            If BaselineProjectList.ContainsKey(pinfo.projectID) Then
                ' TaskCodeDict has an entry for every project read from PROJECT, so a project
                ' with no TASK rows simply has no tasks to merge.
                For Each taskInfo In TaskCodeDict(pinfo.projectID).Values
                    ' A baseline project id of -1, or a task code absent from the baseline
                    ' project, merges Nothing; otherwise the baseline task with the same code is
                    ' passed with this project's date choice. The baseline project must have a
                    ' TaskCodeDict entry, which holds for any project in PROJECT.
                    If BaselineProjectList(pinfo.projectID) <> -1 Then
                        If TaskCodeDict(BaselineProjectList(pinfo.projectID)).ContainsKey(taskInfo.code) Then
                            taskInfo.MergeBaseline(TaskCodeDict(BaselineProjectList(pinfo.projectID))(taskInfo.code), BaselineField(pinfo.projectID))
                        Else
                            taskInfo.MergeBaseline(Nothing, BaselineField(pinfo.projectID))
                        End If
                    Else
                        taskInfo.MergeBaseline(Nothing, BaselineField(pinfo.projectID))
                    End If
                Next

                For Each taskInfo In TaskCodeDict(pinfo.projectID).Values
                    ' Baseline2ProjectList, BaselineField and Baseline2Field are indexed without a
                    ' check, so each needs an entry for every project in BaselineProjectList.
                    If Baseline2ProjectList(pinfo.projectID) <> -1 Then
                        If TaskCodeDict(Baseline2ProjectList(pinfo.projectID)).ContainsKey(taskInfo.code) Then
                            taskInfo.MergeBaseline2(TaskCodeDict(Baseline2ProjectList(pinfo.projectID))(taskInfo.code), Baseline2Field(pinfo.projectID))
                        Else
                            taskInfo.MergeBaseline2(Nothing, Baseline2Field(pinfo.projectID))
                        End If
                    Else

                        taskInfo.MergeBaseline2(Nothing, Baseline2Field(pinfo.projectID))
                    End If
                Next

                ' addData runs after both merges, so the project's tasks carry their baseline
                ' values when handed over.
                pinfo.addData(dataInput)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Blank or whitespace text counts as 0; anything else goes through CDbl, which follows the
    ''' current culture and throws on non-numeric text.
    ''' </summary>
    Private Function MyCDbl(ByVal value As String) As Double
        If Trim(value) = "" Then
            Return 0
        Else
            Return CDbl(value)
        End If
    End Function

    ''' <summary>
    ''' Nothing is released here: ReadTables already closed the parser, and the parsed tables stay
    ''' in PrimaveraData.
    ''' </summary>
    Public Sub CloseFile() Implements IEveFileBasedImporter.CloseFile


    End Sub
End Class
