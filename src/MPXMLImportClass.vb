' Imports a Microsoft Project XML file into the host through IEveDataInput in two steps. OpenFile
' loads the file, lets the user pick options in a modal dialog, and sets the import strategy and
' manual rollup flags. It must return True before ReadData runs, because ReadData reads the file
' and options that OpenFile stores. ReadData sends each kept task as one or more project lines,
' then the status date, the code definitions for the chosen fields and the resource definitions.
' CloseFile closes the file afterwards.
Imports EVEngine.MPXMLTaskInformation
Imports EVEngine.MPXMLResourceInformation

Public Class MPXMLImportClass
    Implements IEveFileBasedImporter
    ''' <summary>
    ''' inputFile and options are set by OpenFile, and ReadData depends on both; CloseFile uses
    ''' inputFile.
    ''' </summary>
    Private inputFile As MPXMLFile
    Private options As MPXMLoptions
    Private meter As IEveProgressMeter
    Private myutils As IEveUtilities
    Private InputObject As IEveDataInput

    Public Function OpenFile(ByVal path As String, ByVal DataInputObject As IEveDataInput, ByVal Utilities As IEveUtilities) As Boolean Implements IEveFileBasedImporter.OpenFile
        InputObject = DataInputObject
        myutils = Utilities
        inputFile = New MPXMLFile
        ' A file that cannot be opened ends the import before the dialog appears.
        If Not inputFile.openfile(path) Then
            Return False
        End If
        Dim myform As New MPXMLImportOptions
        ' Files that report version 14 or later get the extra dialog choices.
        If inputFile.version >= 14 Then myform.EnableMSP2010()
        myform.ProjectName(inputFile.getProjectName)
        ' PreForm and PostForm bracket the modal dialog on the host side.
        myutils.PreForm()
        Dim answer As DialogResult = myform.ShowDialog()
        myutils.PostForm()
        ' The options are taken before Dispose, whatever the answer was.
        options = myform.options
        myform.Dispose()
        ' Cancel or the close box ends the import before any strategy is set on the host.
        If answer <> DialogResult.OK Then Return False
        InputObject.SetImportStrategy(options.importtype)

        ' When resources are listed under their tasks (Resources is on and the hierarchy is kept),
        ' the eighth to tenth rollup flags are True; otherwise they are False. In both calls, each
        ' of the three percent flags is True when that percent field is PercentPhysical or
        ' PercentResource.
        If options.Resources And Not options.FlattenHeirachy Then
            InputObject.SetManualRollup(False, False, False, False, False, False, False, True, True, True, False, (options.PercentCField = MPXMLpercentTypes.PercentPhysical Or options.PercentCField = MPXMLpercentTypes.PercentResource), (options.PercentWField = MPXMLpercentTypes.PercentPhysical Or options.PercentWField = MPXMLpercentTypes.PercentResource), (options.PercentQField = MPXMLpercentTypes.PercentPhysical Or options.PercentQField = MPXMLpercentTypes.PercentResource), False)
        Else
            InputObject.SetManualRollup(False, False, False, False, False, False, False, False, False, False, False, (options.PercentCField = MPXMLpercentTypes.PercentPhysical Or options.PercentCField = MPXMLpercentTypes.PercentResource), (options.PercentWField = MPXMLpercentTypes.PercentPhysical Or options.PercentWField = MPXMLpercentTypes.PercentResource), (options.PercentQField = MPXMLpercentTypes.PercentPhysical Or options.PercentQField = MPXMLpercentTypes.PercentResource), False)
        End If

        Return True
    End Function

    Public Sub ReadData() Implements IEveFileBasedImporter.ReadData
        Dim w As MPXMLTaskInformation

        For Each w In inputFile.getTasks(options)
            ' And binds tighter than Or, so a task passes when it is a summary or when it passes
            ' both the inactive and the manual filters. Tasks at outline 0 never pass. For
            ' example, an inactive summary task is kept even when includeInactive is off.
            If Not w.Outline = 0 And ((options.includeInactive Or Not w.inactive) And (options.includeManual Or Not w.ManualScheduled) Or w.Summary) Then
                If options.Resources Then
                    If w.hasResources Then
                        If options.FlattenHeirachy = False Then
                            ' With the hierarchy kept, the task goes out as a summary line at its
                            ' own outline with zero quantities. Each assignment then follows one
                            ' level deeper, with its own percentages, costs, quantities, unit and
                            ' resource code.
                            InputObject.AddProjectLine(w.project, w.uid.ToString, w.Outline, True, w.Description, w.percentC, w.percentW, w.percentQ, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, w.BAC, w.BAC2, w.EAC, w.SP, 0, w.BACW, w.BACW2, w.EACW, 0, 0, 0, 0, 0, w.QtyUnit, "", w.WBS, w.CA, w.OBS, w.Resource, w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                            For Each r In w.resources
                                InputObject.AddProjectLine(w.project, w.uid.ToString, w.Outline + 1, False, w.Description, r.percentc, r.percentw, r.percentq, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, r.BAC, r.BAC2, r.EAC, r.SP, 0, r.BACW, r.BACW2, r.EACW, 0, r.BACQ, r.BACQ2, r.EACQ, 0, r.resource.QtyUnit, "", w.WBS, w.CA, w.OBS, r.resource.code, w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                            Next
                        Else
                            ' When the hierarchy is flattened, every line sits at level 1 and none
                            ' is a summary. The task's own line is skipped when all of its cost
                            ' and quantity figures are zero, which leaves only its assignment
                            ' lines.
                            If Not w.isZeroTask Then InputObject.AddProjectLine(w.project, w.uid.ToString, 1, False, w.Description, w.percentC, w.percentW, w.percentQ, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, w.BAC, w.BAC2, w.EAC, w.SP, 0, w.BACW, w.BACW2, w.EACW, 0, 0, 0, 0, 0, w.QtyUnit, "", w.WBS, w.CA, w.OBS, w.Resource, w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                            For Each r In w.resources
                                InputObject.AddProjectLine(w.project, w.uid.ToString, 1, False, w.Description, r.percentc, r.percentw, r.percentq, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, r.BAC, r.BAC2, r.EAC, r.SP, 0, r.BACW, r.BACW2, r.EACW, 0, r.BACQ, r.BACQ2, r.EACQ, 0, r.resource.QtyUnit, "", w.WBS, w.CA, w.OBS, r.resource.code, w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                            Next
                        End If
                    Else
                        ' A task without assignments keeps its own summary flag and sends zero
                        ' quantities.
                        InputObject.AddProjectLine(w.project, w.uid.ToString, w.Outline, w.Summary, w.Description, w.percentC, w.percentW, w.percentQ, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, w.BAC, w.BAC2, w.EAC, w.SP, 0, w.BACW, w.BACW2, w.EACW, 0, 0, 0, 0, 0, w.QtyUnit, "", w.WBS, w.CA, w.OBS, w.Resource, w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                    End If
                Else
                    ' When resource mode is off, the task's own quantities are sent and the
                    ' resource column is empty.
                    InputObject.AddProjectLine(w.project, w.uid.ToString, w.Outline, w.Summary, w.Description, w.percentC, w.percentW, w.percentQ, w.StartDate, w.EndDate, w.BaselineStartDate, w.BaselineEndDate, w.Baseline2StartDate, w.Baseline2EndDate, w.LateStartDate, w.LateEndDate, w.BAC, w.BAC2, w.EAC, w.SP, 0, w.BACW, w.BACW2, w.EACW, 0, w.BACQ, w.BACQ2, w.EACQ, 0, w.QtyUnit, "", w.WBS, w.CA, w.OBS, "", w.Stage, w.Area, w.UserDefined1, w.UserDefined2, w.Profile)
                End If
            End If
        Next

        If inputFile.HasStatusDate Then
            InputObject.SetStatusDate(inputFile.getStatusDate)
        Else
            ' The host is told explicitly when the file has no status date.
            InputObject.NoStatusDate()
        End If

        Dim avl As MPXMLCustomValue
        ' Definitions is keyed by the field number picked in the dialog; a field with no entry
        ' adds nothing.
        If inputFile.Definitions.ContainsKey(options.CAField) Then
            For Each avl In inputFile.Definitions(options.CAField)
                InputObject.AddCADefinition(avl.value, avl.Description)
            Next
        End If
        If inputFile.Definitions.ContainsKey(options.OBSField) Then
            For Each avl In inputFile.Definitions(options.OBSField)
                InputObject.AddOBSDefinition(avl.value, avl.Description)
            Next
        End If

        Dim rv As MPXMLResourceInformation
        ' Resource definitions are sent whether or not the Resources option is on.
        For Each rv In inputFile.ResourceValues.Values
            InputObject.AddResourceDefinition(rv.code, rv.description, rv.type, rv.group, rv.QtyUnit)
        Next

        If inputFile.Definitions.ContainsKey(options.StageField) Then
            For Each avl In inputFile.Definitions(options.StageField)
                InputObject.AddStageDefinition(avl.value, avl.Description)
            Next
        End If

        If inputFile.Definitions.ContainsKey(options.AreaField) Then
            For Each avl In inputFile.Definitions(options.AreaField)
                InputObject.AddAreaDefinition(avl.value, avl.Description)
            Next
        End If

        If inputFile.Definitions.ContainsKey(options.UserDefined1Field) Then
            For Each avl In inputFile.Definitions(options.UserDefined1Field)
                InputObject.AddUser1Definition(avl.value, avl.Description)
            Next
        End If

        If inputFile.Definitions.ContainsKey(options.UserDefined2Field) Then
            For Each avl In inputFile.Definitions(options.UserDefined2Field)
                InputObject.AddUser2Definition(avl.value, avl.Description)
            Next
        End If


    End Sub

    Public Sub CloseFile() Implements EVEngine.IEveFileBasedImporter.CloseFile
        inputFile.closefile()
        System.GC.Collect()
    End Sub

End Class
