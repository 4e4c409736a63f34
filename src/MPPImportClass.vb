''' <summary>
''' Imports one Microsoft Project .mpp file. OpenFile opens the compound file, picks the reader for
''' its version and gathers options. ReadData sends lines and definitions to the host. CloseFile
''' releases the file.
''' </summary>
Public Class MPPImportClass
    Implements IEveFileBasedImporter
    ''' <summary>
    ''' Compound file opened in OpenFile and held until CloseFile disposes it. The chosen reader
    ''' reads through an OLEStorage wrapper around it, so it must stay open for the whole of
    ''' ReadData.
    ''' </summary>
    Private projectFile As OpenMcdf.RootStorage
    ''' <summary>
    ''' Reader picked by OpenFile from the storages found in the file. ReadData calls it, so
    ''' ReadData only works after OpenFile has returned True.
    ''' </summary>
    Private inputFile As MPPFileBase
    ''' <summary>
    ''' The options dialog itself, kept after it closes so that ReadData can read its fields;
    ''' CloseFile disposes it.
    ''' </summary>
    Private options As MPPImportOptions
    Private myutils As IEveUtilities
    Private InputObject As IEveDataInput

    Public Function OpenFile(ByVal path As String, ByVal DataInputObject As IEveDataInput, ByVal Utilities As IEveUtilities) As Boolean Implements IEveFileBasedImporter.OpenFile
        Dim version As Integer
        Dim found As OpenMcdf.Storage = Nothing

        InputObject = DataInputObject
        myutils = Utilities
        Try
            ' Any failure to open, such as a file that is not a compound file, is rethrown as
            ' EVEImporterInvalidDataException naming only the file, with the original error kept
            ' as the inner exception.
            projectFile = OpenMcdf.RootStorage.OpenRead(path)
        Catch ex As Exception
            Throw New EVEImporterInvalidDataException(IO.Path.GetFileName(path) & " is not a Microsoft Project file", ex)
        End Try

        ' Each version keeps its tables in a storage named after it, the one its reader opens.
        If projectFile.TryOpenStorage("   114", found) Then
            version = 14
            inputFile = New MPP14File(New OLEStorage(projectFile))
        ElseIf projectFile.TryOpenStorage("   112", found) Then
            version = 12
            inputFile = New MPP12File(New OLEStorage(projectFile))
        ElseIf projectFile.TryOpenStorage("   19", found) Then
            version = 9
            inputFile = New MPP9File(New OLEStorage(projectFile))
        Else
            ' Released before the throw so the file is not left open; with projectFile set to
            ' Nothing, a later CloseFile skips it.
            projectFile.Dispose()
            projectFile = Nothing
            Throw New EVEImporterInvalidDataException(IO.Path.GetFileName(path) & " is not a Microsoft Project file of version 9, 12 or 14")
        End If
        ' Tasks without dates take this one.
        inputFile.statusDate = Today

        ' The form carries the field mappings and flags that ReadData passes on. Its project name
        ' starts as the file name without extension, e.g. "Plan" for C:\x\Plan.mpp.
        Dim myform As New MPPImportOptions
        ' Files of version 14 or later turn on the form's MSP2010 choices.
        If version >= 14 Then myform.EnableMSP2010()
        myform.projName.Text = IO.Path.GetFileNameWithoutExtension(path)
        myutils.PreForm()
        Dim answer As DialogResult = myform.ShowDialog()
        myutils.PostForm()
        ' Kept even when the dialog is cancelled, so CloseFile still disposes the form.
        options = myform
        ' Cancel or the close box ends the import before any strategy is set on the host.
        If answer <> DialogResult.OK Then Return False
        InputObject.SetImportStrategy(options.importType)

        ' Both calls pass the same last four flags: the twelfth to fourteenth are True when the
        ' matching percent-complete field (C, W, Q) is physical or resource based. The eighth to
        ' tenth flags are True only when resources are imported and the outline is kept.
        If options.ImportResources And Not options.FlattenOutline Then
            InputObject.SetManualRollup(False, False, False, False, False, False, False, True, True, True, False, (options.PercentCField = MPPpercentTypes.PercentPhysical Or options.PercentCField = MPPpercentTypes.PercentResource), (options.PercentWField = MPPpercentTypes.PercentPhysical Or options.PercentWField = MPPpercentTypes.PercentResource), (options.PercentQField = MPPpercentTypes.PercentPhysical Or options.PercentQField = MPPpercentTypes.PercentResource), False)
        Else
            InputObject.SetManualRollup(False, False, False, False, False, False, False, False, False, False, False, (options.PercentCField = MPPpercentTypes.PercentPhysical Or options.PercentCField = MPPpercentTypes.PercentResource), (options.PercentWField = MPPpercentTypes.PercentPhysical Or options.PercentWField = MPPpercentTypes.PercentResource), (options.PercentQField = MPPpercentTypes.PercentPhysical Or options.PercentQField = MPPpercentTypes.PercentResource), False)
        End If

        Return True
    End Function

    Public Sub ReadData() Implements IEveFileBasedImporter.ReadData
        Dim w As MPPTaskInformation

        ' LoadTasks receives every field choice from the form, so the tasks it yields already
        ' carry the mapped codes, percentages and baselines.
        For Each w In inputFile.LoadTasks(options.CAField, options.OBSField, options.StageField, options.AreaField, options.UserDefined1Field, options.UserDefined2Field, options.ProfileField, options.SPField, options.BACQField, options.EACQField, options.qtyField, options.ImportResources, options.IncludeInactive, options.IncludeManual, options.ProjectName, options.PercentCField, options.PercentWField, options.PercentQField, options.FlattenOutline, options.BaselineField, options.Baseline2Field)
            ' VB evaluates And before Or. A task is therefore kept when its outline level is not 0
            ' and it is either a summary or passes both filters: inactive tasks only with
            ' IncludeInactive, manually scheduled ones only with IncludeManual. Summary tasks are
            ' kept whatever their state.
            If Not w.Outline = 0 And ((options.IncludeInactive Or Not w.inactive) And (options.IncludeManual Or Not w.ManualScheduled) Or w.Summary) Then
                If options.ImportResources Then
                    If w.hasResources Then
                        ' With the outline kept, the task is written as a summary at its own
                        ' level, and each assignment one level deeper with the resource's
                        ' percentages, costs, quantities and code. For example, a level 3 task
                        ' with two resources gives one level 3 line and two level 4 lines.
                        If options.FlattenOutline = False Then
                            InputObject.AddProjectLine(w.project, w.uid.ToString, w.Outline, True, w.Description, w.percentC, w.percentW, w.percentQ, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, w.BAC, w.BAC2, w.EAC, w.SP, 0, w.BACW, w.BACW2, w.EACW, 0, 0, 0, 0, 0, w.QtyUnit, "", w.WBS, w.CA, w.OBS, w.Resource, w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                            For Each r In w.resources
                                InputObject.AddProjectLine(w.project, w.uid.ToString, w.Outline + 1, False, w.Description, r.percentc, r.percentw, r.percentq, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, r.BAC, r.BAC2, r.EAC, r.SP, 0, r.BACW, r.BACW2, r.EACW, 0, r.BACQ, r.BACQ2, r.EACQ, 0, r.resource.QtyUnit, "", w.WBS, w.CA, w.OBS, r.resource.code, w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                            Next
                        Else
                            ' Flattened, every line goes in at level 1 and none as a summary. The
                            ' task's own line is left out when isZeroTask is set, so such a task
                            ' yields only its resource lines.
                            If Not w.isZeroTask Then InputObject.AddProjectLine(w.project, w.uid.ToString, 1, False, w.Description, w.percentC, w.percentW, w.percentQ, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, w.BAC, w.BAC2, w.EAC, w.SP, 0, w.BACW, w.BACW2, w.EACW, 0, 0, 0, 0, 0, w.QtyUnit, "", w.WBS, w.CA, w.OBS, w.Resource, w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                            For Each r In w.resources
                                InputObject.AddProjectLine(w.project, w.uid.ToString, 1, False, w.Description, r.percentc, r.percentw, r.percentq, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, r.BAC, r.BAC2, r.EAC, r.SP, 0, r.BACW, r.BACW2, r.EACW, 0, r.BACQ, r.BACQ2, r.EACQ, 0, r.resource.QtyUnit, "", w.WBS, w.CA, w.OBS, r.resource.code, w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                            Next
                        End If
                    Else
                        ' A task with no assignments keeps its own summary flag and resource, with
                        ' its quantity figures passed as 0.
                        InputObject.AddProjectLine(w.project, w.uid.ToString, w.Outline, w.Summary, w.Description, w.percentC, w.percentW, w.percentQ, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, w.BAC, w.BAC2, w.EAC, w.SP, 0, w.BACW, w.BACW2, w.EACW, 0, 0, 0, 0, 0, w.QtyUnit, "", w.WBS, w.CA, w.OBS, w.Resource, w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                    End If
                Else
                    ' Without resource import, the task carries its own BACQ, BACQ2 and EACQ
                    ' quantities, and the resource code is left empty.
                    InputObject.AddProjectLine(w.project, w.uid.ToString, w.Outline, w.Summary, w.Description, w.percentC, w.percentW, w.percentQ, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, w.BAC, w.BAC2, w.EAC, w.SP, 0, w.BACW, w.BACW2, w.EACW, 0, w.BACQ, w.BACQ2, w.EACQ, 0, w.QtyUnit, "", w.WBS, w.CA, w.OBS, "", w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                End If
            End If
        Next

        ' The readers take no status date from the file.
        InputObject.NoStatusDate()

        Dim avl As MPPCustomValue
        ' Definitions are sent only for a mapped field that has an entry in customValuesList; a
        ' field without one adds no definitions and raises no error.
        If inputFile.customValuesList.ContainsKey(options.CAField) Then
            For Each avl In inputFile.customValuesList(options.CAField).Values
                InputObject.AddCADefinition(avl.value, avl.Description)
            Next
        End If
        If inputFile.customValuesList.ContainsKey(options.OBSField) Then
            For Each avl In inputFile.customValuesList(options.OBSField).Values
                InputObject.AddOBSDefinition(avl.value, avl.Description)
            Next
        End If

        Dim rv As MPPResourceInformation
        ' Every resource in the file is defined, whether or not ImportResources was chosen.
        For Each rv In inputFile.ResourceValuesList.Values
            InputObject.AddResourceDefinition(rv.code, rv.description, rv.type, rv.group, rv.QtyUnit)
        Next

        If inputFile.customValuesList.ContainsKey(options.StageField) Then
            For Each avl In inputFile.customValuesList(options.StageField).Values
                InputObject.AddStageDefinition(avl.value, avl.Description)
            Next
        End If
        If inputFile.customValuesList.ContainsKey(options.AreaField) Then
            For Each avl In inputFile.customValuesList(options.AreaField).Values
                InputObject.AddAreaDefinition(avl.value, avl.Description)
            Next
        End If
        If inputFile.customValuesList.ContainsKey(options.UserDefined1Field) Then
            For Each avl In inputFile.customValuesList(options.UserDefined1Field).Values
                InputObject.AddUser1Definition(avl.value, avl.Description)
            Next
        End If
        If inputFile.customValuesList.ContainsKey(options.UserDefined2Field) Then
            For Each avl In inputFile.customValuesList(options.UserDefined2Field).Values
                InputObject.AddUser2Definition(avl.value, avl.Description)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Each step checks for Nothing, so CloseFile can run after an OpenFile that threw or was
    ''' cancelled.
    ''' </summary>
    Public Sub CloseFile() Implements IEveFileBasedImporter.CloseFile
        If projectFile IsNot Nothing Then projectFile.Dispose()
        If options IsNot Nothing Then options.Dispose()
        System.GC.Collect()
    End Sub

End Class
