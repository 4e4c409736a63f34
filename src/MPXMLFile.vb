' Reads a project schedule saved as XML and turns its tasks, resources and assignments into
' MPXMLTaskInformation objects for an import. openfile must run first: it loads the document,
' binds the prefix "p" to the project namespace and records the save version, which later picks
' between the older and newer layouts of custom fields and outline codes. getTasks then fills the
' shared Tasks, Resources, Assignments, Outlines and customValuesList collections, links
' assignments to their tasks and resources, and can flatten the outline. The small Get helpers
' read one child element each and fall back to 0, "" or Nothing when it is absent.
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Threading
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.XPath

Friend Class MPXMLFile

#Region "PRIVATE VARIABLES"

    Private ProjectStatusDate As Date
    ''' <summary>
    ''' Keyed by resource UID. getTasks may also add one sell-price resource under key -1.
    ''' </summary>
    Private Resources As New Dictionary(Of Integer, MPXMLResourceInformation)
    ''' <summary>
    ''' Holds only assignments whose task and resource were both loaded, because getTasks skips the
    ''' others before adding.
    ''' </summary>
    Private Assignments As New List(Of MPXMLAssignmentInformation)
    ''' <summary>
    ''' Maps an outline FieldID to its own map from ValueID to display text. GetFieldValue uses it
    ''' to turn a task's ValueID into text.
    ''' </summary>
    Private Outlines As New Dictionary(Of Long, Dictionary(Of Integer, String))
    ''' <summary>
    ''' Nav and ns are set only by openfile, so every other member that selects nodes needs openfile
    ''' to have been called first.
    ''' </summary>
    Private inputFile As XPathDocument
    Private Nav As XPathNavigator
    Private ns As XmlNamespaceManager
    ''' <summary>
    ''' Keyed by the custom field index from the options (for example 3 or 32), not by the XML
    ''' FieldID. Filled once per index by AddExtendedAttributes11/12.
    ''' </summary>
    Public customValuesList As New Dictionary(Of Integer, List(Of MPXMLCustomValue))
    ''' <summary>
    ''' Keyed by task UID. A repeated UID in the file makes Dictionary.Add throw, and getTasks never
    ''' clears this, so it is filled once per opened file.
    ''' </summary>
    Protected Tasks As New Dictionary(Of Integer, MPXMLTaskInformation)
    Protected ProjectName As String

#End Region

    ''' <summary>
    ''' -1 when the root is not a Project element, otherwise SaveVersion or 11 when that is missing.
    ''' A value below 12 selects the older custom-field paths, and a value of 14 or more enables the
    ''' Manual and Active flags.
    ''' </summary>
    Private FileVersion As Integer

    ''' <summary>
    ''' Stays Nothing (Date.MinValue) when StatusDate is absent, which is what HasStatusDate tests.
    ''' </summary>
    Private Status As Date

    ''' <summary>
    ''' Returns False without throwing when the root is not p:Project. A file that cannot be read or
    ''' parsed makes the XPathDocument constructor throw instead.
    ''' </summary>
    Public Function openfile(ByVal path As String) As Boolean
        inputFile = New XPathDocument(path)
        Nav = inputFile.CreateNavigator
        ns = New Xml.XmlNamespaceManager(Nav.NameTable)
        ' The prefix must be registered before any XPath text containing "p:" is evaluated, or
        ' Select fails on the unknown prefix.
        If Not Nav.NameTable Is Nothing Then
            ns.AddNamespace("p", "http://schemas.microsoft.com/project")
        End If

        Dim ProjectIterator As XPathNodeIterator

        ProjectIterator = Nav.Select("/p:Project", ns)
        If Not ProjectIterator.MoveNext Then
            FileVersion = -1
            Return False
        End If

        ' GetInteger yields 0 both for a missing SaveVersion and for a non-numeric one, and both
        ' cases are treated as version 11.
        Dim myversion As Integer = GetInteger("SaveVersion", ProjectIterator)
        If myversion = 0 Then
            myversion = 11 'Set to 11 if savetoversion field was not in the header (version 11 or earlier)
        End If

        FileVersion = myversion
        Status = GetDate("StatusDate", ProjectIterator)

        ' Only the base name is kept, so a Name of "Plan.xml" becomes "Plan".
        ProjectName = IO.Path.GetFileNameWithoutExtension(Getstring("Name", ProjectIterator))

        Return True
    End Function

    ''' <summary>
    ''' Makes a single pass over the tasks and then, when options.Resources is set, over resources
    ''' and assignments. Along the way it fills the shared dictionaries, pulls custom field value
    ''' lists into customValuesList, and returns the tasks sorted. Because it adds to the
    ''' dictionaries without clearing them, it is meant to run once after openfile.
    ''' </summary>
    Public Function getTasks(ByVal options As MPXMLoptions) As List(Of MPXMLTaskInformation)
        Dim tasknum As Integer
        Dim baselinelookup As Integer
        Dim Secondbaselinelookup As Integer
        Dim CurrentTaskAssignment As MPXMLAssignmentInformation
        Dim currentresource As MPXMLResourceInformation
        Dim CurrentTask As MPXMLTaskInformation


        Dim TaskList As New List(Of MPXMLTaskInformation)

        ' Must run before the task loop, because GetFieldValue resolves outline fields through the
        ' Outlines map that this fills.
        AddOutlineValues()

        Dim ItemNodeSet As XPathNodeIterator = Nav.Select("/p:Project/p:Tasks/p:Task", ns)
        While ItemNodeSet.MoveNext
            Dim IsSummary As Boolean = GetBoolean("Summary", ItemNodeSet)
            Dim manual As Boolean
            Dim active As Boolean
            ' Older files carry neither flag, so every task there counts as automatic and active
            ' and is never filtered out below.
            If FileVersion >= 14 Then
                manual = GetBoolean("Manual", ItemNodeSet)
                active = GetBoolean("Active", ItemNodeSet)
            Else
                manual = False
                active = True
            End If

            tasknum = GetInteger("ID", ItemNodeSet)
            ' A filtered summary would orphan its children, so it is reported rather than skipped.
            ' ID 0 is exempt from this check.
            If IsSummary And manual And (options.includeManual = False) And (tasknum <> 0) Then
                Throw New EVEImporterErrorException("A Summary task is set as Manually Scheduled, without selecting include manually scheduled tasks." & vbNewLine & "UID:" & GetInteger("UID", ItemNodeSet) & vbNewLine & "ID:" & GetInteger("ID", ItemNodeSet) & vbNewLine & "Task:" & Getstring("Name", ItemNodeSet))
            End If

            If IsSummary And (active = False) And (options.includeInactive = False) And (tasknum <> 0) Then
                Throw New EVEImporterErrorException("A Summary task is set as Inactive, without selecting include inactive tasks." & vbNewLine & "UID:" & GetInteger("UID", ItemNodeSet) & vbNewLine & "ID:" & GetInteger("ID", ItemNodeSet) & vbNewLine & "Task:" & Getstring("Name", ItemNodeSet))
            End If

            ' A task is dropped when it is manual while manual tasks are excluded, or inactive
            ' while inactive tasks are excluded. Either flag alone is enough.
            If (manual And (options.includeManual = False)) Or ((active = False) And (options.includeInactive = False)) Then
                Continue While
            Else
                CurrentTask = New MPXMLTaskInformation
                CurrentTask.project = options.projectname
                CurrentTask.uid = GetInteger("UID", ItemNodeSet)
                CurrentTask.ID = tasknum
                CurrentTask.Description = Getstring("Name", ItemNodeSet)
                CurrentTask.Summary = GetBoolean("Summary", ItemNodeSet)
                CurrentTask.Outline = GetInteger("OutlineLevel", ItemNodeSet)
                CurrentTask.WBS = Getstring("WBS", ItemNodeSet)
                CurrentTask.StartDate = GetDate("Start", ItemNodeSet)
                CurrentTask.EndDate = GetDate("Finish", ItemNodeSet)
                CurrentTask.LateStartDate = GetDate("LateStart", ItemNodeSet)
                CurrentTask.LateEndDate = GetDate("LateFinish", ItemNodeSet)
                ' Each of the three percentages can come from a different source chosen in the
                ' options. MSPPercentC always uses the plain PercentComplete element and serves as
                ' the fallback for sell-price handling.
                CurrentTask.percentC = GetPercentComplete(options.PercentCField, options.PercentCNumeric, ItemNodeSet)
                CurrentTask.percentW = GetPercentComplete(options.PercentWField, options.PercentWNumeric, ItemNodeSet)
                CurrentTask.percentQ = GetPercentComplete(options.PercentQField, options.PercentQNumeric, ItemNodeSet)
                CurrentTask.MSPPercentC = GetPercentComplete(MPXMLpercentTypes.PercentComp, 0, ItemNodeSet)
                ' Cost values are divided by 100, so a stored 12345 becomes 123.45. The same
                ' scaling is applied to every cost read below.
                CurrentTask.EAC = Getdouble("Cost", ItemNodeSet) / 100.0
                CurrentTask.EACW = GetInterval("Work", ItemNodeSet)
                ' Option values 11 and 12 do not name stored baselines, so they read baseline 0
                ' for costs and work. Their dates are then taken from the current or late dates
                ' further down. Any value of 10 or less is looked up as that baseline number.
                If options.baseline1 > 10 Then
                    baselinelookup = 0
                Else
                    baselinelookup = options.baseline1
                End If
                If options.baseline2 > 10 Then
                    Secondbaselinelookup = 0
                Else
                    Secondbaselinelookup = options.baseline2
                End If
                Dim myiter As XPathNodeIterator
                Dim BaselineMissing As Boolean
                ' Selects the task's Baseline child whose Number matches. For example,
                ' options.baseline1 = 3 selects p:Baseline[p:Number=3].
                myiter = ItemNodeSet.Current.Select("p:Baseline[p:Number=" & baselinelookup & "]", ns)
                If myiter.MoveNext Then
                    BaselineMissing = False
                    CurrentTask.BAC = Getdouble("Cost", myiter) / 100.0
                    CurrentTask.BACW = GetInterval("Work", myiter)

                    If options.baseline1 = 11 Then
                        CurrentTask.BaselineStartDate = CurrentTask.StartDate
                        CurrentTask.BaselineEndDate = CurrentTask.EndDate
                    ElseIf options.baseline1 = 12 Then
                        CurrentTask.BaselineStartDate = CurrentTask.LateStartDate
                        CurrentTask.BaselineEndDate = CurrentTask.LateEndDate
                    Else
                        ' GetDate returns Nothing when the element is absent. If either baseline
                        ' date is missing, both dates fall back to the task's current dates, so a
                        ' baseline never mixes a stored start with a current finish.
                        Dim MyDate As Date = GetDate("Start", myiter)
                        If MyDate = Nothing Then
                            BaselineMissing = True
                            MyDate = CurrentTask.StartDate
                        End If
                        CurrentTask.BaselineStartDate = MyDate
                        MyDate = GetDate("Finish", myiter)
                        If MyDate = Nothing Then
                            BaselineMissing = True
                            MyDate = CurrentTask.EndDate
                        End If
                        CurrentTask.BaselineEndDate = MyDate
                        If BaselineMissing Then
                            CurrentTask.BaselineStartDate = CurrentTask.StartDate
                            CurrentTask.BaselineEndDate = CurrentTask.EndDate
                        End If
                    End If
                Else
                    CurrentTask.BaselineStartDate = CurrentTask.StartDate
                    CurrentTask.BaselineEndDate = CurrentTask.EndDate
                End If
                ' The second baseline is resolved exactly like the first, using
                ' Secondbaselinelookup and the 11/12 meanings of options.baseline2.
                myiter = ItemNodeSet.Current.Select("p:Baseline[p:Number=" & Secondbaselinelookup & "]", ns)
                If myiter.MoveNext Then
                    BaselineMissing = False
                    CurrentTask.BAC2 = Getdouble("Cost", myiter) / 100.0
                    CurrentTask.BACW2 = GetInterval("Work", myiter)
                    If options.baseline2 = 11 Then
                        CurrentTask.Baseline2StartDate = CurrentTask.StartDate
                        CurrentTask.Baseline2EndDate = CurrentTask.EndDate
                    ElseIf options.baseline2 = 12 Then
                        CurrentTask.Baseline2StartDate = CurrentTask.LateStartDate
                        CurrentTask.Baseline2EndDate = CurrentTask.LateEndDate
                    Else
                        Dim MyDate As Date = GetDate("Start", myiter)
                        If MyDate = Nothing Then
                            MyDate = CurrentTask.StartDate
                            BaselineMissing = True
                        End If
                        CurrentTask.Baseline2StartDate = MyDate
                        MyDate = GetDate("Finish", myiter)
                        If MyDate = Nothing Then
                            MyDate = CurrentTask.EndDate
                            BaselineMissing = True
                        End If
                        CurrentTask.Baseline2EndDate = MyDate
                        If BaselineMissing Then
                            CurrentTask.Baseline2StartDate = CurrentTask.StartDate
                            CurrentTask.Baseline2EndDate = CurrentTask.EndDate
                        End If
                    End If
                Else
                    CurrentTask.Baseline2StartDate = CurrentTask.StartDate
                    CurrentTask.Baseline2EndDate = CurrentTask.EndDate
                End If
                CurrentTask.CA = GetFieldValue(options.CAField, ItemNodeSet)
                CurrentTask.OBS = GetFieldValue(options.OBSField, ItemNodeSet)
                CurrentTask.Stage = GetFieldValue(options.StageField, ItemNodeSet)
                CurrentTask.Area = GetFieldValue(options.AreaField, ItemNodeSet)
                CurrentTask.UserDefined1 = GetFieldValue(options.UserDefined1Field, ItemNodeSet)
                CurrentTask.UserDefined2 = GetFieldValue(options.UserDefined2Field, ItemNodeSet)
                CurrentTask.Profile = GetFieldValue(options.ProfileField, ItemNodeSet)
                ' Quantities come from task custom number fields only when resources are off. With
                ' resources on, quantities come from the assignments instead.
                If Not options.Resources Then
                    ' QtyUnit is a text field, so its index goes through GetTextFieldNumber. The
                    ' BACQ, BACQ2 and EACQ fields below go through GetNumberFieldNumber.
                    myiter = ItemNodeSet.Current.Select("p:ExtendedAttribute[p:FieldID=" & GetTextFieldNumber(options.QtyUnitfield) & "]", ns)
                    If myiter.MoveNext Then
                        CurrentTask.QtyUnit = Getstring("Value", myiter)
                    End If

                    myiter = ItemNodeSet.Current.Select("p:ExtendedAttribute[p:FieldID=" & GetNumberFieldNumber(options.BACQField) & "]", ns)
                    If myiter.MoveNext Then
                        CurrentTask.BACQ = Getdouble("Value", myiter)
                    End If

                    myiter = ItemNodeSet.Current.Select("p:ExtendedAttribute[p:FieldID=" & GetNumberFieldNumber(options.BACQ2Field) & "]", ns)
                    If myiter.MoveNext Then
                        CurrentTask.BACQ2 = Getdouble("Value", myiter)
                    End If

                    myiter = ItemNodeSet.Current.Select("p:ExtendedAttribute[p:FieldID=" & GetNumberFieldNumber(options.EACQField) & "]", ns)
                    If myiter.MoveNext Then
                        CurrentTask.EACQ = Getdouble("Value", myiter)
                    End If
                End If

                ' Sell price is read from a custom cost field whatever the resource setting, and
                ' it is scaled by 100 like the other costs.
                myiter = ItemNodeSet.Current.Select("p:ExtendedAttribute[p:FieldID=" & GetCostFieldNumber(options.SPField) & "]", ns)
                If myiter.MoveNext Then
                    CurrentTask.SP = Getdouble("Value", myiter) / 100.0
                End If

                Tasks.Add(CurrentTask.uid, CurrentTask)
            End If
        End While


        ' Resources must be loaded before assignments, because each assignment checks its
        ' resource's type to choose which work or quantity fields to fill.
        If options.Resources Then
            ItemNodeSet = Nav.Select("/p:Project/p:Resources/p:Resource", ns)
            While ItemNodeSet.MoveNext
                currentresource = New MPXMLResourceInformation
                currentresource.UID = GetInteger("UID", ItemNodeSet)
                currentresource.description = Getstring("Name", ItemNodeSet)
                ' If the chosen code field is empty, the code falls back to the UID, so a resource
                ' with no Code text gets a code such as "7".
                If options.resourceCodeField = ResourceCode.Code Then
                    currentresource.code = Getstring("Code", ItemNodeSet)
                ElseIf options.resourceCodeField = ResourceCode.Name Then
                    currentresource.code = Getstring("Name", ItemNodeSet)
                ElseIf options.resourceCodeField = ResourceCode.UID Then
                    currentresource.code = GetInteger("UID", ItemNodeSet).ToString
                End If
                If currentresource.code = "" Then
                    currentresource.code = GetInteger("UID", ItemNodeSet).ToString
                End If

                currentresource.group = Getstring("Group", ItemNodeSet)
                ' Type 0 is treated as material unless IsCostResource is 1, in which case it is a
                ' cost resource. Type 1 is work and type 2 is cost.
                Dim resourcetypeValue As Integer = GetInteger("Type", ItemNodeSet)
                If resourcetypeValue = 0 Then
                    If GetBoolean("IsCostResource", ItemNodeSet) = False Then
                        currentresource.typeString = "Material"
                        currentresource.type = ResourceType.Qty
                    Else
                        currentresource.typeString = "Cost"
                        currentresource.type = ResourceType.Cost
                    End If
                ElseIf resourcetypeValue = 1 Then
                    currentresource.typeString = "Work"
                    currentresource.type = ResourceType.Work
                ElseIf resourcetypeValue = 2 Then
                    currentresource.typeString = "Cost"
                    currentresource.type = ResourceType.Cost
                End If
                ' Work resources get the fixed unit "Hrs", which matches GetInterval reporting
                ' work in hours.
                If currentresource.type = ResourceType.Qty Then
                    currentresource.QtyUnit = Getstring("MaterialLabel", ItemNodeSet)
                ElseIf currentresource.type = ResourceType.Work Then
                    currentresource.QtyUnit = "Hrs"
                End If
                Resources.Add(currentresource.UID, currentresource)
            End While

            'PARSE ASSIGNMENTS

            ItemNodeSet = Nav.Select("/p:Project/p:Assignments/p:Assignment", ns)

            While ItemNodeSet.MoveNext
                CurrentTaskAssignment = New MPXMLAssignmentInformation

                CurrentTaskAssignment.TaskID = GetInteger("TaskUID", ItemNodeSet)
                CurrentTaskAssignment.ResourceID = GetInteger("ResourceUID", ItemNodeSet)
                ' An assignment whose task was filtered out, or whose resource is unknown, is
                ' skipped. This guarantees that the Item lookups below and in the linking loop
                ' always find their keys.
                If Not Tasks.ContainsKey(CurrentTaskAssignment.TaskID) Or Not Resources.ContainsKey(CurrentTaskAssignment.ResourceID) Then
                    Continue While
                End If

                CurrentTaskAssignment.EAC = Getdouble("Cost", ItemNodeSet) / 100.0
                ' The Work interval is stored as hours of work for work resources and as quantity
                ' for material resources. Cost resources keep only the cost.
                Select Case Resources.Item(CurrentTaskAssignment.ResourceID).type
                    Case ResourceType.Work
                        CurrentTaskAssignment.EACW = GetInterval("Work", ItemNodeSet)
                    Case ResourceType.Qty
                        CurrentTaskAssignment.EACQ = GetInterval("Work", ItemNodeSet)
                End Select

                CurrentTaskAssignment.AC = Getdouble("ActualCost", ItemNodeSet) / 100.0

                ' ActualWork fills both AW and AQ, and GetResourcePercentComplete later picks
                ' whichever matches the resource type.
                CurrentTaskAssignment.AW = GetInterval("ActualWork", ItemNodeSet)
                CurrentTaskAssignment.AQ = GetInterval("ActualWork", ItemNodeSet)
                Dim myiter As XPathNodeIterator
                ' Reuses the baseline numbers worked out in the task loop, so assignments read the
                ' same baselines as their tasks.
                myiter = ItemNodeSet.Current.Select("p:Baseline[p:Number=" & baselinelookup & "]", ns)
                If myiter.MoveNext Then
                    CurrentTaskAssignment.BAC = Getdouble("Cost", myiter) / 100.0
                    Select Case Resources.Item(CurrentTaskAssignment.ResourceID).type
                        Case ResourceType.Work
                            CurrentTaskAssignment.BACW = GetInterval("Work", myiter)
                        Case ResourceType.Qty
                            CurrentTaskAssignment.BACQ = GetInterval("Work", myiter)
                    End Select
                End If
                myiter = ItemNodeSet.Current.Select("p:Baseline[p:Number=" & Secondbaselinelookup & "]", ns)
                If myiter.MoveNext Then
                    CurrentTaskAssignment.BAC2 = Getdouble("Cost", myiter) / 100.0
                    Select Case Resources.Item(CurrentTaskAssignment.ResourceID).type
                        Case ResourceType.Work
                            CurrentTaskAssignment.BACW2 = GetInterval("Work", myiter)
                        Case ResourceType.Qty
                            CurrentTaskAssignment.BACQ2 = GetInterval("Work", myiter)
                    End Select
                End If
                Assignments.Add(CurrentTaskAssignment)
            End While

            ' Linking is deferred until all assignments are read, so each task's
            ' ResourceCollection ends up with its assignments in file order.
            For Each CurrentTaskAssignment In Assignments
                CurrentTask = Tasks.Item(CurrentTaskAssignment.TaskID)
                currentresource = Resources.Item(CurrentTaskAssignment.ResourceID)

                'assign the resource object to the assignment object
                CurrentTaskAssignment.resource = currentresource

                'add a refrence to the Assignment in the Task.ResourceCollection list
                CurrentTask.ResourceCollection.Add(CurrentTaskAssignment)

                ' For resource-based percent complete, cost-weighted totals are built up as well.
                ' For example, assignments with BAC 100 at 0.5 and BAC 300 at 0.1 give CumBAC 400
                ' and CumEV 80.
                If options.PercentCField = MPXMLpercentTypes.PercentResource Then
                    CurrentTaskAssignment.percentc = GetResourcePercentComplete(CurrentTaskAssignment, currentresource)
                    CurrentTask.CumBAC += CurrentTaskAssignment.BAC
                    CurrentTask.CumEV += CurrentTaskAssignment.BAC * CurrentTaskAssignment.percentc

                Else
                    CurrentTaskAssignment.percentc = CurrentTask.percentC
                End If
                If options.PercentWField = MPXMLpercentTypes.PercentResource Then
                    CurrentTaskAssignment.percentw = GetResourcePercentComplete(CurrentTaskAssignment, currentresource)
                Else
                    CurrentTaskAssignment.percentw = CurrentTask.percentW
                End If
                If options.PercentQField = MPXMLpercentTypes.PercentResource Then
                    CurrentTaskAssignment.percentq = GetResourcePercentComplete(CurrentTaskAssignment, currentresource)
                Else
                    CurrentTaskAssignment.percentq = CurrentTask.percentQ
                End If
            Next
            'Add a fake sell price resource to every task that has a sell price entered against it.
            currentresource = New MPXMLResourceInformation
            currentresource.code = "SP"
            currentresource.description = "Sell Price"
            For Each CurrentTask In Tasks.Values
                ' Only leaf tasks with a nonzero sell price get the sell-price assignment, and it
                ' is added after the real assignments have been linked.
                If (Not Misc.isZero(CurrentTask.SP)) And (CurrentTask.Summary = False) And (CurrentTask.ResourceCollection.Count <> 0) Then
                    CurrentTaskAssignment = New MPXMLAssignmentInformation
                    CurrentTaskAssignment.resource = currentresource
                    CurrentTaskAssignment.SP = CurrentTask.SP
                    ' With resource-based progress, the sell price advances at the cost-weighted
                    ' rate. In the example above that is 80 / 400 = 0.2. When CumBAC is zero, the
                    ' task's plain percent complete is used instead.
                    If options.PercentCField = MPXMLpercentTypes.PercentResource And Not Misc.isZero(CurrentTask.CumBAC) Then
                        CurrentTaskAssignment.percentc = CurrentTask.CumEV / CurrentTask.CumBAC
                    ElseIf Misc.isZero(CurrentTask.CumBAC) Then
                        CurrentTaskAssignment.percentc = CurrentTask.MSPPercentC

                    Else
                        CurrentTaskAssignment.percentc = CurrentTask.percentC
                    End If
                    CurrentTaskAssignment.percentw = CurrentTask.percentW
                    CurrentTaskAssignment.percentq = CurrentTask.percentQ
                    CurrentTask.ResourceCollection.Add(CurrentTaskAssignment)
                    If Not Resources.ContainsValue(currentresource) Then
                        Resources.Add(-1, currentresource)
                    End If
                ElseIf Not Misc.isZero(CurrentTask.SP) And (CurrentTask.Summary = False) And CurrentTask.ResourceCollection.Count = 0 Then
                    CurrentTask.percentC = CurrentTask.MSPPercentC
                    CurrentTask.Resource = "SP"
                    If Not Resources.ContainsValue(currentresource) Then
                        Resources.Add(-1, currentresource)
                    End If
                End If

            Next
        End If


        ' Value lists are collected only for the fields chosen in the options. A field index
        ' already present in customValuesList is not read again.
        AddExtendedAttributes(options.CAField)
        AddExtendedAttributes(options.OBSField)
        AddExtendedAttributes(options.AreaField)
        AddExtendedAttributes(options.StageField)
        AddExtendedAttributes(options.UserDefined1Field)
        AddExtendedAttributes(options.UserDefined2Field)

        For Each CurrentTask In Tasks.Values
            TaskList.Add(CurrentTask)
        Next

        ' RemoveRollups walks the list in this sorted order and treats Outline as nesting depth.
        TaskList.Sort()
        If options.FlattenHeirachy = True Then
            RemoveRollups(options.Resources, TaskList)
        End If
        Return TaskList
    End Function

    ''' <summary>
    ''' Newer files store outline codes separately for each formatted outline field, so indexes 31
    ''' to 40 are each resolved through their FieldID.
    ''' </summary>
    Private Sub AddOutlineValues()
        If FileVersion < 12 Then
            AddOutlineValues11()
        Else
            For textfield As Integer = 31 To 40
                AddOutlineValues12(GetTextFieldNumber(textfield))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Older files give each OutlineCode its own FieldID, so each code's values are stored directly
    ''' under that FieldID. A ValueID repeated within one code makes Dictionary.Add throw.
    ''' </summary>
    Private Sub AddOutlineValues11()
        Dim OutlineCodeIterator As XPathNodeIterator

        Dim outlinedictionary As Dictionary(Of Integer, String)
        Dim valueiterator As XPathNodeIterator

        OutlineCodeIterator = Nav.Select("/p:Project/p:OutlineCodes/p:OutlineCode", ns)
        While OutlineCodeIterator.MoveNext
            outlinedictionary = New Dictionary(Of Integer, String)

            valueiterator = OutlineCodeIterator.Current.Select("p:Values/p:Value", ns)
            While valueiterator.MoveNext
                outlinedictionary.Add(GetInteger("ValueID", valueiterator), Getstring("Value", valueiterator))
            End While
            Outlines.Add(GetInteger("FieldID", OutlineCodeIterator), outlinedictionary)
        End While
    End Sub


    ''' <summary>
    ''' Finds the field's definition among the ExtendedAttributes, follows its Ltuid to the
    ''' OutlineCode with the matching Guid, and stores that code's ValueID-to-text map under the
    ''' FieldID. Nothing is stored when the definition or its Ltuid is missing.
    ''' </summary>
    Private Sub AddOutlineValues12(ByVal TextField As Long)
        Dim LocalCustomList As New List(Of MPXMLCustomValue)
        Dim outlinedictionary As New Dictionary(Of Integer, String)

        Dim valueiterator As XPathNodeIterator = Nav.Select("/p:Project/p:ExtendedAttributes/p:ExtendedAttribute[p:FieldID=" & TextField & "]", ns)
        If Not valueiterator.MoveNext Then Return
        Dim tuid As String = Getstring("Ltuid", valueiterator)

        If tuid = "" Then Return
        ' Selects every Value whose grandparent OutlineCode has the matching Guid. Values from all
        ' other outline codes are excluded.
        valueiterator = Nav.Select("/p:Project/p:OutlineCodes/p:OutlineCode/p:Values/p:Value[../../p:Guid='" & tuid & "']", ns)
        While valueiterator.MoveNext
            outlinedictionary.Add(GetInteger("ValueID", valueiterator), Getstring("Value", valueiterator))
        End While
        Outlines.Add(TextField, outlinedictionary)

    End Sub

    ''' <summary>
    ''' Index values up to 30 are plain text fields with a value list. Higher values are formatted
    ''' outline fields, as in GetTextFieldNumber.
    ''' </summary>
    Private Sub AddExtendedAttributes(ByVal TextField As Integer)
        If FileVersion < 12 Then
            AddExtendedAttributes11(TextField)
        Else
            AddExtendedAttributes12(TextField)
        End If
    End Sub

    Private Sub AddExtendedAttributes11(ByVal TextField As Integer)
        'IF THIS CUSTOM FIELD HAS NOT BEEN ADDED ALREADY
        'Then Parse the list of custom values

        Dim LocalCustomList As New List(Of MPXMLCustomValue)
        Dim LocalCustomvalue As MPXMLCustomValue

        Dim valueiterator As XPathNodeIterator
        ' The ContainsKey check makes repeated calls for the same index harmless. This matters
        ' because several option fields may name the same index.
        If customValuesList.ContainsKey(TextField) = False Then
            If TextField <= 30 Then
                valueiterator = Nav.Select("/p:Project/p:ExtendedAttributes/p:ExtendedAttribute[p:FieldID=" & GetTextFieldNumber(TextField) & "]/p:ValueList/p:Value", ns)
                While valueiterator.MoveNext
                    LocalCustomvalue = New MPXMLCustomValue
                    LocalCustomvalue.value = Getstring("Value", valueiterator)
                    LocalCustomvalue.Description = Getstring("Description", valueiterator)

                    LocalCustomList.Add(LocalCustomvalue)
                End While
            Else
                ' For indexes above 30, the values come from the OutlineCode with the matching
                ' FieldID rather than from a value list.
                valueiterator = Nav.Select("/p:Project/p:OutlineCodes/p:OutlineCode[p:FieldID=" & GetTextFieldNumber(TextField) & "]/p:Values/p:Value", ns)
                While valueiterator.MoveNext
                    LocalCustomvalue = New MPXMLCustomValue
                    LocalCustomvalue.value = Getstring("Value", valueiterator)
                    LocalCustomvalue.Description = Getstring("Description", valueiterator)
                    LocalCustomList.Add(LocalCustomvalue)
                End While
            End If
            customValuesList.Add(TextField, LocalCustomList)
        End If
    End Sub


    Private Sub AddExtendedAttributes12(ByVal TextField As Integer)
        'IF THIS CUSTOM FIELD HAS NOT BEEN ADDED ALREADY
        'Then Parse the list of custom values

        Dim LocalCustomList As New List(Of MPXMLCustomValue)
        Dim LocalCustomvalue As MPXMLCustomValue
        Dim valueiterator As XPathNodeIterator
        ' Unlike the older path, an early Return leaves no entry for the index. A later call for
        ' the same index will therefore look it up again.
        If customValuesList.ContainsKey(TextField) = False Then

            valueiterator = Nav.Select("/p:Project/p:ExtendedAttributes/p:ExtendedAttribute[p:FieldID=" & GetTextFieldNumber(TextField) & "]", ns)
            If Not valueiterator.MoveNext Then Return
            Dim tuid As String = Getstring("Ltuid", valueiterator)

            If tuid = "" Then Return
            valueiterator = Nav.Select("/p:Project/p:OutlineCodes/p:OutlineCode/p:Values/p:Value[../../p:Guid='" & tuid & "']", ns)
            While valueiterator.MoveNext

                LocalCustomvalue = New MPXMLCustomValue
                LocalCustomvalue.value = Getstring("Value", valueiterator)
                LocalCustomvalue.Description = Getstring("Description", valueiterator)

                LocalCustomList.Add(LocalCustomvalue)
            End While


            customValuesList.Add(TextField, LocalCustomList)
        End If
    End Sub

    ''' <summary>
    ''' Returns the task's text for one custom field, or "" when nothing matches. Text fields (index
    ''' 30 or below) read the task's own ExtendedAttribute Value. Outline fields read the task's
    ''' OutlineCode ValueID and translate it through Outlines.
    ''' </summary>
    Private Function GetFieldValue(ByVal textfield As Integer, ByVal NodeIter As XPathNodeIterator) As String
        GetFieldValue = ""

        If textfield <= 30 Then

            Dim valueiterator As XPathNodeIterator = NodeIter.Current.Select("p:ExtendedAttribute[p:FieldID=" & GetTextFieldNumber(textfield) & "]", ns)
            If valueiterator.MoveNext() Then
                Return Getstring("Value", valueiterator)
            End If

        Else
            Dim outlinedictionary As Dictionary(Of Integer, String)
            If Outlines.ContainsKey(GetTextFieldNumber(textfield)) = True Then
                outlinedictionary = Outlines(GetTextFieldNumber(textfield))

                Dim valueiterator As XPathNodeIterator

                ' For example, index 32 maps to FieldID 188744098. The task's OutlineCode with
                ' that FieldID supplies a ValueID, and the Outlines entry for that FieldID turns
                ' it into text.
                valueiterator = NodeIter.Current.Select("p:OutlineCode[p:FieldID=" & GetTextFieldNumber(textfield) & "]", ns)
                If valueiterator.MoveNext() Then

                    Dim valueid As Integer = GetInteger("ValueID", valueiterator)
                    If outlinedictionary.ContainsKey(valueid) = True Then
                        Return outlinedictionary(valueid)
                    End If
                End If

            End If
        End If
    End Function

    ''' <summary>
    ''' Gives progress as a fraction, so a stored 45 becomes 0.45. A number field is read as a
    ''' double and also divided by 100. An unrecognised type, or a missing number field, yields 0.
    ''' </summary>
    Private Function GetPercentComplete(ByVal PercentType As MPXMLpercentTypes, ByVal PercentNumberField As Integer, ByVal NodeIter As XPathNodeIterator) As Double
        Dim valueiterator As XPathNodeIterator
        If PercentType = MPXMLpercentTypes.PercentComp Then
            Return GetInteger("PercentComplete", NodeIter) / 100.0
        ElseIf PercentType = MPXMLpercentTypes.PercentWork Then
            Return GetInteger("PercentWorkComplete", NodeIter) / 100.0
        ElseIf PercentType = MPXMLpercentTypes.PercentPhysical Then
            Return GetInteger("PhysicalPercentComplete", NodeIter) / 100.0
        ElseIf PercentType = MPXMLpercentTypes.PercentNumber Then
            valueiterator = NodeIter.Current.Select("p:ExtendedAttribute[p:FieldID=" & GetNumberFieldNumber(PercentNumberField) & "]", ns)
            If valueiterator.MoveNext Then
                Return Getdouble("Value", valueiterator) / 100.0
            Else
                Return 0.0
            End If
        Else
            Return 0.0
        End If
    End Function

    ''' <summary>
    ''' Compares actual to estimate in the unit that matches the resource type. For example, AC 30
    ''' against EAC 120 gives 0.25. A zero estimate counts as complete (1.0), which avoids dividing
    ''' by zero.
    ''' </summary>
    Private Function GetResourcePercentComplete(ByVal currentassignment As MPXMLAssignmentInformation, ByVal currentresource As MPXMLResourceInformation) As Double
        If currentresource.type = ResourceType.Cost Then
            If Misc.isZero(currentassignment.EAC) Then
                Return 1.0
            Else
                Return currentassignment.AC / currentassignment.EAC
            End If
        ElseIf currentresource.type = ResourceType.Work Then
            If Misc.isZero(currentassignment.EACW) Then
                Return 1.0
            Else
                Return currentassignment.AW / currentassignment.EACW
            End If
        ElseIf currentresource.type = ResourceType.Qty Then
            If Misc.isZero(currentassignment.EACQ) Then
                Return 1.0
            Else
                Return currentassignment.AQ / currentassignment.EACQ
            End If
        Else
            Throw New Exception("Invalid Resourcetype")
        End If

    End Function

    ''' <summary>
    ''' Only the value 1 counts as True. A missing element, 0, or non-numeric text all give False.
    ''' </summary>
    Private Function GetBoolean(ByVal field As String, ByVal NodeIter As XPathNodeIterator) As Boolean
        Dim Value As Integer = GetInteger(field, NodeIter)
        Return Value = 1
    End Function

    Private Function GetDate(ByVal field As String, ByVal NodeIter As XPathNodeIterator) As Date
        GetDate = Nothing
        ' The navigator is cloned so the caller's iterator stays on the same node. MoveToChild
        ' would otherwise move it.
        Dim clone As XPathNavigator = NodeIter.Current.Clone
        If clone.MoveToChild(field, "http://schemas.microsoft.com/project") Then
            ' The value is converted to local time. A missing element leaves the result as
            ' Nothing, which callers compare against to detect absence.
            Return Xml.XmlConvert.ToDateTime(clone.Value, XmlDateTimeSerializationMode.Local)
        End If
    End Function

    Private Function GetInterval(ByVal field As String, ByVal NodeIter As XPathNodeIterator) As Double
        Dim TimePeriod As New TimeSpan(0)
        Dim clone As XPathNavigator = NodeIter.Current.Clone
        If clone.MoveToChild(field, "http://schemas.microsoft.com/project") Then
            ' Parses an XML duration, so "PT8H30M0S" gives 8.5. A missing element gives 0.
            TimePeriod = Xml.XmlConvert.ToTimeSpan(clone.Value)
        End If
        Return TimePeriod.TotalHours
    End Function

    Private Function GetInteger(ByVal field As String, ByVal NodeIter As XPathNodeIterator) As Integer
        Dim value As Integer = 0
        Dim clone As XPathNavigator = NodeIter.Current.Clone
        If clone.MoveToChild(field, "http://schemas.microsoft.com/project") Then
            ' Text that IsNumeric accepts is converted with CInt, which rounds fractional text.
            ' Anything else, or an absent element, gives 0.
            If IsNumeric(clone.Value) Then
                value = CInt(clone.Value)
            Else
                Return 0
            End If
        End If
        Return value
    End Function

    Private Function Getdouble(ByVal field As String, ByVal NodeIter As XPathNodeIterator) As Double
        Dim value As Double = 0.0
        Dim clone As XPathNavigator = NodeIter.Current.Clone
        If clone.MoveToChild(field, "http://schemas.microsoft.com/project") Then
            Dim parsed As Double
            ' Parsing uses the invariant culture, so "1,234.5" reads as 1234.5 whatever the
            ' machine's regional settings. Unparsable text gives 0.
            If Double.TryParse(clone.Value, System.Globalization.NumberStyles.Float Or System.Globalization.NumberStyles.AllowThousands, System.Globalization.CultureInfo.InvariantCulture, parsed) Then
                value = parsed
            Else
                Return 0
            End If
        End If
        Return value
    End Function


    Private Function Getstring(ByVal field As String, ByVal NodeIter As XPathNodeIterator) As String
        Dim value As String = ""
        Dim clone As XPathNavigator = NodeIter.Current.Clone
        If clone.MoveToChild(field, "http://schemas.microsoft.com/project") Then
            value = clone.Value
        End If
        Return value
    End Function

    ''' <summary>
    ''' Converts a custom text field index into the FieldID used in the XML. The index is 1-based,
    ''' and each range has its own base and step. For example, 4 gives 188743731 + 9 = 188743740, 8
    ''' gives 188743748, 12 gives 188743998, and 33 gives 188744100.
    ''' </summary>
    Private Function GetTextFieldNumber(ByVal field As Integer) As Long
        If field <= 5 Then
            Return 188743731 + (field - 1) * 3 'Difference between Text fields
        ElseIf field <= 10 Then
            Return 188743746 + (field - 6)
        ElseIf field <= 30 Then
            Return 188743997 + (field - 11)
        Else 'FORMATED OUTLINE FIELD NUMBERS
            Return 188744096 + (field - 31) * 2
        End If
    End Function

    ''' <summary>
    ''' Indexes 1 to 5 count up from one base and higher indexes from another. For example, 3 gives
    ''' 188743769 and 7 gives 188743983.
    ''' </summary>
    Private Function GetNumberFieldNumber(ByVal field As Integer) As Long
        If field <= 5 Then
            Return 188743767 + (field - 1)
        Else
            Return 188743982 + (field - 6)
        End If
    End Function

    ''' <summary>
    ''' The same scheme applies for cost fields, with the split after index 3. For example, 2 gives
    ''' 188743787 and 5 gives 188743939.
    ''' </summary>
    Private Function GetCostFieldNumber(ByVal field As Integer) As Long
        If field <= 3 Then
            Return 188743786 + (field - 1)
        Else
            Return 188743938 + (field - 4)
        End If
    End Function

    Public Function getProjectName() As String
        Return ProjectName
    End Function

    Public Function HasStatusDate() As Boolean
        ' Status is Nothing only when StatusDate was absent, because GetDate leaves it at
        ' Date.MinValue in that case.
        Return Not Status = Nothing
    End Function

    Public Function getStatusDate() As Date
        Return Status
    End Function

    Public Function version() As Integer
        Return FileVersion
    End Function

    Public Sub closefile()
    End Sub

    ''' <summary>
    ''' Returns the live dictionary rather than a copy, so changes made by the caller affect this
    ''' object.
    ''' </summary>
    Public Function ResourceValues() As Dictionary(Of Integer, MPXMLResourceInformation)
        Return Resources
    End Function

    Public ReadOnly Property Definitions() As Dictionary(Of Integer, List(Of MPXMLCustomValue))
        Get
            Return customValuesList
        End Get
    End Property

    ''' <summary>
    ''' Removes double counting once the outline is flattened. Each value ends up counted only on
    ''' the lowest task or assignment that carries it, and then the hierarchy is dropped. Open
    ''' summary and resource-bearing tasks sit on a stack. Each leaf's values are subtracted from
    ''' every open entry, and each entry's remainder is subtracted from its ancestors when it
    ''' closes. For example, a parent with BAC 100 and one summary child holding leaves of 60 and 30
    ''' ends with the child at 10 and the parent at 0.
    ''' </summary>
    Protected Sub RemoveRollups(ByVal resources As Boolean, ByRef myTasks As List(Of MPXMLTaskInformation))

        Dim CurrentSummary As MPXMLTaskInformation
        Dim stack As New Stack(Of MPXMLTaskInformation)
        Dim currenttask As MPXMLTaskInformation
        Dim currentAssignment As MPXMLAssignmentInformation
        For Each currenttask In myTasks
            ' Pops until at most Outline entries remain. With a stack of entries at levels 0 and
            ' 1, a new level-1 task pops the old level-1 entry and leaves only its level-0
            ' ancestor.
            CloseStackedTasks(stack, currenttask.Outline, resources)

            ' A task with resources is pushed like a summary, because its totals overlap with its
            ' assignments' values, which are subtracted just below.
            If currenttask.Summary Or currenttask.hasResources Then
                stack.Push(currenttask)
            Else
                For Each CurrentSummary In stack
                    CurrentSummary.BAC -= currenttask.BAC
                    CurrentSummary.BAC2 -= currenttask.BAC2
                    CurrentSummary.EAC -= currenttask.EAC
                    CurrentSummary.SP -= currenttask.SP
                    CurrentSummary.BACW -= currenttask.BACW
                    CurrentSummary.BACW2 -= currenttask.BACW2
                    CurrentSummary.EACW -= currenttask.EACW
                    ' Task-level quantities are subtracted only when resources are off, which
                    ' matches getTasks filling them only in that case.
                    If resources = False Then
                        CurrentSummary.BACQ -= currenttask.BACQ
                        CurrentSummary.BACQ2 -= currenttask.BACQ2
                        CurrentSummary.EACQ -= currenttask.EACQ
                    End If
                Next
            End If

            If currenttask.hasResources Then
                ' The task itself is already on the stack at this point, so its own totals lose
                ' its assignments' values along with its ancestors.
                For Each currentAssignment In currenttask.resources
                    For Each CurrentSummary In stack
                        CurrentSummary.BAC -= currentAssignment.BAC
                        CurrentSummary.BAC2 -= currentAssignment.BAC2
                        CurrentSummary.EAC -= currentAssignment.EAC
                        CurrentSummary.SP -= currentAssignment.SP
                        CurrentSummary.BACW -= currentAssignment.BACW
                        CurrentSummary.BACW2 -= currentAssignment.BACW2
                        CurrentSummary.EACW -= currentAssignment.EACW
                    Next
                Next
            End If
        Next

        ' Entries still open at the end of the list close in the same way.
        CloseStackedTasks(stack, 0, resources)


        Dim i As Integer = 0
        While i <= myTasks.Count - 1
            currenttask = myTasks(i)
            ' Summaries whose isZeroTask is True and that carry no resources are removed. Stepping
            ' i back keeps the loop on the element that slid into the removed slot. Every
            ' remaining task becomes a level-1 non-summary.
            If (currenttask.isZeroTask And currenttask.Summary And currenttask.hasResources = False) Then
                myTasks.RemoveAt(i)
                i -= 1
            Else
                currenttask.Outline = 1
                currenttask.Summary = False
            End If
            i += 1
        End While

    End Sub

    ''' <summary>
    ''' Pops the stack until depth entries are left; see RemoveRollups.
    ''' </summary>
    Private Sub CloseStackedTasks(ByVal stack As Stack(Of MPXMLTaskInformation), ByVal depth As Integer, ByVal resources As Boolean)
        Dim zerotask As MPXMLTaskInformation
        ' A closed entry whose isZeroTask is False passes what is left of its values up to every
        ' entry still on the stack. This way the remainder is counted once, on the entry itself.
        While stack.Count > depth
            zerotask = stack.Pop
            If (zerotask.isZeroTask = False) Then
                For Each CurrentSummary As MPXMLTaskInformation In stack
                    CurrentSummary.BAC -= zerotask.BAC
                    CurrentSummary.BAC2 -= zerotask.BAC2
                    CurrentSummary.EAC -= zerotask.EAC
                    CurrentSummary.SP -= zerotask.SP
                    CurrentSummary.BACW -= zerotask.BACW
                    CurrentSummary.BACW2 -= zerotask.BACW2
                    CurrentSummary.EACW -= zerotask.EACW
                    If resources = False Then
                        CurrentSummary.BACQ -= zerotask.BACQ
                        CurrentSummary.BACQ2 -= zerotask.BACQ2
                        CurrentSummary.EACQ -= zerotask.EACQ
                    End If
                Next
            End If
        End While
    End Sub

End Class
