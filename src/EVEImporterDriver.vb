''' <summary>
''' Loads the existing rows of an evefile data sheet into an in-memory column-by-row array, merges
''' project lines delivered through IEveDataInput into it, and writes the whole array back to the
''' sheet in Finish. SetImportStrategy has to come first, since it moves currentrow past the loaded
''' rows and, for updates, indexes them by project and UID; SetManualRollup decides whether parent
''' rows collect totals. Each AddProjectLine purges or resets that project's old rows on first
''' sight, then either appends the line and rolls it into its ancestors or adds its values to
''' matching loaded rows.
''' </summary>
Friend Class EVEImporterDriver
    Implements IEveDataInput


    ''' <summary>
    ''' Workbook wrapper that supplies the data sheet, its first data line and first empty line, and
    ''' receives the status date.
    ''' </summary>
    Private datafile As evefile

    ''' <summary>
    ''' Index of the next free row in ImportDataX once a strategy is set, and so also the number of
    ''' rows Finish writes back; updateDateData borrows it as its loop row and restores it
    ''' afterwards.
    ''' </summary>
    Private currentrow As Integer = -1
    Private lastlevel As Integer = -1

    ''' <summary>
    ''' Distinct non-blank codes seen in the added lines, one list per code column; Finish registers
    ''' each with the OBSCollection container for that field type.
    ''' </summary>
    Private CAlist As List(Of String) = New List(Of String)
    Private OBSlist As List(Of String) = New List(Of String)
    Private ResourceList As List(Of String) = New List(Of String)
    Private StageList As List(Of String) = New List(Of String)
    Private AreaList As List(Of String) = New List(Of String)
    Private User1List As List(Of String) = New List(Of String)
    Private User2List As List(Of String) = New List(Of String)
    Private ProjectList As List(Of String) = New List(Of String)

    ''' <summary>
    ''' Descriptions keyed by code as supplied through the definition methods; the first description
    ''' for a code wins and later ones are ignored.
    ''' </summary>
    Private CADefinitions As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private OBSDefinitions As Dictionary(Of String, String) = New Dictionary(Of String, String)
    ''' <summary>
    ''' Resource definitions keep type, group and unit as well as the description, so they need
    ''' their own detail class.
    ''' </summary>
    Private ResourceDefinitions As Dictionary(Of String, ResourceDetails) = New Dictionary(Of String, ResourceDetails)
    Private StageDefinitions As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private AreaDefinitions As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private User1Definitions As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private User2Definitions As Dictionary(Of String, String) = New Dictionary(Of String, String)

    Private ProjectDefinitions As Dictionary(Of String, String) = New Dictionary(Of String, String)


    ''' <summary>
    ''' When the update dialog sets this, rows are matched on resource as well as project and UID,
    ''' so a task split over several resource rows updates each resource row separately.
    ''' </summary>
    Private matchResource As Boolean

    ''' <summary>
    ''' Working copy of the sheet indexed (column, row), both zero-based, 43 columns wide; columns
    ''' come first so ReDim Preserve can grow the row dimension, the only one it may resize. Columns
    ''' used: 0 project, 1 UID, 2 outline, 3 summary, 4 description, 5-6 start/finish, 7-8 baseline,
    ''' 9-10 baseline 2, 11-12 late dates, 13 cost percent, 14-17 BAC/BAC2/EAC/SP, 18 cost variance,
    ''' 20 work percent, 21-23 BACW/BACW2/EACW, 24 work variance, 25 qty percent, 26-28
    ''' BACQ/BACQ2/EACQ, 29 qty variance, 30 unit, 31 variance type, 32-39 codes, 41 profile.
    ''' </summary>
    Dim ImportDataX(,) As Object

    ''' <summary>
    ''' Row indices of the current outline path while appending, deepest on top; stays Nothing
    ''' unless SetManualRollup enables some rollup.
    ''' </summary>
    Dim parentRowsStack As Stack(Of Integer)

    ''' <summary>
    ''' Outline level of the last appended line; it starts at 0, so the first appended line must be
    ''' level 1 when rollup is on.
    ''' </summary>
    Private previouslevel As Integer


    Private abort As Boolean
    ''' <summary>
    ''' Records that the status date was handled, either written to the file or deliberately
    ''' skipped.
    ''' </summary>
    Private statusDateSet As Boolean
    Private finished As Boolean

    ''' <summary>
    ''' Built by PreloadDataForUpdate: the lower-cased key of project, UID and optionally resource,
    ''' mapped to every loaded row carrying that key, so duplicate keys keep all their rows.
    ''' </summary>
    Private RowsByUID As Dictionary(Of String, List(Of Integer))
    ''' <summary>
    ''' Per lower-cased project, maps a loaded row index to its parent row index; filled by
    ''' purgeProjectRows only in update mode with rollup, and root rows have no entry.
    ''' </summary>
    Private HeirachyByProject As Dictionary(Of String, Dictionary(Of Integer, Integer)) = New Dictionary(Of String, Dictionary(Of Integer, Integer))

    ''' <summary>
    ''' Ancestor rows whose dates have already been set by a rollup: the first child copies its
    ''' dates in, later children only widen the range.
    ''' </summary>
    Private RowHasValidDate As LinkedList(Of Integer) = New LinkedList(Of Integer)

    ''' <summary>
    ''' True only once PreloadDataForUpdate has run; it switches AddProjectLine from appending to
    ''' updating loaded rows and makes each rollup honour the per-field choices from the dialog.
    ''' </summary>
    Private UpdateDate As Boolean
    Private ESF, LSF, BS, BF, BS2, BF2, pctcomp, BACx, BAC2x, EACx, SPx, BACWx, BACW2x, EACWx, BACQx, BACQ2x, EACQx As Boolean 'Data Fields to update

    Private Baseline2 As Boolean
    ''' <summary>
    ''' Set by the estimates strategy: lines are appended without purging the project's loaded rows,
    ''' as outline 1 non-summary rows with no dates or percents.
    ''' </summary>
    Private EstiamteOnly As Boolean
    ''' <summary>
    ''' Cleared in update mode when no start/finish, late, EAC or percent field is chosen, so
    ''' SetStatusDate then leaves the file's status date alone.
    ''' </summary>
    Private updatestatusdate As Boolean = True

    ''' <summary>
    ''' Lower-cased, trimmed project names already handled by purgeProjectRows, so each project is
    ''' purged once per import.
    ''' </summary>
    Private seenProjects As System.Collections.Specialized.StringCollection = New System.Collections.Specialized.StringCollection

    ''' <summary>
    ''' Holds a resource definition until Finish copies it onto the matching ResourceInfo.
    ''' </summary>
    Private Class ResourceDetails
        Public Description As String
        Public type As ResourceType
        Public group As String
        Public unit As String
    End Class


    ''' <summary>
    ''' Defaults for an importer with no file: every rollup flag off and no parent stack until
    ''' SetManualRollup is called.
    ''' </summary>
    Sub New()
        datafile = Nothing
        currentrow = 0
        previouslevel = 0

        currentrow = 0
        parentRowsStack = Nothing
        rollupBAC = False
        rollupEAC = False
        rollupSP = False
        rollupBACW = False
        rollupEACW = False
        rollupBACQ = False
        rollupEACQ = False
        statusDateSet = False
        abort = False
        finished = False

    End Sub

    ''' <summary>
    ''' Reads the whole data block in one COM call rather than cell by cell, then copies it into the
    ''' zero-based column-first layout of ImportDataX.
    ''' </summary>
    Friend Sub New(ByVal myFile As evefile)
        Me.New()
        datafile = myFile
        currentrow = datafile.GetFirstDataLine()
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet
        Dim col, row As Integer
        Dim data(,) As Object
        ' lastrow is the last filled data line; when it lies before the first data line the sheet
        ' has no rows, and an array of 43 columns and zero rows is used, so UBound(ImportDataX, 2)
        ' is -1 and later row counts come out as 0.
        Dim lastrow As Integer = datafile.GetFirstEmptyDataLine() - 1
        ws = datafile.datasheet
        If lastrow < currentrow Then
            ImportDataX = New Object(42, -1) {}
            Return
        End If

        ' Range.Value returns a 1-based (row, column) array; the loops use LBound and UBound
        ' instead of assuming the base, so three sheet rows give data(1..3, 1..43) and
        ' ImportDataX(0..42, 0..2).
        data = ws.Range(ws.Cells(currentrow, 1), ws.Cells(lastrow, 43)).Value
        ImportDataX = New Object(42, UBound(data, 1) - LBound(data, 1)) {}
        row = 0
        For r = LBound(data, 1) To UBound(data, 1)
            col = 0
            For c = LBound(data, 2) To UBound(data, 2)
                ImportDataX(col, row) = data(r, c)
                col = col + 1
            Next
            row = row + 1
        Next

        ' The eight code columns, WBS through user 2, are stripped of apostrophes and trimmed so
        ' that key matching and code lists compare bare values; Finish applies Utils.addApostrophe
        ' to them again before writing.
        For row = 0 To UBound(ImportDataX, 2)
            If ImportDataX(32, row) IsNot Nothing Then ImportDataX(32, row) = Trim(Utils.stripApostrophy(ImportDataX(32, row).ToString))
            If ImportDataX(33, row) IsNot Nothing Then ImportDataX(33, row) = Trim(Utils.stripApostrophy(ImportDataX(33, row).ToString))
            If ImportDataX(34, row) IsNot Nothing Then ImportDataX(34, row) = Trim(Utils.stripApostrophy(ImportDataX(34, row).ToString))
            If ImportDataX(35, row) IsNot Nothing Then ImportDataX(35, row) = Trim(Utils.stripApostrophy(ImportDataX(35, row).ToString))
            If ImportDataX(36, row) IsNot Nothing Then ImportDataX(36, row) = Trim(Utils.stripApostrophy(ImportDataX(36, row).ToString))
            If ImportDataX(37, row) IsNot Nothing Then ImportDataX(37, row) = Trim(Utils.stripApostrophy(ImportDataX(37, row).ToString))
            If ImportDataX(38, row) IsNot Nothing Then ImportDataX(38, row) = Trim(Utils.stripApostrophy(ImportDataX(38, row).ToString))
            If ImportDataX(39, row) IsNot Nothing Then ImportDataX(39, row) = Trim(Utils.stripApostrophy(ImportDataX(39, row).ToString))
        Next

        ' Stays 0 until SetImportStrategy moves it past the loaded rows.
        currentrow = 0
    End Sub

    ''' <summary>
    ''' Marks the status date as handled without touching the file.
    ''' </summary>
    Public Sub NoStatusDate() Implements IEveDataInput.NoStatusDate
        statusDateSet = True
    End Sub

    ''' <summary>
    ''' Writes the status date to the file only when the chosen update fields depend on it;
    ''' otherwise it behaves like NoStatusDate.
    ''' </summary>
    Public Sub SetStatusDate(ByVal Statusdate As Date) Implements IEveDataInput.SetStatusDate
        If Not updatestatusdate Then
            NoStatusDate()
            Return
        End If
        statusDateSet = True
        datafile.SetStatusDate(Statusdate)
    End Sub

    ''' <summary>
    ''' Indexes every loaded row by lower-cased, trimmed project and UID, plus resource when
    ''' matchResource is set, joined with ~*~*; project ' Alpha' with UID 'T1' gives 'alpha~*~*t1'.
    ''' matchResource must be set first because updateDateData rebuilds keys the same way. A row
    ''' with no UID aborts the update; the message adds 2 to the zero-based index, matching Finish
    ''' writing data from sheet row 2.
    ''' </summary>
    Private Sub PreloadDataForUpdate()
        UpdateDate = True
        RowsByUID = New Dictionary(Of String, List(Of Integer))
        Dim row As Integer
        Dim key As String
        Dim project As String
        Dim UID As String
        Dim resource As String
        Dim Rows As List(Of Integer)
        For row = LBound(ImportDataX, 2) To UBound(ImportDataX, 2)
            If ImportDataX(1, row) Is Nothing Then Throw New EVEImporterErrorException("The existing data does not have a UID in row " & CStr(row + 2))

            UID = ImportDataX(1, row).ToString

            ' A missing project becomes an empty string, so rows without one still form a key.
            If ImportDataX(0, row) Is Nothing Then
                project = ""
            Else
                project = ImportDataX(0, row).ToString
            End If

            If ImportDataX(35, row) Is Nothing Then
                resource = ""
            Else
                resource = ImportDataX(35, row).ToString
            End If

            key = LCase(Trim(project)) & "~*~*" & LCase(Trim(UID))
            If matchResource Then key = key & "~*~*" & LCase(Trim(resource))
            If RowsByUID.ContainsKey(key) = False Then
                Rows = New List(Of Integer)
                RowsByUID.Add(key, Rows)
            Else
                Rows = RowsByUID.Item(key)
            End If
            Rows.Add(row)

        Next

    End Sub
    Public Sub AddCADefinition(ByVal CA As String, ByVal description As String) Implements IEveDataInput.AddCADefinition
        AddDescription(CA, description, CADefinitions)
    End Sub

    Public Sub AddOBSDefinition(ByVal OBS As String, ByVal description As String) Implements IEveDataInput.AddOBSDefinition
        AddDescription(OBS, description, OBSDefinitions)
    End Sub

    ''' <summary>
    ''' Like AddDescription, keeps the first definition for a resource and ignores repeats.
    ''' </summary>
    Public Sub AddResourceDefinition(ByVal Resource As String, ByVal description As String, ByVal type As ResourceType, ByVal group As String, ByVal Unit As String) Implements IEveDataInput.AddResourceDefinition

        If ResourceDefinitions.ContainsKey(Resource) Then Return
        Dim details As New ResourceDetails
        details.Description = description
        details.group = group
        details.type = type
        details.unit = Unit
        ResourceDefinitions.Add(Resource, details)
    End Sub

    Public Sub AddStageDefinition(ByVal Stage As String, ByVal description As String) Implements IEveDataInput.AddStageDefinition
        AddDescription(Stage, description, StageDefinitions)
    End Sub

    Public Sub AddAreaDefinition(ByVal Area As String, ByVal description As String) Implements IEveDataInput.AddAreaDefinition
        AddDescription(Area, description, AreaDefinitions)
    End Sub

    Public Sub AddUser1Definition(ByVal User1 As String, ByVal description As String) Implements IEveDataInput.AddUser1Definition
        AddDescription(User1, description, User1Definitions)
    End Sub

    Public Sub AddUser2Definition(ByVal User2 As String, ByVal description As String) Implements IEveDataInput.AddUser2Definition
        AddDescription(User2, description, User2Definitions)
    End Sub

    ''' <summary>
    ''' Keys compare case-sensitively here, so codes differing only in case are stored separately.
    ''' </summary>
    Private Sub AddDescription(ByVal Value As String, ByVal Description As String, ByVal List As Dictionary(Of String, String))
        If List.ContainsKey(Value) Then Return
        List.Add(Value, Description)
    End Sub


    ''' <summary>
    ''' ImportEstimates is folded into Import with EstiamteOnly set, and both append after the
    ''' loaded rows. UpdateData instead asks the user through the ImportDataType dialog which fields
    ''' to overwrite, then indexes the loaded rows. Any other strategy throws.
    ''' </summary>
    Public Sub SetImportStrategy(ByVal stratergy As ImportStrategy) Implements IEveDataInput.SetImportStrategy
        If stratergy = ImportStrategy.ImportEstimates Then
            EstiamteOnly = True
            stratergy = ImportStrategy.Import
        End If
        If stratergy = ImportStrategy.Import Then
            currentrow = UBound(ImportDataX, 2) + 1
        ElseIf stratergy = ImportStrategy.UpdateData Then
            Dim Values As New ImportDataType
            Values.ShowDialog()
            ESF = Values.ESF
            LSF = Values.LSF
            BS = Values.BS
            BF = Values.BF
            BS2 = Values.BS2
            BF2 = Values.BF2

            BACx = Values.BAC
            BACWx = Values.BACW
            BACQx = Values.BACQ
            EACx = Values.EAC
            EACWx = Values.EACW
            EACQx = Values.EACQ
            BAC2x = Values.BAC2
            BACW2x = Values.BACW2
            BACQ2x = Values.BACQ2
            SPx = Values.SP
            pctcomp = Values.pctComp
            matchResource = Values.MatchByResource
            Values.Dispose()

            ' The status date is only written when a field that depends on it is being updated.
            updatestatusdate = ESF Or LSF Or EACx Or EACQx Or EACWx Or pctcomp

            ' Update mode never appends, but currentrow still marks the end of the loaded rows, so
            ' purgeProjectRows scans them all and Finish writes them all back.
            currentrow = UBound(ImportDataX, 2) + 1

            ' Runs after matchResource is read from the dialog, since the key built there must
            ' match the one updateDateData builds.
            PreloadDataForUpdate()

        Else
            Throw New ApplicationException("Unable to set replacement stratergy")
        End If

    End Sub

    ''' <summary>
    ''' Only records the request in abort.
    ''' </summary>
    Public Sub AbortImport() Implements IEveDataInput.AbortImport
        abort = True
    End Sub

    ''' <summary>
    ''' Completes the import: pushes parent percents down to SP rows, registers codes with their
    ''' descriptions, restores the code columns' formatting, and replaces the sheet's data rows with
    ''' the first currentrow rows of ImportDataX.
    ''' </summary>
    Public Sub Finish() Implements IEveDataInput.Finish
        ' Each SP row registered in SPParents takes its parent's cost percent complete, read after
        ' all rollups have set that parent's value.
        If RolldownSPPercent Then
            For Each spRow As Integer In SPParents.Keys
                ImportDataX(13, spRow) = ImportDataX(13, SPParents.Item(spRow))
            Next
        End If

        ' OBSCollection is initialised against the data file with continueOnError before any
        ' container is asked for code details.
        Dim opts As New CalculationOptions
        opts.continueOnError = True
        OBSCollection.init(datafile, opts)

        If CAlist.Count > 0 Then addFields(CAfieldType.CA, CAlist, CADefinitions)
        If OBSlist.Count > 0 Then addFields(CAfieldType.OBS, OBSlist, OBSDefinitions)
        If ResourceList.Count > 0 Then addResourceFields(CAfieldType.Resource, ResourceList, ResourceDefinitions)

        If AreaList.Count > 0 Then addFields(CAfieldType.Area, AreaList, AreaDefinitions)
        If StageList.Count > 0 Then addFields(CAfieldType.Stage, StageList, StageDefinitions)

        If User1List.Count > 0 Then addFields(CAfieldType.User1, User1List, User1Definitions)
        If User2List.Count > 0 Then addFields(CAfieldType.User2, User2List, User2Definitions)
        If ProjectList.Count > 0 Then addFields(CAfieldType.Project, ProjectList, ProjectDefinitions)

        ' Only rows in use are touched; entries past currentrow are spare capacity from the
        ' 1000-row growth in AddProjectLine.
        For r = 0 To currentrow - 1
            If ImportDataX(32, r) IsNot Nothing Then ImportDataX(32, r) = Utils.addApostrophe(Trim(ImportDataX(32, r).ToString))
            If ImportDataX(33, r) IsNot Nothing Then ImportDataX(33, r) = Utils.addApostrophe(Trim(ImportDataX(33, r).ToString))
            If ImportDataX(34, r) IsNot Nothing Then ImportDataX(34, r) = Utils.addApostrophe(Trim(ImportDataX(34, r).ToString))
            If ImportDataX(35, r) IsNot Nothing Then ImportDataX(35, r) = Utils.addApostrophe(Trim(ImportDataX(35, r).ToString))
            If ImportDataX(36, r) IsNot Nothing Then ImportDataX(36, r) = Utils.addApostrophe(Trim(ImportDataX(36, r).ToString))
            If ImportDataX(37, r) IsNot Nothing Then ImportDataX(37, r) = Utils.addApostrophe(Trim(ImportDataX(37, r).ToString))
            If ImportDataX(38, r) IsNot Nothing Then ImportDataX(38, r) = Utils.addApostrophe(Trim(ImportDataX(38, r).ToString))
            If ImportDataX(39, r) IsNot Nothing Then ImportDataX(39, r) = Utils.addApostrophe(Trim(ImportDataX(39, r).ToString))
        Next


        ' Excel expects a (row, column) array, so the working copy is transposed and cut down to
        ' currentrow rows.
        Dim TrimmedDataX(currentrow - 1, UBound(ImportDataX, 1)) As Object
        For r = 0 To currentrow - 1
            For c = 0 To UBound(ImportDataX, 1)
                TrimmedDataX(r, c) = ImportDataX(c, r)
            Next
        Next

        Dim ws As Microsoft.Office.Interop.Excel.Worksheet
        Dim row As Integer
        Dim col As Integer

        ' Here col holds the first data line and row the first empty line; the rows between are
        ' deleted so no old line survives below a shorter result.
        ws = datafile.datasheet
        row = datafile.GetFirstEmptyDataLine()
        col = datafile.GetFirstDataLine()
        ws.Activate()

        If col <> row Then ws.Range(ws.Rows(col), ws.Rows(row)).Delete()

        ' Writing from sheet row 2, column 1, in one assignment keeps the write to a single COM
        ' call.
        Try
            ws.Range(ws.Cells(2, 1), ws.Cells(2 + UBound(TrimmedDataX, 1), 1 + UBound(TrimmedDataX, 2))).Value = TrimmedDataX
        Catch ex As System.Runtime.InteropServices.COMException
            ' The fallback writes cell by cell at the same offsets, so the sheet ends up the same
            ' either way; any other COM error is rethrown.
            If ex.ErrorCode = -2146827284 Then 'Range too large to be handled by other means
                For rr = 0 To UBound(TrimmedDataX, 1)
                    For cc = 0 To UBound(TrimmedDataX, 2)
                        ws.Cells(2 + rr, 1 + cc) = TrimmedDataX(rr, cc)
                    Next
                Next
            Else
                Throw
            End If

        End Try


        ' finished is set only after the write has gone through.
        Misc.addPageHeaders(ws.PageSetup, "", True, ws)
        ws.Columns.AutoFit()
        finished = True

    End Sub

    ''' <summary>
    ''' For every code used in the lines, fetches its entry from the container for that field type
    ''' and, when a description was defined, stores it and saves it with UpdateData. Codes with no
    ''' definition are still fetched but not updated.
    ''' </summary>
    Private Sub addFields(ByVal fieldType As CAfieldType, ByVal fields As List(Of String), ByVal Definitions As Dictionary(Of String, String))
        Dim CAcontainer As OBSCollection = OBSCollection.CAContainerFactory(fieldType)
        Dim CAInfo As OBSInfo
        For Each field As String In fields
            CAInfo = CAcontainer.getCADetails(field)
            If Definitions.ContainsKey(field) Then
                CAInfo.description = Definitions.Item(field)
                CAInfo.UpdateData()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Works like addFields for resources but also copies unit, group and type; the importer's
    ''' ResourceType is mapped onto ResourceInfo.ResourceType, and a value outside the four cases
    ''' leaves Type as fetched.
    ''' </summary>
    Private Sub addResourceFields(ByVal fieldType As CAfieldType, ByVal fields As List(Of String), ByVal Definitions As Dictionary(Of String, ResourceDetails))
        Dim CAcontainer As ResourceCollection = OBSCollection.CAContainerFactory(fieldType)
        Dim CAInfo As ResourceInfo
        For Each field As String In fields
            CAInfo = CAcontainer.getRealResourceDetails(field)
            If Definitions.ContainsKey(field) Then
                CAInfo.description = Definitions.Item(field).Description
                CAInfo.Unit = Definitions.Item(field).unit

                Select Case Definitions.Item(field).type
                    Case ResourceType.none
                        CAInfo.Type = ResourceInfo.ResourceType.None
                    Case ResourceType.Cost
                        CAInfo.Type = ResourceInfo.ResourceType.Cost
                    Case ResourceType.Work
                        CAInfo.Type = ResourceInfo.ResourceType.Work
                    Case ResourceType.Qty
                        CAInfo.Type = ResourceInfo.ResourceType.Quantity
                End Select

                CAInfo.group = Definitions.Item(field).group
                CAInfo.UpdateData()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rollup switches from SetManualRollup: each one makes appended or updated values add into
    ''' every ancestor row.
    ''' </summary>
    Dim rollupBAC As Boolean
    Dim rollupBAC2 As Boolean
    Dim rollupEAC As Boolean
    Dim rollupSP As Boolean
    Dim rollupBACW As Boolean
    Dim rollupBACW2 As Boolean
    Dim rollupEACW As Boolean
    Dim rollupBACQ As Boolean
    Dim rollupBACQ2 As Boolean
    Dim rollupEACQ As Boolean

    Dim rollupDates As Boolean
    Dim rollupPercentCost As Boolean
    Dim rollupPercentWork As Boolean
    Dim rollupPercentQty As Boolean
    ''' <summary>
    ''' When set, Finish copies each SP row's parent cost percent down to it.
    ''' </summary>
    Dim RolldownSPPercent As Boolean

    ''' <summary>
    ''' Call before the first line: it creates the parentRowsStack that the outline tracking in
    ''' AddProjectLine pushes onto, and the flags also decide whether purgeProjectRows records the
    ''' hierarchy.
    ''' </summary>
    Public Sub SetManualRollup(ByVal BAC As Boolean, ByVal bac2 As Boolean, ByVal EAC As Boolean, ByVal SP As Boolean, ByVal BACW As Boolean, ByVal bacw2 As Boolean, ByVal EACW As Boolean, ByVal BACQ As Boolean, ByVal bacq2 As Boolean, ByVal EACQ As Boolean, ByVal dates As Boolean, ByVal PercentCost As Boolean, ByVal PercentWork As Boolean, ByVal PercentQty As Boolean, ByVal SPpercent As Boolean) Implements IEveDataInput.SetManualRollup
        rollupBAC = BAC
        rollupBAC2 = bac2
        rollupEAC = EAC
        rollupSP = SP
        rollupBACW = BACW
        rollupBACW2 = bacw2
        rollupEACW = EACW
        rollupBACQ = BACQ
        rollupBACQ2 = bacq2
        rollupEACQ = EACQ

        rollupDates = dates
        rollupPercentCost = PercentCost
        rollupPercentWork = PercentWork
        rollupPercentQty = PercentQty
        RolldownSPPercent = SPpercent

        If RequireRollup() Then
            parentRowsStack = New Stack(Of Integer)
        Else
            parentRowsStack = Nothing
        End If

    End Sub

    ''' <summary>
    ''' True when any rollup or the SP percent rolldown is on; it gates the parent stack, the
    ''' outline checks and performRollUp.
    ''' </summary>
    Private Function RequireRollup() As Boolean
        RequireRollup = rollupBAC Or rollupEAC Or rollupSP Or _
                        rollupBACW Or rollupEACW Or _
                        rollupBACQ Or rollupEACQ Or _
                         rollupDates Or rollupPercentCost Or _
                         rollupPercentWork Or rollupPercentQty Or _
                          RolldownSPPercent
    End Function

    ''' <summary>
    ''' Applies one incoming line to every loaded row with the same key. The field currentrow is
    ''' borrowed as the loop variable so performRollUp can tell the matched row from its ancestors,
    ''' and is restored at the end.
    ''' </summary>
    Public Sub updateDateData(ByVal project As String, ByVal uid As String, ByVal Resource As String, ByVal PercentCompleteC As Double, ByVal PercentCompleteW As Double, ByVal PercentCompleteQ As Double, ByVal StartDate As Date, ByVal EndDate As Date, ByVal BaselineStartDate As Date, ByVal BaselineEndDate As Date, ByVal Baseline2StartDate As Date, ByVal Baseline2EndDate As Date, ByVal LateStartDate As Date, ByVal LateEndDate As Date, ByVal BAC As Double, ByVal BACW As Double, ByVal BACQ As Double, ByVal EAC As Double, ByVal EACW As Double, ByVal EACQ As Double, ByVal BAC2 As Double, ByVal BACW2 As Double, ByVal BACQ2 As Double, ByVal SP As Double)

        Dim oldrow As Integer = currentrow
        Dim key As String

        key = LCase(Trim(project)) & "~*~*" & LCase(Trim(uid))
        If matchResource Then key = key & "~*~*" & LCase(Trim(Resource))

        ' No loaded row carries this key, so the line is ignored.
        If RowsByUID.ContainsKey(key) = False Then Return

        Dim isSummary As Boolean

        Dim strAns As String

        For Each currentrow In RowsByUID.Item(key)
            strAns = Convert.ToString(ImportDataX(3, currentrow))

            ' Summary is read from the sheet text; only 'y' or 'yes', in any case, counts.
            If LCase(Trim(strAns)) = "y" Or LCase(Trim(strAns)) = "yes" Then
                isSummary = True
            Else
                isSummary = False
            End If


            ' With date rollup on, summary rows take their dates from their children through
            ' performRollUp, so the line's own dates reach only leaf rows.
            If Not (rollupDates And isSummary) Then
                If ESF Then
                    ImportDataX(5, currentrow) = StartDate
                    ImportDataX(6, currentrow) = EndDate
                End If
                If LSF Then
                    ImportDataX(11, currentrow) = LateStartDate
                    ImportDataX(12, currentrow) = LateEndDate
                End If

                If BS Then ImportDataX(7, currentrow) = BaselineStartDate
                If BF Then ImportDataX(8, currentrow) = BaselineEndDate

                If BS2 Or Baseline2 Then ImportDataX(9, currentrow) = Baseline2StartDate
                If BF2 Or Baseline2 Then ImportDataX(10, currentrow) = Baseline2EndDate
            End If

            ' Values accumulate on top of the cell that purgeProjectRows zeroed, so two lines with
            ' the same key and BAC 100 and 50 leave 150.
            If BACx Then ImportDataX(14, currentrow) = BAC + CDbl(ImportDataX(14, currentrow))
            If BACWx Then ImportDataX(21, currentrow) = BACW + CDbl(ImportDataX(21, currentrow))
            If BACQx Then ImportDataX(26, currentrow) = BACQ + CDbl(ImportDataX(26, currentrow))

            If EACx Then ImportDataX(16, currentrow) = EAC + CDbl(ImportDataX(16, currentrow))
            If EACWx Then ImportDataX(23, currentrow) = EACW + CDbl(ImportDataX(23, currentrow))
            If EACQx Then ImportDataX(28, currentrow) = EACQ + CDbl(ImportDataX(28, currentrow))

            If BAC2x Or Baseline2 Then ImportDataX(15, currentrow) = BAC2 + CDbl(ImportDataX(15, currentrow))
            If BACW2x Or Baseline2 Then ImportDataX(22, currentrow) = BACW2 + CDbl(ImportDataX(22, currentrow))
            If BACQ2x Or Baseline2 Then ImportDataX(27, currentrow) = BACQ2 + CDbl(ImportDataX(27, currentrow))

            If SPx Then ImportDataX(17, currentrow) = SP + CDbl(ImportDataX(17, currentrow))

            ' A summary row whose percent rolls up keeps its current value, which performRollUp
            ' recomputes from its children.
            If pctcomp Then
                If Not (rollupPercentCost And isSummary) Then
                    ImportDataX(13, currentrow) = PercentCompleteC
                Else
                    If UpdateDate = False Then ImportDataX(13, currentrow) = 0
                End If
            End If

            If pctcomp Then
                If Not (rollupPercentWork And isSummary) Then
                    ImportDataX(20, currentrow) = PercentCompleteW
                Else
                    If UpdateDate = False Then ImportDataX(20, currentrow) = 0
                End If
            End If

            If pctcomp Then
                If Not (rollupPercentQty And isSummary) Then
                    ImportDataX(25, currentrow) = PercentCompleteQ
                Else
                    If UpdateDate = False Then ImportDataX(25, currentrow) = 0
                End If
            End If

            Dim search, results As Stack(Of Integer)
            search = New Stack(Of Integer)
            results = New Stack(Of Integer)

            ' The project's hierarchy exists because purgeProjectRows ran for it at the start of
            ' AddProjectLine.
            Dim hierarchy As Dictionary(Of Integer, Integer)
            hierarchy = HeirachyByProject.Item(LCase(Trim(project)))

            ' parentrow is the immediate parent, or -1 for a root row; the SP registration below
            ' needs it.
            If hierarchy.ContainsKey(currentrow) Then
                parentrow = hierarchy.Item(currentrow)
            Else
                parentrow = -1
            End If

            ' Walks parent links up to the root, then reverses the chain so results has the
            ' matched row on top and the root at the bottom, the order parentRowsStack has when
            ' appending; row 7 with parent 3 and grandparent 0 enumerates 7, 3, 0.
            search.Push(currentrow)
            While hierarchy.ContainsKey(search.Peek)
                search.Push(hierarchy.Item(search.Peek))
            End While

            While search.Count <> 0
                results.Push(search.Pop)
            End While

            ' Indexer assignment rather than Add, so a row matched by several lines replaces its
            ' entry instead of throwing on the duplicate key.
            If LCase(Trim(Resource)) = "sp" And Misc.isZero(BAC) And Misc.isZero(BAC2) And Misc.isZero(EAC) And Misc.isZero(BACW) And Misc.isZero(BACW2) And Misc.isZero(EACW) And Misc.isZero(BACQ) And Misc.isZero(BACQ2) And Misc.isZero(EACQ) And Not (parentrow = -1) Then
                SPParents.Item(currentrow) = parentrow
            End If

            performRollUp(results, isSummary, PercentCompleteC, PercentCompleteW, PercentCompleteQ, StartDate, EndDate, BaselineStartDate, BaselineEndDate, Baseline2StartDate, Baseline2EndDate, LateStartDate, LateEndDate, BAC, BACW, BACQ, EAC, EACW, EACQ, BAC2, BACW2, BACQ2, SP, Resource)
        Next

        currentrow = oldrow

    End Sub

    ''' <summary>
    ''' Adds one line's values into each ancestor in parentRows. The stack enumerates from the top,
    ''' so the line's own row comes first and only sets acumulatorC2, W2 and Q2 to its earned
    ''' amount, budget times percent; each ancestor then gets its own earned amount plus that, its
    ''' budget increased, and its percent recomputed as earned over new budget. In update mode each
    ''' part runs only for fields chosen in the dialog; when importing they all run.
    ''' </summary>
    Public Sub performRollUp(ByVal parentRows As Stack(Of Integer), ByVal summary As Boolean, ByVal PercentCompleteC As Double, ByVal PercentCompleteW As Double, ByVal PercentCompleteQ As Double, ByVal StartDate As Date, ByVal EndDate As Date, ByVal BaselineStartDate As Date, ByVal BaselineEndDate As Date, ByVal Baseline2StartDate As Date, ByVal Baseline2EndDate As Date, ByVal LateStartDate As Date, ByVal LateEndDate As Date, ByVal BAC As Double, ByVal BACW As Double, ByVal BACQ As Double, ByVal EAC As Double, ByVal EACW As Double, ByVal EACQ As Double, ByVal BAC2 As Double, ByVal BACW2 As Double, ByVal BACQ2 As Double, ByVal SP As Double, ByVal resource As String)

        Dim acumulatorC As Double = 0
        Dim acumulatorQ As Double
        Dim acumulatorW As Double = 0
        acumulatorQ = 0
        Dim row As Integer
        Dim acumulatorC2 As Double = 0
        Dim acumulatorQ2 As Double
        Dim acumulatorW2 As Double = 0
        acumulatorQ2 = 0
        For Each row In parentRows
            ' currentrow is the line's own row, which only supplies the earned amounts.
            If row <> currentrow Then

                ' Only a non-summary line moves the ancestors' dates, so a summary line never
                ' widens its parents.
                If rollupDates And Not (summary) Then

                    ' A row already given dates keeps the earliest start and latest finish;
                    ' otherwise the line's dates are copied in and the row is marked. A first
                    ' child spanning days 3 to 10 and a second spanning days 1 to 5 leave the
                    ' parent at days 1 to 10.
                    If RowHasValidDate.Contains(row) Then
                        If ESF Or UpdateDate = False Then
                            If CDate(ImportDataX(5, row)) > StartDate Then ImportDataX(5, row) = StartDate
                            If CDate(ImportDataX(6, row)) < EndDate Then ImportDataX(6, row) = EndDate
                        End If

                        If (BS Or UpdateDate = False) AndAlso CDate(ImportDataX(7, row)) > BaselineStartDate Then ImportDataX(7, row) = BaselineStartDate
                        If (BF Or UpdateDate = False) AndAlso CDate(ImportDataX(8, row)) < BaselineEndDate Then ImportDataX(8, row) = BaselineEndDate

                        If (BS2 Or Baseline2 Or UpdateDate = False) AndAlso CDate(ImportDataX(9, row)) > Baseline2StartDate Then ImportDataX(9, row) = Baseline2StartDate
                        If (BF2 Or Baseline2 Or UpdateDate = False) AndAlso CDate(ImportDataX(10, row)) < Baseline2EndDate Then ImportDataX(10, row) = Baseline2EndDate

                        If LSF Or UpdateDate = False Then
                            If CDate(ImportDataX(11, row)) > LateStartDate Then ImportDataX(11, row) = LateStartDate
                            If CDate(ImportDataX(12, row)) < LateEndDate Then ImportDataX(12, row) = LateEndDate
                        End If
                    Else
                        If ESF Or UpdateDate = False Then
                            ImportDataX(5, row) = StartDate
                            ImportDataX(6, row) = EndDate
                        End If

                        If BS Or UpdateDate = False Then ImportDataX(7, row) = BaselineStartDate
                        If BF Or UpdateDate = False Then ImportDataX(8, row) = BaselineEndDate

                        If BS2 Or Baseline2 Or UpdateDate = False Then ImportDataX(9, row) = Baseline2StartDate
                        If BF2 Or Baseline2 Or UpdateDate = False Then ImportDataX(10, row) = Baseline2EndDate

                        If LSF Or UpdateDate = False Then
                            ImportDataX(11, row) = LateStartDate
                            ImportDataX(12, row) = LateEndDate
                        End If

                        RowHasValidDate.AddLast(row)
                    End If
                End If
                ' The earned amount is read before the budget is increased below: parent BAC 100
                ' at 0.5 and child BAC 50 at 0.2 give acumulatorC2 = 10 and acumulatorC = 50 + 10
                ' = 60, then BAC becomes 150 and the percent 60 / 150 = 0.4.
                If rollupPercentCost And (pctcomp Or UpdateDate = False) Then
                    acumulatorC = CDbl(ImportDataX(14, row)) * CDbl(ImportDataX(13, row)) + acumulatorC2
                End If
                If rollupPercentWork And (pctcomp Or UpdateDate = False) Then
                    acumulatorW = CDbl(ImportDataX(21, row)) * CDbl(ImportDataX(20, row)) + acumulatorW2
                End If
                If rollupPercentQty And (pctcomp Or UpdateDate = False) Then
                    acumulatorQ = CDbl(ImportDataX(26, row)) * CDbl(ImportDataX(25, row)) + acumulatorQ2
                End If

                If rollupBAC And (BACx Or UpdateDate = False) Then
                    ImportDataX(14, row) = CDbl(ImportDataX(14, row)) + BAC
                End If
                If rollupBAC2 And (BAC2x Or UpdateDate = False) Then
                    ImportDataX(15, row) = CDbl(ImportDataX(15, row)) + BAC2
                End If

                If rollupEAC And (EACx Or UpdateDate = False) Then
                    ImportDataX(16, row) = CDbl(ImportDataX(16, row)) + EAC
                End If

                If rollupSP And (SPx Or UpdateDate = False) Then
                    ImportDataX(17, row) = CDbl(ImportDataX(17, row)) + SP
                End If

                If rollupBACW And (BACWx Or UpdateDate = False) Then
                    ImportDataX(21, row) = CDbl(ImportDataX(21, row)) + BACW
                End If
                If rollupBACW2 And (BACW2x Or UpdateDate = False) Then ImportDataX(22, row) = CDbl(ImportDataX(22, row)) + BACW2

                If rollupEACW And (EACWx Or UpdateDate = False) Then
                    ImportDataX(23, row) = CDbl(ImportDataX(23, row)) + EACW
                End If

                If rollupBACQ And (BACQx Or UpdateDate = False) Then
                    ImportDataX(26, row) = CDbl(ImportDataX(26, row)) + BACQ
                End If
                If rollupBACQ2 And (BACQ2x Or UpdateDate = False) Then ImportDataX(27, row) = CDbl(ImportDataX(27, row)) + BACQ2

                If rollupEACQ And (EACQx Or UpdateDate = False) Then
                    ImportDataX(28, row) = CDbl(ImportDataX(28, row)) + EACQ
                End If

                ' A zero budget after the addition gives percent 0 instead of a division by zero.
                If rollupPercentCost And (pctcomp Or UpdateDate = False) Then
                    If Misc.isZero(CDbl(ImportDataX(14, row))) Then
                        ImportDataX(13, row) = 0
                    Else
                        ImportDataX(13, row) = acumulatorC / CDbl(ImportDataX(14, row))
                    End If

                End If

                If rollupPercentWork And (pctcomp Or UpdateDate = False) Then
                    If Misc.isZero(CDbl(ImportDataX(21, row))) Then
                        ImportDataX(20, row) = 0
                    Else
                        ImportDataX(20, row) = acumulatorW / CDbl(ImportDataX(21, row))
                    End If
                End If
                If rollupPercentQty And (pctcomp Or UpdateDate = False) Then
                    If Misc.isZero(CDbl(ImportDataX(26, row))) Then
                        ImportDataX(25, row) = 0
                    Else
                        ImportDataX(25, row) = acumulatorQ / CDbl(ImportDataX(26, row))
                    End If
                End If

            Else
                ' The line's own earned amounts, reused unchanged for every ancestor further up.
                If rollupPercentCost And (pctcomp Or UpdateDate = False) Then acumulatorC2 = CDbl(ImportDataX(14, row)) * CDbl(ImportDataX(13, row))
                If rollupPercentWork And (pctcomp Or UpdateDate = False) Then acumulatorW2 = CDbl(ImportDataX(21, row)) * CDbl(ImportDataX(20, row))
                If rollupPercentQty And (pctcomp Or UpdateDate = False) Then acumulatorQ2 = CDbl(ImportDataX(26, row)) * CDbl(ImportDataX(25, row))
            End If
        Next


    End Sub
    ''' <summary>
    ''' Parent of the row being appended or updated, or -1 when it has none.
    ''' </summary>
    Dim parentrow As Integer
    ''' <summary>
    ''' SP row index mapped to its parent row index, for the percent rolldown in Finish.
    ''' </summary>
    Dim SPParents As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Top of parentRowsStack, or -1 when empty; only called while RequireRollup is true, as the
    ''' stack is Nothing otherwise.
    ''' </summary>
    Public Function getparentrow() As Integer
        If parentRowsStack.Count = 0 Then
            Return -1
        Else
            Return parentRowsStack.Peek
        End If
    End Function

    ''' <summary>
    ''' Entry point for every incoming line. The first line of a project purges it unless estimates
    ''' are imported; in update mode the line then only updates matched rows, otherwise it is
    ''' appended at currentrow, placed in the outline tree and rolled into its ancestors. With
    ''' rollup, lines must arrive in outline order, each at most one level deeper than the one
    ''' before.
    ''' </summary>
    Public Sub AddProjectLine(ByVal project As String, ByVal UID As String, ByVal outline As Integer, ByVal summary As Boolean, ByVal description As String, ByVal percentC As Double, ByVal percentW As Double, ByVal percentQ As Double, ByVal startDate As Date, ByVal endDate As Date, ByVal baselineStartDate As Date, ByVal baselineEndDate As Date, ByVal baseline2StartDate As Date, ByVal baseline2EndDate As Date, ByVal lateStartDate As Date, ByVal lateEndDate As Date, ByVal BAC As Double, ByVal BAC2 As Double, ByVal EAC As Double, ByVal SP As Double, ByVal CostVariance As Double, ByVal BACW As Double, ByVal BACW2 As Double, ByVal EACW As Double, ByVal WorkVariance As Double, ByVal BACQ As Double, ByVal BACQ2 As Double, ByVal EACQ As Double, ByVal QtyVariance As Double, ByVal QtyUnit As String, ByVal VarianceType As String, ByVal WBS As String, ByVal CA As String, ByVal OBS As String, ByVal Resource As String, ByVal Stage As String, ByVal Area As String, ByVal UserDefined1 As String, ByVal UserDefined2 As String, ByVal profile As String) Implements IEveDataInput.AddProjectLine

        If Not EstiamteOnly Then purgeProjectRows(project)

        If UpdateDate Then
            updateDateData(project, UID, Resource, percentC, percentW, percentQ, startDate, endDate, baselineStartDate, baselineEndDate, baseline2StartDate, baseline2EndDate, lateStartDate, lateEndDate, BAC, BACW, BACQ, EAC, EACW, EACQ, BAC2, BACW2, BACQ2, SP)
            Return
        End If

        ' Grows by 1000 rows at a time so appending does not reallocate on every line.
        If currentrow > UBound(ImportDataX, 2) Then 'ensure enough space in the array
            ReDim Preserve ImportDataX(42, UBound(ImportDataX, 2) + 1000)
        End If

        If RequireRollup() Then
            ' One level deeper: the new row is a child of the row on top. Same level: the sibling
            ' is popped first. Shallower: previouslevel - outline + 1 entries are popped, so going
            ' from level 3 back to 1 pops three, leaving the stack empty and the row a root.
            If previouslevel < outline Then
                If previouslevel + 1 < outline Then Throw New EVEImporterErrorException("The Outline structure is incomplete." & vbNewLine & _
                                                            "UID:" & UID & vbNewLine & _
                                                            "Outline Level:" & CStr(outline) & vbNewLine & _
                                                            "Task:" & description)
                parentrow = getparentrow()
                parentRowsStack.Push(currentrow)
            ElseIf previouslevel = outline Then
                If parentRowsStack.Count > 0 Then parentRowsStack.Pop()
                parentrow = getparentrow()
                parentRowsStack.Push(currentrow)
            ElseIf previouslevel > outline Then
                For xlevel = outline To previouslevel
                    parentRowsStack.Pop()
                Next
                parentrow = getparentrow()
                parentRowsStack.Push(currentrow)
            End If
            previouslevel = outline
        End If

        InternalAddProjectLine(project, UID, outline, summary, description, percentC, percentW, percentQ, startDate, endDate, baselineStartDate, baselineEndDate, baseline2StartDate, baseline2EndDate, lateStartDate, lateEndDate, BAC, BAC2, EAC, SP, CostVariance, BACW, BACW2, EACW, WorkVariance, BACQ, BACQ2, EACQ, QtyVariance, QtyUnit, VarianceType, WBS, CA, OBS, Resource, Stage, Area, UserDefined1, UserDefined2, profile)

        ' A line with resource 'sp' and no cost, work or quantity budget is an SP row; with a
        ' parent it is remembered for the percent rolldown in Finish.
        If RequireRollup() Then
            If LCase(Trim(Resource)) = "sp" And Misc.isZero(BAC) And Misc.isZero(BAC2) And Misc.isZero(EAC) And Misc.isZero(BACW) And Misc.isZero(BACW2) And Misc.isZero(EACW) And Misc.isZero(BACQ) And Misc.isZero(BACQ2) And Misc.isZero(EACQ) Then
                If parentrow <> -1 Then SPParents.Add(currentrow, parentrow)
            End If

            ' parentRowsStack now has this row on top, so performRollUp meets it first.
            performRollUp(parentRowsStack, summary, percentC, percentW, percentQ, startDate, endDate, baselineStartDate, baselineEndDate, baseline2StartDate, baseline2EndDate, lateStartDate, lateEndDate, BAC, BACW, BACQ, EAC, EACW, EACQ, BAC2, BACW2, BACQ2, SP, Resource)
        End If
        ' Advanced only after the rollup, which uses currentrow to recognise the line's own row.
        currentrow = currentrow + 1


    End Sub

    ''' <summary>
    ''' Writes one line's values into row currentrow using the column layout of ImportDataX and
    ''' records its codes. Estimate-only lines are written as outline 1 non-summary rows and leave
    ''' dates and percents empty.
    ''' </summary>
    Private Sub InternalAddProjectLine(ByVal project As String, _
                               ByVal uid As String, _
                               ByVal Outline As Integer, _
                               ByVal Summary As Boolean, _
                               ByVal Description As String, _
                               ByVal PercentC As Double, _
                               ByVal PercentW As Double, _
                               ByVal PercentQ As Double, _
                               ByVal StartDate As Date, _
                               ByVal EndDate As Date, _
                               ByVal BaselineStartDate As Date, _
                               ByVal BaselineEndDate As Date, _
                               ByVal Baseline2StartDate As Date, _
                               ByVal Baseline2EndDate As Date, _
                               ByVal LateStartDate As Date, _
                               ByVal LateEndDate As Date, _
                               ByVal BAC As Double, _
                               ByVal BAC2 As Double, _
                               ByVal EAC As Double, _
                               ByVal SP As Double, _
                               ByVal CostVar As Double, _
                               ByVal BACW As Double, _
                               ByVal BACW2 As Double, _
                               ByVal EACW As Double, _
                               ByVal WorkVar As Double, _
                               ByVal BACQ As Double, _
                               ByVal BACQ2 As Double, _
                               ByVal EACQ As Double, _
                               ByVal qtyVar As Double, _
                               ByVal QtyUnit As String, _
                               ByVal variationType As String, _
                               ByVal WBS As String, _
                               ByVal CA As String, _
                               ByVal OBS As String, _
                               ByVal Resource As String, _
                               ByVal Stage As String, _
                               ByVal Area As String, _
                               ByVal UserDefined1 As String, _
                               ByVal UserDefined2 As String, _
                               ByVal Profile As String _
                               )

        ' The project is trimmed in the sheet but listed as passed.
        ImportDataX(0, currentrow) = Trim(project)
        AddCodeToList(ProjectList, project)

        ImportDataX(1, currentrow) = uid
        If Not EstiamteOnly Then
            ImportDataX(2, currentrow) = Outline

            If Summary Then
                ImportDataX(3, currentrow) = "Yes"
            Else
                ImportDataX(3, currentrow) = "No"
            End If
        Else
            ImportDataX(2, currentrow) = 1
            ImportDataX(3, currentrow) = "No"
        End If

        ImportDataX(4, currentrow) = Description

        If Not EstiamteOnly Then
            ImportDataX(13, currentrow) = PercentC
            ImportDataX(20, currentrow) = PercentW
            ImportDataX(25, currentrow) = PercentQ

            ImportDataX(5, currentrow) = StartDate
            ImportDataX(6, currentrow) = EndDate
            ImportDataX(7, currentrow) = BaselineStartDate
            ImportDataX(8, currentrow) = BaselineEndDate
            ImportDataX(9, currentrow) = Baseline2StartDate
            ImportDataX(10, currentrow) = Baseline2EndDate

            ImportDataX(11, currentrow) = LateStartDate

            ImportDataX(12, currentrow) = LateEndDate
        End If

        ImportDataX(14, currentrow) = BAC
        ImportDataX(15, currentrow) = BAC2
        ImportDataX(16, currentrow) = EAC
        ImportDataX(17, currentrow) = SP

        ImportDataX(21, currentrow) = BACW
        ImportDataX(22, currentrow) = BACW2
        ImportDataX(23, currentrow) = EACW

        ImportDataX(26, currentrow) = BACQ
        ImportDataX(27, currentrow) = BACQ2
        ImportDataX(28, currentrow) = EACQ

        ImportDataX(18, currentrow) = CostVar
        ImportDataX(24, currentrow) = WorkVar
        ImportDataX(29, currentrow) = qtyVar
        ImportDataX(31, currentrow) = variationType
        ImportDataX(30, currentrow) = QtyUnit


        ' Code columns hold trimmed values, while the code lists receive the untrimmed value
        ' through AddCodeToList.
        ImportDataX(32, currentrow) = Trim(WBS)
        ImportDataX(33, currentrow) = Trim(CA)
        AddCodeToList(CAlist, CA)

        ImportDataX(34, currentrow) = Trim(OBS)
        AddCodeToList(OBSlist, OBS)

        ImportDataX(35, currentrow) = Trim(Resource)
        AddCodeToList(ResourceList, Resource)

        ImportDataX(36, currentrow) = Trim(Stage)
        AddCodeToList(StageList, Stage)

        ImportDataX(37, currentrow) = Trim(Area)
        AddCodeToList(AreaList, Area)

        ImportDataX(38, currentrow) = Trim(UserDefined1)
        AddCodeToList(User1List, UserDefined1)

        ImportDataX(39, currentrow) = Trim(UserDefined2)
        AddCodeToList(User2List, UserDefined2)

        ImportDataX(41, currentrow) = Trim(Profile)

    End Sub

    ''' <summary>
    ''' Skips missing and blank codes; duplicates are found by exact, case-sensitive match on the
    ''' untrimmed value, so ' A' and 'A' are listed separately.
    ''' </summary>
    Public Sub AddCodeToList(ByVal list As List(Of String), ByVal code As String)
        If code Is Nothing Then Return
        If Trim(code) = "" Then Return
        If list.Contains(code) = False Then list.Add(code)
    End Sub

    ''' <summary>
    ''' Runs once per project. When importing, every loaded row of the project is dropped, the
    ''' remaining rows move up to close the gaps, and currentrow drops by one per removed row. In
    ''' update mode the rows stay; the chosen fields are cleared ready to be refilled and, with
    ''' rollup, each row's parent is recorded in HeirachyByProject.
    ''' </summary>
    Public Sub purgeProjectRows(ByVal Project As String)
        If seenProjects.Contains(LCase(Trim(Project))) Then Return
        seenProjects.Add(LCase(Trim(Project)))
        HeirachyByProject.Add(LCase(Trim(Project)), New Dictionary(Of Integer, Integer))
        Dim hierarchyList As Dictionary(Of Integer, Integer) = HeirachyByProject.Item(LCase(Trim(Project)))


        Dim previouslevel As Integer = 0
        Dim previousRowValid As Boolean = True
        Dim PurgedRow As Boolean
        Dim thisproject As String
        Dim thisoutline As Integer
        Dim isSummary As Boolean
        Dim strAns As String

        Dim newrow As Integer = 0

        Dim parentRowings As Stack(Of Integer) = New Stack(Of Integer)

        ' The upper bound is evaluated once when the loop starts, so reducing currentrow inside
        ' does not shorten the scan.
        For row As Integer = 0 To currentrow - 1
            PurgedRow = True
            If ImportDataX(0, row) Is Nothing Then
                thisproject = ""
            Else
                thisproject = LCase(Trim(ImportDataX(0, row).ToString))
            End If

            If thisproject = LCase(Trim(Project)) Then
                thisoutline = CInt(ImportDataX(2, row))
                strAns = Convert.ToString(ImportDataX(3, row))

                If LCase(Trim(strAns)) = "y" Or LCase(Trim(strAns)) = "yes" Then
                    isSummary = True
                Else
                    isSummary = False
                End If

                ' previousRowValid only changes in the update-with-rollup branch, so this check
                ' can only fire there: a row deeper than the one before it is rejected unless that
                ' earlier row is a summary.
                If thisoutline > previouslevel AndAlso previousRowValid = False Then Throw New EVEImporterErrorException("The EVE Data contains errors. Please validate the data and fix any errors before trying again")

                If UpdateDate Then
                    If RequireRollup() Then
                        ' Same stack walk as in AddProjectLine, recording the row on top as the
                        ' parent before pushing.
                        If previouslevel < thisoutline Then
                            If parentRowings.Count > 0 Then hierarchyList.Add(row, parentRowings.Peek)
                            parentRowings.Push(row)
                        ElseIf previouslevel = thisoutline Then
                            If parentRowings.Count > 0 Then parentRowings.Pop()
                            If parentRowings.Count > 0 Then hierarchyList.Add(row, parentRowings.Peek)
                            parentRowings.Push(row)
                        ElseIf previouslevel > thisoutline Then
                            For Xlevel = thisoutline To previouslevel
                                parentRowings.Pop()
                            Next
                            If parentRowings.Count > 0 Then hierarchyList.Add(row, parentRowings.Peek)
                            parentRowings.Push(row)
                        End If
                        previouslevel = thisoutline
                        previousRowValid = isSummary
                    End If

                    ' Dates become empty strings and numbers 0, so the additions in updateDateData
                    ' start from zero.
                    If ESF Then
                        ImportDataX(5, row) = ""
                        ImportDataX(6, row) = ""
                    End If
                    If LSF Then
                        ImportDataX(11, row) = ""
                        ImportDataX(12, row) = ""
                    End If

                    If BS Then ImportDataX(7, row) = ""
                    If BF Then ImportDataX(8, row) = ""

                    If BS2 Or Baseline2 Then ImportDataX(9, row) = ""
                    If BF2 Or Baseline2 Then ImportDataX(10, row) = ""

                    If BACx Then ImportDataX(14, row) = 0
                    If BACWx Then ImportDataX(21, row) = 0
                    If BACQx Then ImportDataX(26, row) = 0

                    If EACx Then ImportDataX(16, row) = 0
                    If EACWx Then ImportDataX(23, row) = 0
                    If EACQx Then ImportDataX(28, row) = 0

                    If BAC2x Or Baseline2 Then ImportDataX(15, row) = 0
                    If BACW2x Or Baseline2 Then ImportDataX(22, row) = 0
                    If BACQ2x Or Baseline2 Then ImportDataX(27, row) = 0

                    If SPx Then ImportDataX(17, row) = 0

                    If pctcomp Then
                        ImportDataX(13, row) = 0
                        ImportDataX(20, row) = 0
                        ImportDataX(25, row) = 0
                    End If


                Else
                    ' A dropped row is neither copied nor counted in newrow.
                    PurgedRow = False
                    If newrow <= currentrow Then
                        currentrow = currentrow - 1
                    End If

                End If
            End If

            ' A kept row moves to newrow, the next slot after the rows kept so far; saved indices
            ' are remapped first and the old slot is emptied. Dropping rows 1 and 2 of five moves
            ' rows 3 and 4 to slots 1 and 2.
            If PurgedRow Then
                If row <> newrow Then
                    RemapMovedRow(row, newrow)
                    For col = 0 To UBound(ImportDataX, 1)
                        ImportDataX(col, newrow) = ImportDataX(col, row)
                        ImportDataX(col, row) = Nothing
                    Next
                End If
                newrow = newrow + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Points saved row indices (parent stack, SP parents and rows with dates) at a row's new slot.
    ''' </summary>
    Private Sub RemapMovedRow(ByVal oldRow As Integer, ByVal newRow As Integer)
        ' Stack.ToArray lists the top first, so pushing from the end rebuilds the stack in its
        ' original order.
        If parentRowsStack IsNot Nothing Then
            Dim items() As Integer = parentRowsStack.ToArray()
            parentRowsStack.Clear()
            For i As Integer = items.Length - 1 To 0 Step -1
                If items(i) = oldRow Then items(i) = newRow
                parentRowsStack.Push(items(i))
            Next
        End If
        If parentrow = oldRow Then parentrow = newRow

        ' A new dictionary is built because keys cannot be changed in place.
        Dim remapped As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)
        For Each pair As KeyValuePair(Of Integer, Integer) In SPParents
            remapped.Add(If(pair.Key = oldRow, newRow, pair.Key), If(pair.Value = oldRow, newRow, pair.Value))
        Next
        SPParents = remapped

        Dim node As LinkedListNode(Of Integer) = RowHasValidDate.First
        While node IsNot Nothing
            If node.Value = oldRow Then node.Value = newRow
            node = node.Next
        End While
    End Sub

End Class
